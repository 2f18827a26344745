Option Explicit On

''' <summary>
''' Information dialog: the program's name and version.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title comes from the Text25 strings for the current Language.
        Me.Text = Text25(Language)
        ' Name and version come from the application's assembly attributes.
        LblProduct.Text = Application.ProductName
        LblVersion.Text = Application.ProductVersion
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
