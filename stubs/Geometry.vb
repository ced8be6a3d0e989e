' Stand-in for the outside library Crisis.Geometry: points and boxes in longitude and latitude
' (degrees).
Namespace Crisis.Geometry
    Public Class PointType
        ' Metres in a degree of latitude; a degree of longitude is this times the cosine of the latitude.
        Friend Const MetrosPorGrado As Double = 111320
        Public x, y, z As Double

        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub

        ''' <summary>
        ''' Area in km² of the ellipse centred on centro, major axis k times the minor one at angulo
        ''' radians from the x axis, whose edge passes through this point: π·(u²/k + k·v²).
        ''' </summary>
        Public Function AreaElipse(ByVal centro As PointType, ByVal k As Double, ByVal angulo As Double) As Double
            Dim dx As Double = (x - centro.x) * MetrosPorGrado * Cos(centro.y * PI / 180) / 1000
            Dim dy As Double = (y - centro.y) * MetrosPorGrado / 1000
            Dim u As Double = dx * Cos(angulo) + dy * Sin(angulo)
            Dim v As Double = -dx * Sin(angulo) + dy * Cos(angulo)
            Return PI * (u * u / k + k * v * v)
        End Function
    End Class

    Public Class BoundingBox
        Public Xmin, Xmax, Ymin, Ymax As Double
    End Class
End Namespace
