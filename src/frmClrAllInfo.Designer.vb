<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClrAllInfo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitle
        '
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTitle.Location = New System.Drawing.Point(16, 16)
        Me.LblTitle.Size = New System.Drawing.Size(304, 20)
        Me.LblTitle.Name = "LblTitle"
        '
        'LblMsg
        '
        Me.LblMsg.Location = New System.Drawing.Point(16, 44)
        Me.LblMsg.Size = New System.Drawing.Size(304, 48)
        Me.LblMsg.Name = "LblMsg"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(72, 104)
        Me.btnOk.Size = New System.Drawing.Size(80, 24)
        Me.btnOk.Text = "OK"
        Me.btnOk.Name = "btnOk"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(176, 104)
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 24)
        Me.btnAnnulla.Name = "btnAnnulla"
        '
        'frmClrAllInfo
        '
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnAnnulla
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 144)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClrAllInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

End Class
