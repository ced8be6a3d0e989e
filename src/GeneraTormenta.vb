' Builds a storm scenario over a shape: a random centre inside the shape, an orientation and a
' factor k fix an ellipse, and each grid node inside the shape gets a base value interpolated from
' curva at that node's AreaElipse result. Those base values are then perturbed NSimulaciones times
' with normal noise of coefficient of variation CV, grid (1,1) collecting sums and grid (1,2) sums
' of squares, and a last pass turns them into mean and standard deviation. curva must be set
' first; Avance reports progress and clearing estado aborts with Nothing.
Imports WELTEZO.FileTypes
Imports System.Math
Imports Crisis.Graph2
Imports WELTEZO.HazardGrid
Imports Crisis.Geometry
Public Class GeneraTormenta
    Public Kmax As Double = 4
    Public Kmin As Double = 1
    Public AngMin As Double = 0
    Public AngMax As Double = PI
    Public curva As CurvaPADF
    ''' <summary>
    ''' Shared, so listeners hear every instance; a full run raises it 2·Nx·Ny + NSimulaciones
    ''' times.
    ''' </summary>
    Public Shared Event Avance(ByVal numSim As Integer)
    Public estado As Boolean = True
    Public Function generaTormenta(ByVal shp As Shape, ByVal Nx As Short, ByVal Ny As Short, ByVal frec As Double, ByVal CV As Double, ByVal NSimulaciones As Integer, ByVal nombre As String) As EscenarioNormal
        Dim Angulo As Double, area As Double
        Dim esc As EscenarioNormal
        esc = New EscenarioNormal(1, 2, frec, nombre)
        Dim box As BoundingBox
        box = shp.Bounds
        esc.mvarGrids(1, 1) = New ModGRN(Enumeraciones.TipoVariable.PRECIPITACION, Nx, Ny, box.Xmin, box.Xmax, box.Ymin, box.Ymax, 1.0E+20, -1.0E+20)
        esc.mvarGrids(1, 2) = New ModGRN(Enumeraciones.TipoVariable.PRECIPITACION, Nx, Ny, box.Xmin, box.Xmax, box.Ymin, box.Ymax, 1.0E+20, -1.0E+20)
        Dim k As Double
        Dim centro As New PointType(0, 0, 0)
        Dim punto As New PointType(0, 0, 0)
        Randomize()
        ' Rejection sampling over the bounding box; it never ends if no sampled point falls inside
        ' the shape.
        Do
            centro.x = box.Xmin + Rnd() * (box.Xmax - box.Xmin)
            centro.y = box.Ymin + Rnd() * (box.Ymax - box.Ymin)
        Loop Until shp.InsideShape(centro)
        Angulo = AngMin + Rnd() * (AngMax - AngMin)
        k = Kmin + Rnd() * (Kmax - Kmin)
        Dim inShape(Nx, Ny) As Boolean, zTor(Nx, Ny) As Double
        Dim desviacion As Double
        Dim zSum As Double, zSum2 As Double, media As Double
        Dim nuevoDato As Double
        For i As Integer = 1 To Nx
            For j As Integer = 1 To Ny
                RaiseEvent Avance(1)
                nuevoDato = 0
                punto = esc.mvarGrids(1, 1).GetCoordinates(i, j)
                If shp.InsideShape(punto) Then
                    inShape(i, j) = True
                    area = punto.AreaElipse(centro, k, Angulo)
                    nuevoDato = curva.Interpola(area, CurvaPADF.Fila.Isoyeta)
                Else
                    inShape(i, j) = False
                End If
                zTor(i, j) = nuevoDato
                If estado = False Then Return Nothing
            Next
        Next
        For ns As Integer = 1 To NSimulaciones
            RaiseEvent Avance(1)
            For i As Integer = 1 To Nx
                For j As Integer = 1 To Ny
                    If inShape(i, j) Then
                        ' Draws below zero are clamped, e.g. base 10, CV 0.3 and a standard normal
                        ' of -4 give 10·(1-1.2) = -2, stored as 0.
                        nuevoDato = Max(GeneraDesviacionNormal(zTor(i, j), CV), 0)
                        zSum = esc.mvarGrids(1, 1).GetZ(i, j)
                        esc.mvarGrids(1, 1).SetZValue(i, j, zSum + nuevoDato)
                        zSum = esc.mvarGrids(1, 2).GetZ(i, j)
                        esc.mvarGrids(1, 2).SetZValue(i, j, zSum + nuevoDato ^ 2)
                    End If
                    If estado = False Then Return Nothing
                Next
            Next
        Next
        esc.mvarGrids(1, 1).SetZhi(-1E+20)
        esc.mvarGrids(1, 1).SetZlo(1E+20)
        esc.mvarGrids(1, 2).SetZhi(-1E+20)
        esc.mvarGrids(1, 2).SetZlo(1E+20)
        For i As Integer = 1 To Nx
            For j As Integer = 1 To Ny
                RaiseEvent Avance(1)
                If inShape(i, j) Then
                    media = esc.mvarGrids(1, 1).GetZ(i, j) / NSimulaciones
                    zSum2 = esc.mvarGrids(1, 2).GetZ(i, j) / NSimulaciones
                    ' Population variance as mean of squares minus squared mean, floored at 0
                    ' against rounding; values 2 and 4 give media 3, zSum2 10, desviacion 1.
                    desviacion = Sqrt(Max(zSum2 - media * media, 0))

                    esc.mvarGrids(1, 1).SetZValue(i, j, media)
                    esc.mvarGrids(1, 2).SetZValue(i, j, desviacion)

                End If
                If estado = False Then Return Nothing
            Next
        Next
        Return esc
    End Function
    Public Function GeneraDesviacionNormal(ByVal media As Double, ByVal cv As Double) As Double
        Dim rnd1, rnd2, normalEstandar As Double
        ' 1 - Rnd() lies in (0,1], keeping Log away from zero in this Box-Muller step; the result
        ' has mean media and standard deviation media·cv.
        rnd1 = 1 - Rnd()
        rnd2 = Rnd()
        normalEstandar = Sqrt(-2 * Log(rnd1)) * Cos(2 * PI * rnd2)
        Return media * (1 + normalEstandar * cv)
    End Function
End Class
