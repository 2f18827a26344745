<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnTrova As System.Windows.Forms.Button
    Friend WithEvents BtnEsci As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBoxCampoNome As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxCampoCod As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxCampoCodInd As System.Windows.Forms.CheckBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFind))
        Me.TxtBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnTrova = New System.Windows.Forms.Button()
        Me.BtnEsci = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkBoxCampoCodInd = New System.Windows.Forms.CheckBox()
        Me.ChkBoxCampoCod = New System.Windows.Forms.CheckBox()
        Me.ChkBoxCampoNome = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtBox1
        '
        Me.TxtBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBox1.Location = New System.Drawing.Point(80, 24)
        Me.TxtBox1.Name = "TxtBox1"
        Me.TxtBox1.Size = New System.Drawing.Size(184, 22)
        Me.TxtBox1.TabIndex = 0
        Me.TxtBox1.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 1
        '
        'BtnTrova
        '
        Me.BtnTrova.Enabled = False
        Me.BtnTrova.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTrova.Location = New System.Drawing.Point(296, 112)
        Me.BtnTrova.Name = "BtnTrova"
        Me.BtnTrova.TabIndex = 3
        '
        'BtnEsci
        '
        Me.BtnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEsci.Location = New System.Drawing.Point(296, 144)
        Me.BtnEsci.Name = "BtnEsci"
        Me.BtnEsci.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkBoxCampoCodInd)
        Me.GroupBox1.Controls.Add(Me.ChkBoxCampoCod)
        Me.GroupBox1.Controls.Add(Me.ChkBoxCampoNome)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 96)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'ChkBoxCampoCodInd
        '
        Me.ChkBoxCampoCodInd.Location = New System.Drawing.Point(8, 64)
        Me.ChkBoxCampoCodInd.Name = "ChkBoxCampoCodInd"
        Me.ChkBoxCampoCodInd.TabIndex = 2
        Me.ChkBoxCampoCodInd.Visible = False
        '
        'ChkBoxCampoCod
        '
        Me.ChkBoxCampoCod.Location = New System.Drawing.Point(8, 40)
        Me.ChkBoxCampoCod.Name = "ChkBoxCampoCod"
        Me.ChkBoxCampoCod.TabIndex = 1
        '
        'ChkBoxCampoNome
        '
        Me.ChkBoxCampoNome.Checked = True
        Me.ChkBoxCampoNome.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBoxCampoNome.Location = New System.Drawing.Point(8, 16)
        Me.ChkBoxCampoNome.Name = "ChkBoxCampoNome"
        Me.ChkBoxCampoNome.TabIndex = 0
        '
        'frmFind
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.BtnEsci
        Me.ClientSize = New System.Drawing.Size(384, 181)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnEsci)
        Me.Controls.Add(Me.BtnTrova)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmFind"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
