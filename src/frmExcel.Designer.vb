Partial Class frmExcel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtBoxFileName As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents OpenExcelFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LblScegliFileExcel As System.Windows.Forms.Label
    Friend WithEvents LblColonnaCampoNome As System.Windows.Forms.Label
    Friend WithEvents LblColonnaCampoCodDir As System.Windows.Forms.Label
    Friend WithEvents LblColonnaCampoCodPlot As System.Windows.Forms.Label
    Friend WithEvents LblColonnaCampoCodInd As System.Windows.Forms.Label
    Friend WithEvents LblColonnaCampoKeyBridetia As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents CbColCampoNome As System.Windows.Forms.ComboBox
    Friend WithEvents CbColCodDiretto As System.Windows.Forms.ComboBox
    Friend WithEvents CbColCodPlot As System.Windows.Forms.ComboBox
    Friend WithEvents CbColCodIndiretto As System.Windows.Forms.ComboBox
    Friend WithEvents CbColKeyBridetia As System.Windows.Forms.ComboBox
    Friend WithEvents grpSeparatore As System.Windows.Forms.GroupBox
    Friend WithEvents txtAltro As System.Windows.Forms.TextBox
    Friend WithEvents rbDuePunti As System.Windows.Forms.RadioButton
    Friend WithEvents rbPunto As System.Windows.Forms.RadioButton
    Friend WithEvents rbAltro As System.Windows.Forms.RadioButton
    Friend WithEvents rbTab As System.Windows.Forms.RadioButton
    Friend WithEvents rbPuntoVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents rbVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents CBScartaPrimaRiga As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExcel))
        Me.TxtBoxFileName = New System.Windows.Forms.TextBox
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.OpenExcelFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.LblScegliFileExcel = New System.Windows.Forms.Label
        Me.LblColonnaCampoNome = New System.Windows.Forms.Label
        Me.LblColonnaCampoCodDir = New System.Windows.Forms.Label
        Me.LblColonnaCampoCodPlot = New System.Windows.Forms.Label
        Me.LblColonnaCampoCodInd = New System.Windows.Forms.Label
        Me.LblColonnaCampoKeyBridetia = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.CbColCampoNome = New System.Windows.Forms.ComboBox
        Me.CbColCodDiretto = New System.Windows.Forms.ComboBox
        Me.CbColCodPlot = New System.Windows.Forms.ComboBox
        Me.CbColCodIndiretto = New System.Windows.Forms.ComboBox
        Me.CbColKeyBridetia = New System.Windows.Forms.ComboBox
        Me.CBScartaPrimaRiga = New System.Windows.Forms.CheckBox
        Me.grpSeparatore = New System.Windows.Forms.GroupBox
        Me.txtAltro = New System.Windows.Forms.TextBox
        Me.rbDuePunti = New System.Windows.Forms.RadioButton
        Me.rbPunto = New System.Windows.Forms.RadioButton
        Me.rbAltro = New System.Windows.Forms.RadioButton
        Me.rbTab = New System.Windows.Forms.RadioButton
        Me.rbPuntoVirgola = New System.Windows.Forms.RadioButton
        Me.rbVirgola = New System.Windows.Forms.RadioButton
        Me.grpSeparatore.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtBoxFileName
        '
        Me.TxtBoxFileName.Location = New System.Drawing.Point(8, 32)
        Me.TxtBoxFileName.Name = "TxtBoxFileName"
        Me.TxtBoxFileName.ReadOnly = True
        Me.TxtBoxFileName.Size = New System.Drawing.Size(328, 20)
        Me.TxtBoxFileName.TabIndex = 1
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Location = New System.Drawing.Point(344, 32)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(80, 22)
        Me.BtnBrowse.TabIndex = 2
        Me.BtnBrowse.Text = "BtnBrowse"
        '
        'LblScegliFileExcel
        '
        Me.LblScegliFileExcel.Location = New System.Drawing.Point(8, 8)
        Me.LblScegliFileExcel.Name = "LblScegliFileExcel"
        Me.LblScegliFileExcel.Size = New System.Drawing.Size(416, 16)
        Me.LblScegliFileExcel.TabIndex = 0
        Me.LblScegliFileExcel.Text = "LblScegliFileExcel"
        '
        'LblColonnaCampoNome
        '
        Me.LblColonnaCampoNome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblColonnaCampoNome.Location = New System.Drawing.Point(16, 182)
        Me.LblColonnaCampoNome.Name = "LblColonnaCampoNome"
        Me.LblColonnaCampoNome.Size = New System.Drawing.Size(224, 23)
        Me.LblColonnaCampoNome.TabIndex = 5
        Me.LblColonnaCampoNome.Text = "LblColonnaCampoNome"
        '
        'LblColonnaCampoCodDir
        '
        Me.LblColonnaCampoCodDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblColonnaCampoCodDir.Location = New System.Drawing.Point(16, 246)
        Me.LblColonnaCampoCodDir.Name = "LblColonnaCampoCodDir"
        Me.LblColonnaCampoCodDir.Size = New System.Drawing.Size(224, 23)
        Me.LblColonnaCampoCodDir.TabIndex = 9
        Me.LblColonnaCampoCodDir.Text = "LblColonnaCampoCodDir"
        '
        'LblColonnaCampoCodPlot
        '
        Me.LblColonnaCampoCodPlot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblColonnaCampoCodPlot.Location = New System.Drawing.Point(16, 214)
        Me.LblColonnaCampoCodPlot.Name = "LblColonnaCampoCodPlot"
        Me.LblColonnaCampoCodPlot.Size = New System.Drawing.Size(224, 23)
        Me.LblColonnaCampoCodPlot.TabIndex = 7
        Me.LblColonnaCampoCodPlot.Text = "LblColonnaCampoCodPlot"
        '
        'LblColonnaCampoCodInd
        '
        Me.LblColonnaCampoCodInd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblColonnaCampoCodInd.Location = New System.Drawing.Point(16, 278)
        Me.LblColonnaCampoCodInd.Name = "LblColonnaCampoCodInd"
        Me.LblColonnaCampoCodInd.Size = New System.Drawing.Size(224, 23)
        Me.LblColonnaCampoCodInd.TabIndex = 11
        Me.LblColonnaCampoCodInd.Text = "LblColonnaCampoCodInd"
        '
        'LblColonnaCampoKeyBridetia
        '
        Me.LblColonnaCampoKeyBridetia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblColonnaCampoKeyBridetia.Location = New System.Drawing.Point(16, 310)
        Me.LblColonnaCampoKeyBridetia.Name = "LblColonnaCampoKeyBridetia"
        Me.LblColonnaCampoKeyBridetia.Size = New System.Drawing.Size(224, 23)
        Me.LblColonnaCampoKeyBridetia.TabIndex = 13
        Me.LblColonnaCampoKeyBridetia.Text = "LblColonnaCampoKeyBridetia"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(344, 350)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 16
        Me.btnOk.Text = "OK"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Location = New System.Drawing.Point(256, 350)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnulla.TabIndex = 15
        Me.btnAnnulla.Text = "BtnAnnulla"
        '
        'CbColCampoNome
        '
        Me.CbColCampoNome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbColCampoNome.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbColCampoNome.Location = New System.Drawing.Point(256, 182)
        Me.CbColCampoNome.Name = "CbColCampoNome"
        Me.CbColCampoNome.Size = New System.Drawing.Size(168, 21)
        Me.CbColCampoNome.TabIndex = 6
        '
        'CbColCodDiretto
        '
        Me.CbColCodDiretto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbColCodDiretto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbColCodDiretto.Location = New System.Drawing.Point(256, 246)
        Me.CbColCodDiretto.Name = "CbColCodDiretto"
        Me.CbColCodDiretto.Size = New System.Drawing.Size(168, 21)
        Me.CbColCodDiretto.TabIndex = 10
        '
        'CbColCodPlot
        '
        Me.CbColCodPlot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbColCodPlot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbColCodPlot.Location = New System.Drawing.Point(256, 214)
        Me.CbColCodPlot.Name = "CbColCodPlot"
        Me.CbColCodPlot.Size = New System.Drawing.Size(168, 21)
        Me.CbColCodPlot.TabIndex = 8
        '
        'CbColCodIndiretto
        '
        Me.CbColCodIndiretto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbColCodIndiretto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbColCodIndiretto.Location = New System.Drawing.Point(256, 278)
        Me.CbColCodIndiretto.Name = "CbColCodIndiretto"
        Me.CbColCodIndiretto.Size = New System.Drawing.Size(168, 21)
        Me.CbColCodIndiretto.TabIndex = 12
        '
        'CbColKeyBridetia
        '
        Me.CbColKeyBridetia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbColKeyBridetia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbColKeyBridetia.Location = New System.Drawing.Point(256, 310)
        Me.CbColKeyBridetia.Name = "CbColKeyBridetia"
        Me.CbColKeyBridetia.Size = New System.Drawing.Size(168, 21)
        Me.CbColKeyBridetia.TabIndex = 14
        '
        'CBScartaPrimaRiga
        '
        Me.CBScartaPrimaRiga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBScartaPrimaRiga.Checked = True
        Me.CBScartaPrimaRiga.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBScartaPrimaRiga.Location = New System.Drawing.Point(16, 152)
        Me.CBScartaPrimaRiga.Name = "CBScartaPrimaRiga"
        Me.CBScartaPrimaRiga.Size = New System.Drawing.Size(408, 24)
        Me.CBScartaPrimaRiga.TabIndex = 4
        Me.CBScartaPrimaRiga.Text = "CBScartaPrimaRiga"
        '
        'grpSeparatore
        '
        Me.grpSeparatore.Controls.Add(Me.txtAltro)
        Me.grpSeparatore.Controls.Add(Me.rbDuePunti)
        Me.grpSeparatore.Controls.Add(Me.rbPunto)
        Me.grpSeparatore.Controls.Add(Me.rbAltro)
        Me.grpSeparatore.Controls.Add(Me.rbTab)
        Me.grpSeparatore.Controls.Add(Me.rbPuntoVirgola)
        Me.grpSeparatore.Controls.Add(Me.rbVirgola)
        Me.grpSeparatore.Enabled = False
        Me.grpSeparatore.Location = New System.Drawing.Point(8, 59)
        Me.grpSeparatore.Name = "grpSeparatore"
        Me.grpSeparatore.Size = New System.Drawing.Size(416, 87)
        Me.grpSeparatore.TabIndex = 3
        Me.grpSeparatore.TabStop = False
        Me.grpSeparatore.Text = "grpSeparatore"
        '
        'txtAltro
        '
        Me.txtAltro.Enabled = False
        Me.txtAltro.Location = New System.Drawing.Point(89, 63)
        Me.txtAltro.MaxLength = 1
        Me.txtAltro.Name = "txtAltro"
        Me.txtAltro.Size = New System.Drawing.Size(321, 20)
        Me.txtAltro.TabIndex = 6
        '
        'rbDuePunti
        '
        Me.rbDuePunti.AutoSize = True
        Me.rbDuePunti.Location = New System.Drawing.Point(144, 41)
        Me.rbDuePunti.Name = "rbDuePunti"
        Me.rbDuePunti.Size = New System.Drawing.Size(78, 17)
        Me.rbDuePunti.TabIndex = 4
        Me.rbDuePunti.TabStop = True
        Me.rbDuePunti.Text = "rbDuePunti"
        Me.rbDuePunti.UseVisualStyleBackColor = True
        '
        'rbPunto
        '
        Me.rbPunto.AutoSize = True
        Me.rbPunto.Location = New System.Drawing.Point(6, 41)
        Me.rbPunto.Name = "rbPunto"
        Me.rbPunto.Size = New System.Drawing.Size(62, 17)
        Me.rbPunto.TabIndex = 3
        Me.rbPunto.TabStop = True
        Me.rbPunto.Text = "rbPunto"
        Me.rbPunto.UseVisualStyleBackColor = True
        '
        'rbAltro
        '
        Me.rbAltro.AutoSize = True
        Me.rbAltro.Location = New System.Drawing.Point(6, 64)
        Me.rbAltro.Name = "rbAltro"
        Me.rbAltro.Size = New System.Drawing.Size(55, 17)
        Me.rbAltro.TabIndex = 5
        Me.rbAltro.TabStop = True
        Me.rbAltro.Text = "rbAltro"
        Me.rbAltro.UseVisualStyleBackColor = True
        '
        'rbTab
        '
        Me.rbTab.AutoSize = True
        Me.rbTab.Location = New System.Drawing.Point(310, 19)
        Me.rbTab.Name = "rbTab"
        Me.rbTab.Size = New System.Drawing.Size(53, 17)
        Me.rbTab.TabIndex = 2
        Me.rbTab.TabStop = True
        Me.rbTab.Text = "rbTab"
        Me.rbTab.UseVisualStyleBackColor = True
        '
        'rbPuntoVirgola
        '
        Me.rbPuntoVirgola.AutoSize = True
        Me.rbPuntoVirgola.Location = New System.Drawing.Point(144, 18)
        Me.rbPuntoVirgola.Name = "rbPuntoVirgola"
        Me.rbPuntoVirgola.Size = New System.Drawing.Size(94, 17)
        Me.rbPuntoVirgola.TabIndex = 1
        Me.rbPuntoVirgola.TabStop = True
        Me.rbPuntoVirgola.Text = "rbPuntoVirgola"
        Me.rbPuntoVirgola.UseVisualStyleBackColor = True
        '
        'rbVirgola
        '
        Me.rbVirgola.AutoSize = True
        Me.rbVirgola.Location = New System.Drawing.Point(6, 18)
        Me.rbVirgola.Name = "rbVirgola"
        Me.rbVirgola.Size = New System.Drawing.Size(66, 17)
        Me.rbVirgola.TabIndex = 0
        Me.rbVirgola.TabStop = True
        Me.rbVirgola.Text = "rbVirgola"
        Me.rbVirgola.UseVisualStyleBackColor = True
        '
        'frmExcel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 388)
        Me.Controls.Add(Me.grpSeparatore)
        Me.Controls.Add(Me.CBScartaPrimaRiga)
        Me.Controls.Add(Me.CbColKeyBridetia)
        Me.Controls.Add(Me.CbColCodIndiretto)
        Me.Controls.Add(Me.CbColCodPlot)
        Me.Controls.Add(Me.CbColCodDiretto)
        Me.Controls.Add(Me.CbColCampoNome)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.LblColonnaCampoKeyBridetia)
        Me.Controls.Add(Me.LblColonnaCampoCodInd)
        Me.Controls.Add(Me.LblColonnaCampoCodPlot)
        Me.Controls.Add(Me.LblColonnaCampoCodDir)
        Me.Controls.Add(Me.LblColonnaCampoNome)
        Me.Controls.Add(Me.LblScegliFileExcel)
        Me.Controls.Add(Me.TxtBoxFileName)
        Me.Controls.Add(Me.BtnBrowse)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmExcel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Art.1249B"
        Me.grpSeparatore.ResumeLayout(False)
        Me.grpSeparatore.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
