' Stand-in for the outside library WELTEZO.MetadatosCAPRA: the metadata of a hazard file, which the
' user reviews and edits in a small dialog before the file is written.
Imports System.Windows.Forms

Namespace WELTEZO.MetadatosCAPRA
    Public Class MetaDatosCAPRA
        ' Properties, not fields, so that the PropertyGrid shows them.
        Public Property Abstract As String
        Public Property CreationDate As String
        Public Property Organization As String
        Public Property EastBound As Double
        Public Property WestBound As Double
        Public Property SouthBound As Double
        Public Property NorthBound As Double
        Public Property Url As String

        ' With modal True it waits until the dialog is closed.
        Public Sub Display(ByVal modal As Boolean)
            Dim dlg As Form = New Form With {.Text = "Metadatos", .Width = 480, .Height = 420, .StartPosition = FormStartPosition.CenterParent}
            Dim grid As PropertyGrid = New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = Me}
            Dim ok As Button = New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            dlg.Controls.Add(grid)
            dlg.Controls.Add(ok)
            dlg.AcceptButton = ok
            If modal Then
                dlg.ShowDialog()
            Else
                dlg.Show()
            End If
        End Sub
    End Class
End Namespace
