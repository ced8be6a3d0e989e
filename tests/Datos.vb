Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries
Imports System.Reflection

' The generator's Avance event is Shared: no storm may run while another test holds a form.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Input files made in a temporary folder for the tests.
Module Datos
    Public Function Carpeta() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath, "lluvianh-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' A polygon shapefile with one polygon through the given corners (longitude, latitude).
    Public Function ShapePoligono(ByVal dir As String, ParamArray esquinas() As Double) As String
        Dim coords As New List(Of Coordinate)
        For i As Integer = 0 To esquinas.Length - 1 Step 2
            coords.Add(New Coordinate(esquinas(i), esquinas(i + 1)))
        Next
        coords.Add(coords(0))
        Dim pol As Polygon = New GeometryFactory().CreatePolygon(coords.ToArray)
        Dim archivo As String = IO.Path.Combine(dir, "zona.shp")
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures({New Feature(pol, New AttributesTable From {{"id", 1}})}, archivo)
        Return archivo
    End Function

    Public Function Archivo(ByVal dir As String, ByVal nombre As String, ByVal texto As String) As String
        Dim ruta As String = IO.Path.Combine(dir, nombre)
        IO.File.WriteAllText(ruta, texto)
        Return ruta
    End Function

    ' Calls a private handler of a form that is never shown.
    Public Sub Llama(ByVal f As frmPpal, ByVal metodo As String, ParamArray args() As Object)
        GetType(frmPpal).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    ' Detaches the form from the generator's Shared Avance event, then disposes it.
    Public Sub Cierra(ByVal f As frmPpal)
        GetType(frmPpal).GetProperty("tormenta", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, Nothing)
        f.Dispose()
    End Sub
End Module
