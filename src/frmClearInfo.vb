Option Explicit On

''' <summary>
''' Asks before deleting the row RowSel of the names list (GestNames) or the password list
''' (GestPasswords); OK deletes it and marks the list as changed, Cancel keeps it.
''' </summary>
Public Class frmClearInfo

    Private Sub frmClearInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName
        LblMsg.Text = Text42(Language)
        btnAnnulla.Text = Text43(Language)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If GestNames Then
            dtName.Rows.RemoveAt(RowSel)
        ElseIf GestPasswords Then
            dtPwd.Rows.RemoveAt(RowSel)
        End If
        dsChanged = True
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

End Class
