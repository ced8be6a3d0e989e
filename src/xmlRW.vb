''' <summary>
''' Project file: one element a key, holding its value, under one root element.
''' </summary>
Public Class xmlRW
    Private raiz As XElement = New XElement("raiz")

    Public Sub addKE(ByVal key As String, ByVal value As String)
        raiz.Add(New XElement(key, value))
    End Sub

    Public Sub writeXML(ByVal root As String, ByVal path As String)
        raiz.Name = root
        raiz.Save(path)
    End Sub

    Public Sub readXML(ByVal path As String)
        raiz = XElement.Load(path)
    End Sub

    Public Function getValue(ByVal key As String) As String
        Return raiz.Element(key).Value
    End Function

    Public Function getPath(ByVal key As String) As String
        Return getValue(key)
    End Function
End Class
