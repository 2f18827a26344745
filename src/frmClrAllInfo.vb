Option Explicit On

''' <summary>
''' Asks before deleting the whole names list (GestNames) or password list (GestPasswords); OK
''' deletes it and marks the list as changed, Cancel keeps it.
''' </summary>
Public Class frmClrAllInfo

    Private Sub frmClrAllInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName
        LblTitle.Text = Text67(Language)
        If GestPasswords Then
            LblMsg.Text = Text134(Language)
        Else
            LblMsg.Text = Text44(Language)
        End If
        btnAnnulla.Text = Text43(Language)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If GestNames Then
            dtName.Clear()
            nRecord = 0
        ElseIf GestPasswords Then
            dtPwd.Clear()
            nRecordPwd = 0
        End If
        dsChanged = True
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

End Class
