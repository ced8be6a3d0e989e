''' <summary>
''' The curves read from a PADF file, one per duration and return period.
''' </summary>
Public Class CurvasPADF
    Private curvas As List(Of CurvaPADF) = New List(Of CurvaPADF)

    Public Sub add(ByVal curva As CurvaPADF)
        curvas.Add(curva)
    End Sub

    Public Function getCount() As Integer
        Return curvas.Count
    End Function

    ' Zero-based.
    Public Function getCurva(ByVal index As Integer) As CurvaPADF
        Return curvas(index)
    End Function

    ' Index of the curve with that duration and return period, else -1.
    Public Function buscaDTR(ByVal duracion As Double, ByVal TR As Double) As Integer
        Return curvas.FindIndex(Function(c) c.duracion = duracion And c.valorTR = TR)
    End Function

    ' By duration, then by return period (CurvaPADF.CompareTo).
    Public Sub ordena()
        curvas.Sort()
    End Sub
End Class
