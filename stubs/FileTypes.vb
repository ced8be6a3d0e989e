' Stand-in for the outside library WELTEZO.FileTypes: its enumerations and the polygon shapefile,
' read through NetTopologySuite.IO.Esri.Shapefile.
Imports NetTopologySuite.Geometries
Imports NetTopologySuite.Geometries.Prepared
Imports Crisis.Geometry

Namespace WELTEZO.FileTypes
    Public Class Enumeraciones
        ' The shapefile's own type numbers.
        Public Enum ShapeTypes
            cPOLYGON = 5
        End Enum
        Public Enum TipoVariable
            PRECIPITACION
            P
        End Enum
        Public Enum TipoAmenaza
            Flood
        End Enum
        Public Enum TipoDistribucion
            Normal
        End Enum
    End Class

    Public Class Shape
        Public ShapeType As Enumeraciones.ShapeTypes
        Public Bounds As BoundingBox
        Friend Geometrias As New List(Of Geometry)
        Private preparadas As New List(Of IPreparedGeometry)

        Public Sub OpenRead(ByVal archivo As String)
            Using lector As NetTopologySuite.IO.Esri.Shapefiles.Readers.ShapefileReader = NetTopologySuite.IO.Esri.Shapefile.OpenRead(archivo)
                ShapeType = lector.ShapeType
                Bounds = New BoundingBox With {.Xmin = lector.BoundingBox.MinX, .Xmax = lector.BoundingBox.MaxX, .Ymin = lector.BoundingBox.MinY, .Ymax = lector.BoundingBox.MaxY}
                While lector.Read()
                    Geometrias.Add(lector.Geometry)
                    preparadas.Add(PreparedGeometryFactory.Prepare(lector.Geometry))
                End While
            End Using
        End Sub

        Public Function InsideShape(ByVal punto As PointType) As Boolean
            Dim p As Point = New Point(punto.x, punto.y)
            Return preparadas.Any(Function(g) g.Contains(p))
        End Function
    End Class
End Namespace
