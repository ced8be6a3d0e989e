' Stand-in for the outside drawing library Crisis.Graph2: a colour ramp and a bitmap onto which a
' box in longitude and latitude is mapped, north up, to draw shapes and grids.
Imports System.Windows.Forms
Imports Crisis.Geometry
Imports WELTEZO.FileTypes
Imports WELTEZO.HazardGrid

Namespace Crisis.Graph2
    Public Class ColorStructure
        Public Colores() As Color

        ' n colours from low (light blue) to high (dark blue).
        Public Shared Function DefaultStructure(ByVal n As Integer) As ColorStructure
            Dim cs As ColorStructure = New ColorStructure
            ReDim cs.Colores(n - 1)
            For i As Integer = 0 To n - 1
                Dim t As Double = i / Math.Max(n - 1, 1)
                cs.Colores(i) = Color.FromArgb(CInt(200 * (1 - t)), CInt(230 - 230 * t), CInt(255 - 115 * t))
            Next
            Return cs
        End Function
    End Class

    Public Class GraficaWELTEZO
        Public BM As Bitmap
        Private xmin, xmax, ymin, ymax As Double
        Private fondo As Color

        Public Sub New(ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal width As Integer, ByVal height As Integer, ByVal fondo As Color, ByVal font As Font)
            Me.xmin = xmin
            Me.xmax = xmax
            Me.ymin = ymin
            Me.ymax = ymax
            Me.fondo = fondo
            BM = New Bitmap(width, height)
            ClearBM()
        End Sub

        Public Sub ClearBM()
            Using g As Graphics = Graphics.FromImage(BM)
                g.Clear(fondo)
            End Using
        End Sub

        Private Function Pixel(ByVal x As Double, ByVal y As Double) As PointF
            Return New PointF((x - xmin) / (xmax - xmin) * BM.Width, (ymax - y) / (ymax - ymin) * BM.Height)
        End Function

        Public Sub DibujaShape(ByVal shp As Shape, ByVal pen As Pen)
            Using g As Graphics = Graphics.FromImage(BM)
                For Each geometria As NetTopologySuite.Geometries.Geometry In shp.Geometrias
                    For n As Integer = 0 To geometria.NumGeometries - 1
                        Dim pol As NetTopologySuite.Geometries.Polygon = geometria.GetGeometryN(n)
                        For Each anillo As NetTopologySuite.Geometries.LineString In {pol.ExteriorRing}.Concat(pol.InteriorRings)
                            g.DrawPolygon(pen, anillo.Coordinates.Select(Function(c) Pixel(c.X, c.Y)).ToArray)
                        Next
                    Next
                Next
            End Using
        End Sub

        ' Each node's cell takes the ramp's colour for its Z between Zlo and Zhi; cells whose Z is not
        ' above minimo stay unpainted.
        Public Sub DibujaGRN(ByVal grid As ModGRN, ByVal cs As ColorStructure, ByVal minimo As Double)
            Dim dx As Double = (grid.Xmax - grid.Xmin) / (grid.Nx - 1)
            Dim dy As Double = (grid.Ymax - grid.Ymin) / (grid.Ny - 1)
            Dim rango As Double = Math.Max(grid.Zhi - grid.Zlo, Double.Epsilon)
            Using g As Graphics = Graphics.FromImage(BM)
                For i As Integer = 1 To grid.Nx
                    For j As Integer = 1 To grid.Ny
                        Dim z As Double = grid.GetZ(i, j)
                        If z > minimo Then
                            Dim c As Integer = Math.Min(Math.Max((z - grid.Zlo) / rango * (cs.Colores.Length - 1), 0), cs.Colores.Length - 1)
                            Dim p As PointType = grid.GetCoordinates(i, j)
                            Dim a As PointF = Pixel(p.x - dx / 2, p.y + dy / 2)
                            Dim b As PointF = Pixel(p.x + dx / 2, p.y - dy / 2)
                            Using pincel As New SolidBrush(cs.Colores(c))
                                g.FillRectangle(pincel, a.X, a.Y, b.X - a.X + 1, b.Y - a.Y + 1)
                            End Using
                        End If
                    Next
                Next
            End Using
        End Sub

        Public Sub DibujaAPictureBox(ByVal pb As PictureBox)
            Using g As Graphics = pb.CreateGraphics
                g.DrawImage(BM, 0, 0)
            End Using
        End Sub
    End Class
End Namespace
