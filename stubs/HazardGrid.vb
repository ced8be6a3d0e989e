' Stand-in for the outside library WELTEZO.HazardGrid: grids of nodes over a box in longitude and
' latitude, scenarios that hold them, and the grid header.
Imports Crisis.Geometry
Imports WELTEZO.FileTypes

Namespace WELTEZO.HazardGrid
    Public Class ModGRN
        Public Nx, Ny As Integer
        Public Xmin, Xmax, Ymin, Ymax As Double
        Public Zlo, Zhi As Double
        Private z(,) As Double

        ' Nodes 1 To nx and 1 To ny, node 1 at xmin (ymin) and node nx (ny) at xmax (ymax); every Z starts at 0.
        Public Sub New(ByVal variable As Enumeraciones.TipoVariable, ByVal nx As Integer, ByVal ny As Integer, ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal zlo As Double, ByVal zhi As Double)
            Me.Nx = nx
            Me.Ny = ny
            Me.Xmin = xmin
            Me.Xmax = xmax
            Me.Ymin = ymin
            Me.Ymax = ymax
            Me.Zlo = zlo
            Me.Zhi = zhi
            ReDim z(nx, ny)
        End Sub

        Public Function GetCoordinates(ByVal i As Integer, ByVal j As Integer) As PointType
            Return New PointType(Xmin + (i - 1) * (Xmax - Xmin) / (Nx - 1), Ymin + (j - 1) * (Ymax - Ymin) / (Ny - 1), 0)
        End Function

        Public Function GetZ(ByVal i As Integer, ByVal j As Integer) As Double
            Return z(i, j)
        End Function

        ' Zlo and Zhi widen to take the value in.
        Public Sub SetZValue(ByVal i As Integer, ByVal j As Integer, ByVal valor As Double)
            z(i, j) = valor
            If valor < Zlo Then Zlo = valor
            If valor > Zhi Then Zhi = valor
        End Sub

        Public Sub SetZlo(ByVal valor As Double)
            Zlo = valor
        End Sub

        Public Sub SetZhi(ByVal valor As Double)
            Zhi = valor
        End Sub
    End Class

    Public Class EscenarioNormal
        Public mvarGrids(,) As ModGRN
        Public Frecuencia As Double
        Public Nombre As String

        Public Sub New(ByVal nIntensidades As Integer, ByVal nMomentos As Integer, ByVal frecuencia As Double, ByVal nombre As String)
            ReDim mvarGrids(nIntensidades, nMomentos)
            Me.Frecuencia = frecuencia
            Me.Nombre = nombre
        End Sub
    End Class

    Public Class GridHeader
        Public Xlo, Xhi, Ylo, Yhi As Double

        ' The node counts and the Z range are not kept: nothing reads them back.
        Public Sub FillGridHeader(ByVal nx As Integer, ByVal ny As Integer, ByVal xlo As Double, ByVal xhi As Double, ByVal ylo As Double, ByVal yhi As Double, ByVal zlo As Double, ByVal zhi As Double)
            Me.Xlo = xlo
            Me.Xhi = xhi
            Me.Ylo = ylo
            Me.Yhi = yhi
        End Sub

        ' Width in metres at the header's middle latitude.
        Public ReadOnly Property AnchoEnMetros() As Double
            Get
                Return (Xhi - Xlo) * PointType.MetrosPorGrado * Cos((Ylo + Yhi) / 2 * PI / 180)
            End Get
        End Property

        Public ReadOnly Property AltoEnMetros() As Double
            Get
                Return (Yhi - Ylo) * PointType.MetrosPorGrado
            End Get
        End Property
    End Class
End Namespace
