''' <summary>
''' An about dialog that, when it loads, fills its title bar, labels and description box from the
''' application's assembly information, and closes when OK is clicked.
''' </summary>
Public NotInheritable Class AboutBox1
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every text comes from the assembly information.
        Me.Text = "Acerca de " & My.Application.Info.Title
        LabelTitulo.Text = My.Application.Info.Title
        ' Version.ToString gives all four parts of the assembly version, such as 1.0.0.0.
        LabelVersion.Text = "Versión " & My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompania.Text = My.Application.Info.CompanyName
        TextBoxDescripcion.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
