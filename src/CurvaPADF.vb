' Stores one curve's area–precipitation points, tagged by duration and return period, and answers
' area queries by linear interpolation. Points are appended with addValor. The first interpolation
' calls corrigeCurva, which sorts the points by area and derives an isohyet value for each one.
' Curves are ordered by duration, then by return period.
Imports System.Collections.Generic

Public Class CurvaPADF
    Implements IComparable(Of CurvaPADF)

    ''' <summary>
    ''' Orders points by ascending area, so corrigeCurva can walk adjacent intervals.
    ''' </summary>
    Private Class APHComparer
        Implements IComparer

        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            If CType(x, datoAPH).area > CType(y, datoAPH).area Then Return 1
            If CType(x, datoAPH).area < CType(y, datoAPH).area Then Return -1

            Return 0
        End Function
    End Class

    Public Enum Fila
        Area
        Precipitacion
        Isoyeta
        desviacion
    End Enum

    Public Structure datoAPH
        Dim area, precipitacion, isoyeta, desviacion As Double
    End Structure

    Public duracion As Double = 0
    Public valorTR As Double = 0
    Public valorCV As Double = 0
    Public datosPA() As datoAPH
    ''' <summary>
    ''' Index of the last stored point, with -1 meaning empty, so Count is one less than the number
    ''' of points.
    ''' </summary>
    Dim elementos As Integer = -1

    Public Function Interpola(ByVal Area As Double, ByVal fila As Fila) As Double

        ' The isohyet column is filled lazily, and a zero first isohyet triggers sorting and
        ' derivation before the lookup.
        If datosPA(0).isoyeta = 0 Then corrigeCurva()

        ' Areas outside the table clamp to the first or last row rather than extrapolating.
        If Area < getValor(Fila.Area, 0) Then Return getValor(fila, 0)

        If Area >= getValor(Fila.Area, Me.Count) Then Return getValor(fila, Me.Count)

        Dim areaIzq, areaDer, precIzq, precDer As Double

        ' Interpolates between the first point at or above Area and its predecessor: with areas 10
        ' and 20 and precipitations 50 and 40, area 15 gives 45.
        For i As Integer = 1 To Me.Count
            If getValor(Fila.Area, i) >= Area Then
                areaIzq = getValor(Fila.Area, i - 1)
                areaDer = getValor(Fila.Area, i)
                precIzq = getValor(fila, i - 1)
                precDer = getValor(fila, i)
                Return precIzq + ((precDer - precIzq) / (areaDer - areaIzq)) * (Area - areaIzq)
            End If
        Next

        Throw New Exception("Algo anda mal Interpola Curva")

    End Function

    Public Sub corrigeCurva()

        ' Sorting must come first, because each step divides by the gap to the previous area, and
        ' duplicate areas make that gap zero.
        Array.Sort(datosPA, New APHComparer)

        setValor(Fila.Isoyeta, 0, getValor(Fila.Precipitacion, 0))
        Dim temp As Double

        For i As Integer = 1 To Me.Count
            ' The band between two areas averages its bounding isohyets: with points (10, 50) and
            ' (20, 40), the result is 2*(800-500)/10 - 50 = 10.
            temp = 2 * (getValor(Fila.Area, i) * getValor(Fila.Precipitacion, i) - getValor(Fila.Area, i - 1) * getValor(Fila.Precipitacion, i - 1)) / (getValor(Fila.Area, i) - getValor(Fila.Area, i - 1)) - getValor(Fila.Isoyeta, i - 1)
            ' Keeps isohyets non-increasing with area and never negative.
            If temp > getValor(Fila.Isoyeta, i - 1) Then temp = getValor(Fila.Isoyeta, i - 1)
            If temp < 0 Then temp = 0
            setValor(Fila.Isoyeta, i, temp)
        Next

    End Sub

    Public Sub addValor(ByVal area As Double, ByVal precipitacion As Double, ByVal desviacion As Double)

        ' ReDim Preserve grows the array by one and keeps earlier points, and isoyeta stays 0
        ' until corrigeCurva runs.
        elementos += 1
        ReDim Preserve datosPA(elementos)

        setValor(Fila.Area, elementos, area)
        setValor(Fila.Precipitacion, elementos, precipitacion)
        setValor(Fila.desviacion, elementos, desviacion)

    End Sub

    Public Function getValor(ByVal fila As Fila, ByVal index As Integer) As Double
        ' An empty curve reads as 0 in every column.
        If elementos = -1 Then Return 0
        Select Case fila
            Case Fila.Area
                Return datosPA(index).area
            Case Fila.Precipitacion
                Return datosPA(index).precipitacion
            Case Fila.Isoyeta
                Return datosPA(index).isoyeta
            Case Fila.desviacion
                Return datosPA(index).desviacion
        End Select
    End Function

    Public Sub setValor(ByVal fila As Fila, ByVal index As Integer, ByVal valor As Double)
        Select Case fila
            Case Fila.Area
                datosPA(index).area = valor
            Case Fila.Precipitacion
                datosPA(index).precipitacion = valor
            Case Fila.Isoyeta
                datosPA(index).isoyeta = valor
            Case Fila.desviacion
                datosPA(index).desviacion = valor
        End Select
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return elementos
        End Get
    End Property

    Public Function CompareTo(ByVal otro As CurvaPADF) As Integer Implements IComparable(Of CurvaPADF).CompareTo
        Dim diferencia As Double

        ' Return period is compared only when the durations are exactly equal.
        diferencia = Me.duracion - otro.duracion
        If diferencia = 0 Then
            diferencia = Me.valorTR - otro.valorTR
            If diferencia = 0 Then
                Return 0
            ElseIf diferencia > 0 Then
                Return 1
            ElseIf diferencia < 0 Then
                Return -1
            End If
        Else
            If diferencia > 0 Then
                Return 1
            Else
                Return -1
            End If
        End If
    End Function
End Class
