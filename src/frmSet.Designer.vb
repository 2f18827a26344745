Partial Public Class frmSet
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GrpBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RdBtn3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RdBtn4 As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn5 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnQUIT As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GrpBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAHEAD As System.Windows.Forms.Button
    Friend WithEvents OpenFileDlg1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents RdBtn0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxSimple As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxComel As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxMultiDown As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxCodAlfanum As System.Windows.Forms.ComboBox
    Friend WithEvents RdBtnSbStandard As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbInd As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbIndNome As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbCodIndAlfaNum As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbImmotecInd As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbCodIndAlfaNumNome As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxSbImmotec As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RdBtnSbStandardImmotec As System.Windows.Forms.RadioButton
    Friend WithEvents RadioSbTop As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxSbTop As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSet))
        Me.GrpBox1 = New System.Windows.Forms.GroupBox
        Me.RadioSbTop = New System.Windows.Forms.RadioButton
        Me.RdBtn3 = New System.Windows.Forms.RadioButton
        Me.RdBtn0 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RdBtnSbCodIndAlfaNum = New System.Windows.Forms.RadioButton
        Me.RdBtnSbStandard = New System.Windows.Forms.RadioButton
        Me.RdBtnSbInd = New System.Windows.Forms.RadioButton
        Me.RdBtnSbIndNome = New System.Windows.Forms.RadioButton
        Me.RdBtnSbStandardImmotec = New System.Windows.Forms.RadioButton
        Me.RdBtnSbImmotecInd = New System.Windows.Forms.RadioButton
        Me.RdBtnSbCodIndAlfaNumNome = New System.Windows.Forms.RadioButton
        Me.RdBtn4 = New System.Windows.Forms.RadioButton
        Me.RdBtn5 = New System.Windows.Forms.RadioButton
        Me.TxtBox1 = New System.Windows.Forms.TextBox
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.BtnQUIT = New System.Windows.Forms.Button
        Me.BtnAHEAD = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.GrpBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CboBox1 = New System.Windows.Forms.ComboBox
        Me.OpenFileDlg1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ComboBoxSimple = New System.Windows.Forms.ComboBox
        Me.ComboBoxComel = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.CheckBoxMultiDown = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.ComboBoxCodAlfanum = New System.Windows.Forms.ComboBox
        Me.ComboBoxSbImmotec = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBoxSbTop = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.GrpBox1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GrpBox2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpBox1
        '
        Me.GrpBox1.Controls.Add(Me.RadioSbTop)
        Me.GrpBox1.Controls.Add(Me.RdBtn3)
        Me.GrpBox1.Controls.Add(Me.RdBtn0)
        Me.GrpBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GrpBox1.Location = New System.Drawing.Point(248, 136)
        Me.GrpBox1.Name = "GrpBox1"
        Me.GrpBox1.Size = New System.Drawing.Size(168, 96)
        Me.GrpBox1.TabIndex = 1
        Me.GrpBox1.TabStop = False
        '
        'RadioSbTop
        '
        Me.RadioSbTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RadioSbTop.Location = New System.Drawing.Point(8, 40)
        Me.RadioSbTop.Name = "RadioSbTop"
        Me.RadioSbTop.Size = New System.Drawing.Size(120, 16)
        Me.RadioSbTop.TabIndex = 2
        Me.RadioSbTop.Text = "Simplebus TOP"
        '
        'RdBtn3
        '
        Me.RdBtn3.Checked = True
        Me.RdBtn3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtn3.Location = New System.Drawing.Point(8, 16)
        Me.RdBtn3.Name = "RdBtn3"
        Me.RdBtn3.Size = New System.Drawing.Size(120, 16)
        Me.RdBtn3.TabIndex = 0
        Me.RdBtn3.TabStop = True
        Me.RdBtn3.Text = "Simplebus"
        '
        'RdBtn0
        '
        Me.RdBtn0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtn0.Location = New System.Drawing.Point(8, 64)
        Me.RdBtn0.Name = "RdBtn0"
        Me.RdBtn0.Size = New System.Drawing.Size(120, 16)
        Me.RdBtn0.TabIndex = 1
        Me.RdBtn0.Text = "Comelbus"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(240, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 17)
        Me.Label1.TabIndex = 99
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdBtnSbCodIndAlfaNum)
        Me.GroupBox1.Controls.Add(Me.RdBtnSbStandard)
        Me.GroupBox1.Controls.Add(Me.RdBtnSbInd)
        Me.GroupBox1.Controls.Add(Me.RdBtnSbIndNome)
        Me.GroupBox1.Controls.Add(Me.RdBtnSbStandardImmotec)
        Me.GroupBox1.Controls.Add(Me.RdBtnSbImmotecInd)
        Me.GroupBox1.Controls.Add(Me.RdBtnSbCodIndAlfaNumNome)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox1.Location = New System.Drawing.Point(424, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 136)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'RdBtnSbCodIndAlfaNum
        '
        Me.RdBtnSbCodIndAlfaNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbCodIndAlfaNum.Location = New System.Drawing.Point(8, 64)
        Me.RdBtnSbCodIndAlfaNum.Name = "RdBtnSbCodIndAlfaNum"
        Me.RdBtnSbCodIndAlfaNum.Size = New System.Drawing.Size(248, 16)
        Me.RdBtnSbCodIndAlfaNum.TabIndex = 3
        '
        'RdBtnSbStandard
        '
        Me.RdBtnSbStandard.Checked = True
        Me.RdBtnSbStandard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbStandard.Location = New System.Drawing.Point(8, 16)
        Me.RdBtnSbStandard.Name = "RdBtnSbStandard"
        Me.RdBtnSbStandard.Size = New System.Drawing.Size(248, 16)
        Me.RdBtnSbStandard.TabIndex = 0
        Me.RdBtnSbStandard.TabStop = True
        '
        'RdBtnSbInd
        '
        Me.RdBtnSbInd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbInd.Location = New System.Drawing.Point(8, 32)
        Me.RdBtnSbInd.Name = "RdBtnSbInd"
        Me.RdBtnSbInd.Size = New System.Drawing.Size(248, 16)
        Me.RdBtnSbInd.TabIndex = 1
        '
        'RdBtnSbIndNome
        '
        Me.RdBtnSbIndNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbIndNome.Location = New System.Drawing.Point(8, 48)
        Me.RdBtnSbIndNome.Name = "RdBtnSbIndNome"
        Me.RdBtnSbIndNome.Size = New System.Drawing.Size(248, 16)
        Me.RdBtnSbIndNome.TabIndex = 2
        '
        'RdBtnSbStandardImmotec
        '
        Me.RdBtnSbStandardImmotec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbStandardImmotec.Location = New System.Drawing.Point(8, 96)
        Me.RdBtnSbStandardImmotec.Name = "RdBtnSbStandardImmotec"
        Me.RdBtnSbStandardImmotec.Size = New System.Drawing.Size(248, 16)
        Me.RdBtnSbStandardImmotec.TabIndex = 5
        '
        'RdBtnSbImmotecInd
        '
        Me.RdBtnSbImmotecInd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbImmotecInd.Location = New System.Drawing.Point(8, 112)
        Me.RdBtnSbImmotecInd.Name = "RdBtnSbImmotecInd"
        Me.RdBtnSbImmotecInd.Size = New System.Drawing.Size(248, 16)
        Me.RdBtnSbImmotecInd.TabIndex = 6
        '
        'RdBtnSbCodIndAlfaNumNome
        '
        Me.RdBtnSbCodIndAlfaNumNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbCodIndAlfaNumNome.Location = New System.Drawing.Point(8, 80)
        Me.RdBtnSbCodIndAlfaNumNome.Name = "RdBtnSbCodIndAlfaNumNome"
        Me.RdBtnSbCodIndAlfaNumNome.Size = New System.Drawing.Size(248, 16)
        Me.RdBtnSbCodIndAlfaNumNome.TabIndex = 4
        '
        'RdBtn4
        '
        Me.RdBtn4.Checked = True
        Me.RdBtn4.Location = New System.Drawing.Point(8, 16)
        Me.RdBtn4.Name = "RdBtn4"
        Me.RdBtn4.Size = New System.Drawing.Size(368, 16)
        Me.RdBtn4.TabIndex = 0
        Me.RdBtn4.TabStop = True
        '
        'RdBtn5
        '
        Me.RdBtn5.Location = New System.Drawing.Point(8, 32)
        Me.RdBtn5.Name = "RdBtn5"
        Me.RdBtn5.Size = New System.Drawing.Size(376, 24)
        Me.RdBtn5.TabIndex = 1
        '
        'TxtBox1
        '
        Me.TxtBox1.Enabled = False
        Me.TxtBox1.Location = New System.Drawing.Point(8, 64)
        Me.TxtBox1.Name = "TxtBox1"
        Me.TxtBox1.Size = New System.Drawing.Size(328, 20)
        Me.TxtBox1.TabIndex = 2
        Me.TxtBox1.Visible = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Enabled = False
        Me.BtnBrowse.Location = New System.Drawing.Point(352, 64)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(80, 23)
        Me.BtnBrowse.TabIndex = 3
        Me.BtnBrowse.Visible = False
        '
        'BtnQUIT
        '
        Me.BtnQUIT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnQUIT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtnQUIT.Location = New System.Drawing.Point(85, 512)
        Me.BtnQUIT.Name = "BtnQUIT"
        Me.BtnQUIT.Size = New System.Drawing.Size(87, 24)
        Me.BtnQUIT.TabIndex = 10
        '
        'BtnAHEAD
        '
        Me.BtnAHEAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtnAHEAD.Location = New System.Drawing.Point(533, 512)
        Me.BtnAHEAD.Name = "BtnAHEAD"
        Me.BtnAHEAD.Size = New System.Drawing.Size(96, 24)
        Me.BtnAHEAD.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(240, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(264, 17)
        Me.Label3.TabIndex = 99
        '
        'GrpBox2
        '
        Me.GrpBox2.Controls.Add(Me.RdBtn4)
        Me.GrpBox2.Controls.Add(Me.RdBtn5)
        Me.GrpBox2.Controls.Add(Me.TxtBox1)
        Me.GrpBox2.Controls.Add(Me.BtnBrowse)
        Me.GrpBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GrpBox2.Location = New System.Drawing.Point(248, 400)
        Me.GrpBox2.Name = "GrpBox2"
        Me.GrpBox2.Size = New System.Drawing.Size(440, 96)
        Me.GrpBox2.TabIndex = 9
        Me.GrpBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(240, 376)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(440, 17)
        Me.Label2.TabIndex = 99
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(240, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(408, 17)
        Me.Label4.TabIndex = 99
        '
        'CboBox1
        '
        Me.CboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBox1.Location = New System.Drawing.Point(256, 80)
        Me.CboBox1.Name = "CboBox1"
        Me.CboBox1.Size = New System.Drawing.Size(160, 21)
        Me.CboBox1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(424, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(263, 72)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(240, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "6 Digit"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(232, 24)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "4 Digit"
        '
        'ComboBoxSimple
        '
        Me.ComboBoxSimple.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSimple.Location = New System.Drawing.Point(256, 272)
        Me.ComboBoxSimple.Name = "ComboBoxSimple"
        Me.ComboBoxSimple.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxSimple.TabIndex = 6
        '
        'ComboBoxComel
        '
        Me.ComboBoxComel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxComel.Enabled = False
        Me.ComboBoxComel.Location = New System.Drawing.Point(256, 272)
        Me.ComboBoxComel.Name = "ComboBoxComel"
        Me.ComboBoxComel.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxComel.TabIndex = 5
        Me.ComboBoxComel.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(240, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 17)
        Me.Label5.TabIndex = 99
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(432, 288)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(256, 40)
        Me.Label6.TabIndex = 99
        '
        'CheckBoxMultiDown
        '
        Me.CheckBoxMultiDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxMultiDown.Location = New System.Drawing.Point(256, 336)
        Me.CheckBoxMultiDown.Name = "CheckBoxMultiDown"
        Me.CheckBoxMultiDown.Size = New System.Drawing.Size(112, 24)
        Me.CheckBoxMultiDown.TabIndex = 7
        Me.CheckBoxMultiDown.Text = "MultiDownload"
        '
        'Label7
        '
        Me.Label7.Enabled = False
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(368, 344)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 16)
        Me.Label7.TabIndex = 99
        Me.Label7.Visible = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Enabled = False
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(544, 336)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown1.TabIndex = 8
        Me.NumericUpDown1.Visible = False
        '
        'ComboBoxCodAlfanum
        '
        Me.ComboBoxCodAlfanum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCodAlfanum.Enabled = False
        Me.ComboBoxCodAlfanum.Location = New System.Drawing.Point(256, 272)
        Me.ComboBoxCodAlfanum.Name = "ComboBoxCodAlfanum"
        Me.ComboBoxCodAlfanum.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxCodAlfanum.TabIndex = 4
        Me.ComboBoxCodAlfanum.Visible = False
        '
        'ComboBoxSbImmotec
        '
        Me.ComboBoxSbImmotec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSbImmotec.Enabled = False
        Me.ComboBoxSbImmotec.Location = New System.Drawing.Point(256, 272)
        Me.ComboBoxSbImmotec.Name = "ComboBoxSbImmotec"
        Me.ComboBoxSbImmotec.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxSbImmotec.TabIndex = 3
        Me.ComboBoxSbImmotec.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 440)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(208, 56)
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'ComboBoxSbTop
        '
        Me.ComboBoxSbTop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSbTop.Enabled = False
        Me.ComboBoxSbTop.Location = New System.Drawing.Point(256, 272)
        Me.ComboBoxSbTop.Name = "ComboBoxSbTop"
        Me.ComboBoxSbTop.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxSbTop.TabIndex = 3
        Me.ComboBoxSbTop.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(88, 144)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.TabIndex = 100
        Me.PictureBox2.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(216, 64)
        Me.PictureBox4.TabIndex = 102
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(69, 240)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(103, 53)
        Me.PictureBox5.TabIndex = 103
        Me.PictureBox5.TabStop = False
        '
        'frmSet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(714, 552)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CheckBoxMultiDown)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CboBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GrpBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnAHEAD)
        Me.Controls.Add(Me.BtnQUIT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GrpBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ComboBoxSimple)
        Me.Controls.Add(Me.ComboBoxSbTop)
        Me.Controls.Add(Me.ComboBoxSbImmotec)
        Me.Controls.Add(Me.ComboBoxCodAlfanum)
        Me.Controls.Add(Me.ComboBoxComel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GrpBox1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GrpBox2.ResumeLayout(False)
        Me.GrpBox2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
