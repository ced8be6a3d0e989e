''' <summary>
''' Saves six keys under the root LluviaNH, which writeXML puts in place of the default raiz, and
''' reads them back with a fresh xmlRW; getPath gives the same text as getValue, so the paths come
''' back exactly as stored.
''' </summary>
Public Class XmlRWTests
    <Fact>
    Public Sub ElProyectoSalvadoSeLeeComoLoAbreAbrirProyecto()
        Dim arch As String = IO.Path.Combine(Carpeta, "proyecto.xml")
        Dim arxml As xmlRW = New xmlRW
        arxml.addKE("dat", "/datos/curvas.dat")
        arxml.addKE("shp", "/datos/zona.shp")
        arxml.addKE("NTo", "25")
        arxml.addKE("NSi", "40")
        arxml.addKE("Dx", "500")
        arxml.addKE("Dy", "750")
        arxml.writeXML("LluviaNH", arch)
        Assert.Equal("LluviaNH", XElement.Load(arch).Name.LocalName)
        Dim leido As xmlRW = New xmlRW
        leido.readXML(arch)
        Assert.Equal("/datos/curvas.dat", leido.getPath("dat"))
        Assert.Equal("/datos/zona.shp", leido.getPath("shp"))
        Assert.Equal("25", leido.getValue("NTo"))
        Assert.Equal("40", leido.getValue("NSi"))
        Assert.Equal("500", leido.getValue("Dx"))
        Assert.Equal("750", leido.getValue("Dy"))
    End Sub
End Class
