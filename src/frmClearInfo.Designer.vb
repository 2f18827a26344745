<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClearInfo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblMsg
        '
        Me.LblMsg.Location = New System.Drawing.Point(16, 16)
        Me.LblMsg.Size = New System.Drawing.Size(304, 48)
        Me.LblMsg.Name = "LblMsg"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(72, 76)
        Me.btnOk.Size = New System.Drawing.Size(80, 24)
        Me.btnOk.Text = "OK"
        Me.btnOk.Name = "btnOk"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(176, 76)
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 24)
        Me.btnAnnulla.Name = "btnAnnulla"
        '
        'frmClearInfo
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnAnnulla
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 116)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClearInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

End Class
