Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabConfig As System.Windows.Forms.TabControl
    Friend WithEvents TabCOMSel As System.Windows.Forms.TabPage
    Friend WithEvents TabModImp As System.Windows.Forms.TabPage
    Friend WithEvents GrpBoxCOM As System.Windows.Forms.GroupBox
    Friend WithEvents RadioBtnCOM1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnCOM2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioBtnSimpl As System.Windows.Forms.RadioButton
    Friend WithEvents BtnAnnulla As System.Windows.Forms.Button
    Friend WithEvents RadioBtnCOM4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnCOM3 As System.Windows.Forms.RadioButton
    Friend WithEvents TabUpl As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBoxCancNomi As System.Windows.Forms.CheckBox
    Friend WithEvents CommPort As _1249.Rs232 = New _1249.Rs232
    Friend WithEvents RadioBtnCOM5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnCOM6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnCOM7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnCOM8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnComelbus As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxMultiDown As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxSimple As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxComel As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCodAlfanum As System.Windows.Forms.ComboBox
    Friend WithEvents RdBtnSbCodIndAlfaNum As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbStandard As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbInd As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbIndNome As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbStandardBridetia As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbBridetiaInd As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtnSbCodIndAlfaNumNome As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxSbBridetia As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxArticolo As System.Windows.Forms.GroupBox
    Friend WithEvents RadioBtnSbTop As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxSbTop As System.Windows.Forms.ComboBox
    Friend WithEvents RBAutoFind3360 As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConfig))
        Me.TabConfig = New System.Windows.Forms.TabControl
        Me.TabCOMSel = New System.Windows.Forms.TabPage
        Me.GrpBoxCOM = New System.Windows.Forms.GroupBox
        Me.RBAutoFind3360 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM8 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM7 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM6 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM5 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM4 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM3 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM2 = New System.Windows.Forms.RadioButton
        Me.RadioBtnCOM1 = New System.Windows.Forms.RadioButton
        Me.TabModImp = New System.Windows.Forms.TabPage
        Me.GroupBoxArticolo = New System.Windows.Forms.GroupBox
        Me.ComboBoxSbBridetia = New System.Windows.Forms.ComboBox
        Me.ComboBoxCodAlfanum = New System.Windows.Forms.ComboBox
        Me.ComboBoxComel = New System.Windows.Forms.ComboBox
        Me.ComboBoxSimple = New System.Windows.Forms.ComboBox
        Me.ComboBoxSbTop = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioBtnSbTop = New System.Windows.Forms.RadioButton
        Me.RadioBtnComelbus = New System.Windows.Forms.RadioButton
        Me.RadioBtnSimpl = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RdBtnSbCodIndAlfaNum = New System.Windows.Forms.RadioButton
        Me.RdBtnSbStandard = New System.Windows.Forms.RadioButton
        Me.RdBtnSbInd = New System.Windows.Forms.RadioButton
        Me.RdBtnSbIndNome = New System.Windows.Forms.RadioButton
        Me.RdBtnSbStandardBridetia = New System.Windows.Forms.RadioButton
        Me.RdBtnSbBridetiaInd = New System.Windows.Forms.RadioButton
        Me.RdBtnSbCodIndAlfaNumNome = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.TabUpl = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.CheckBoxMultiDown = New System.Windows.Forms.CheckBox
        Me.ChkBoxCancNomi = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.BtnAnnulla = New System.Windows.Forms.Button
        Me.TabConfig.SuspendLayout()
        Me.TabCOMSel.SuspendLayout()
        Me.GrpBoxCOM.SuspendLayout()
        Me.TabModImp.SuspendLayout()
        Me.GroupBoxArticolo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabUpl.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabConfig
        '
        Me.TabConfig.Controls.Add(Me.TabCOMSel)
        Me.TabConfig.Controls.Add(Me.TabModImp)
        Me.TabConfig.Controls.Add(Me.TabUpl)
        Me.TabConfig.Location = New System.Drawing.Point(8, 7)
        Me.TabConfig.Name = "TabConfig"
        Me.TabConfig.SelectedIndex = 0
        Me.TabConfig.Size = New System.Drawing.Size(368, 369)
        Me.TabConfig.TabIndex = 0
        '
        'TabCOMSel
        '
        Me.TabCOMSel.Controls.Add(Me.GrpBoxCOM)
        Me.TabCOMSel.Location = New System.Drawing.Point(4, 22)
        Me.TabCOMSel.Name = "TabCOMSel"
        Me.TabCOMSel.Size = New System.Drawing.Size(360, 343)
        Me.TabCOMSel.TabIndex = 0
        '
        'GrpBoxCOM
        '
        Me.GrpBoxCOM.Controls.Add(Me.RBAutoFind3360)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM8)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM7)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM6)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM5)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM4)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM3)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM2)
        Me.GrpBoxCOM.Controls.Add(Me.RadioBtnCOM1)
        Me.GrpBoxCOM.Location = New System.Drawing.Point(8, 8)
        Me.GrpBoxCOM.Name = "GrpBoxCOM"
        Me.GrpBoxCOM.Size = New System.Drawing.Size(344, 328)
        Me.GrpBoxCOM.TabIndex = 0
        Me.GrpBoxCOM.TabStop = False
        '
        'RBAutoFind3360
        '
        Me.RBAutoFind3360.Enabled = False
        Me.RBAutoFind3360.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RBAutoFind3360.Location = New System.Drawing.Point(20, 294)
        Me.RBAutoFind3360.Name = "RBAutoFind3360"
        Me.RBAutoFind3360.Size = New System.Drawing.Size(307, 21)
        Me.RBAutoFind3360.TabIndex = 8
        Me.RBAutoFind3360.Text = "COM Digital Directory"
        Me.RBAutoFind3360.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM8
        '
        Me.RadioBtnCOM8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM8.Location = New System.Drawing.Point(20, 263)
        Me.RadioBtnCOM8.Name = "RadioBtnCOM8"
        Me.RadioBtnCOM8.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM8.TabIndex = 7
        Me.RadioBtnCOM8.Text = "COM8"
        Me.RadioBtnCOM8.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM7
        '
        Me.RadioBtnCOM7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM7.Location = New System.Drawing.Point(20, 229)
        Me.RadioBtnCOM7.Name = "RadioBtnCOM7"
        Me.RadioBtnCOM7.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM7.TabIndex = 6
        Me.RadioBtnCOM7.Text = "COM7"
        Me.RadioBtnCOM7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM6
        '
        Me.RadioBtnCOM6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM6.Location = New System.Drawing.Point(20, 194)
        Me.RadioBtnCOM6.Name = "RadioBtnCOM6"
        Me.RadioBtnCOM6.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM6.TabIndex = 5
        Me.RadioBtnCOM6.Text = "COM6"
        Me.RadioBtnCOM6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM5
        '
        Me.RadioBtnCOM5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM5.Location = New System.Drawing.Point(20, 159)
        Me.RadioBtnCOM5.Name = "RadioBtnCOM5"
        Me.RadioBtnCOM5.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM5.TabIndex = 4
        Me.RadioBtnCOM5.Text = "COM5"
        Me.RadioBtnCOM5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM4
        '
        Me.RadioBtnCOM4.Enabled = False
        Me.RadioBtnCOM4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM4.Location = New System.Drawing.Point(20, 125)
        Me.RadioBtnCOM4.Name = "RadioBtnCOM4"
        Me.RadioBtnCOM4.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM4.TabIndex = 3
        Me.RadioBtnCOM4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM3
        '
        Me.RadioBtnCOM3.Enabled = False
        Me.RadioBtnCOM3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM3.Location = New System.Drawing.Point(20, 90)
        Me.RadioBtnCOM3.Name = "RadioBtnCOM3"
        Me.RadioBtnCOM3.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM3.TabIndex = 2
        Me.RadioBtnCOM3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM2
        '
        Me.RadioBtnCOM2.Enabled = False
        Me.RadioBtnCOM2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM2.Location = New System.Drawing.Point(20, 55)
        Me.RadioBtnCOM2.Name = "RadioBtnCOM2"
        Me.RadioBtnCOM2.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM2.TabIndex = 1
        Me.RadioBtnCOM2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'RadioBtnCOM1
        '
        Me.RadioBtnCOM1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnCOM1.Location = New System.Drawing.Point(20, 21)
        Me.RadioBtnCOM1.Name = "RadioBtnCOM1"
        Me.RadioBtnCOM1.Size = New System.Drawing.Size(307, 21)
        Me.RadioBtnCOM1.TabIndex = 0
        Me.RadioBtnCOM1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TabModImp
        '
        Me.TabModImp.Controls.Add(Me.GroupBoxArticolo)
        Me.TabModImp.Controls.Add(Me.GroupBox1)
        Me.TabModImp.Controls.Add(Me.GroupBox2)
        Me.TabModImp.Controls.Add(Me.GroupBox4)
        Me.TabModImp.Location = New System.Drawing.Point(4, 22)
        Me.TabModImp.Name = "TabModImp"
        Me.TabModImp.Size = New System.Drawing.Size(360, 335)
        Me.TabModImp.TabIndex = 1
        '
        'GroupBoxArticolo
        '
        Me.GroupBoxArticolo.Controls.Add(Me.ComboBoxSbBridetia)
        Me.GroupBoxArticolo.Controls.Add(Me.ComboBoxCodAlfanum)
        Me.GroupBoxArticolo.Controls.Add(Me.ComboBoxComel)
        Me.GroupBoxArticolo.Controls.Add(Me.ComboBoxSimple)
        Me.GroupBoxArticolo.Controls.Add(Me.ComboBoxSbTop)
        Me.GroupBoxArticolo.Location = New System.Drawing.Point(8, 248)
        Me.GroupBoxArticolo.Name = "GroupBoxArticolo"
        Me.GroupBoxArticolo.Size = New System.Drawing.Size(344, 64)
        Me.GroupBoxArticolo.TabIndex = 3
        Me.GroupBoxArticolo.TabStop = False
        '
        'ComboBoxSbBridetia
        '
        Me.ComboBoxSbBridetia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSbBridetia.Enabled = False
        Me.ComboBoxSbBridetia.Location = New System.Drawing.Point(16, 24)
        Me.ComboBoxSbBridetia.Name = "ComboBoxSbBridetia"
        Me.ComboBoxSbBridetia.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxSbBridetia.TabIndex = 1
        Me.ComboBoxSbBridetia.Visible = False
        '
        'ComboBoxCodAlfanum
        '
        Me.ComboBoxCodAlfanum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCodAlfanum.Enabled = False
        Me.ComboBoxCodAlfanum.Location = New System.Drawing.Point(16, 24)
        Me.ComboBoxCodAlfanum.Name = "ComboBoxCodAlfanum"
        Me.ComboBoxCodAlfanum.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxCodAlfanum.TabIndex = 1
        Me.ComboBoxCodAlfanum.Visible = False
        '
        'ComboBoxComel
        '
        Me.ComboBoxComel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxComel.Enabled = False
        Me.ComboBoxComel.Location = New System.Drawing.Point(16, 24)
        Me.ComboBoxComel.Name = "ComboBoxComel"
        Me.ComboBoxComel.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxComel.TabIndex = 1
        Me.ComboBoxComel.Visible = False
        '
        'ComboBoxSimple
        '
        Me.ComboBoxSimple.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSimple.Location = New System.Drawing.Point(16, 24)
        Me.ComboBoxSimple.Name = "ComboBoxSimple"
        Me.ComboBoxSimple.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxSimple.TabIndex = 1
        '
        'ComboBoxSbTop
        '
        Me.ComboBoxSbTop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSbTop.Enabled = False
        Me.ComboBoxSbTop.Location = New System.Drawing.Point(16, 24)
        Me.ComboBoxSbTop.Name = "ComboBoxSbTop"
        Me.ComboBoxSbTop.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxSbTop.TabIndex = 1
        Me.ComboBoxSbTop.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioBtnSbTop)
        Me.GroupBox1.Controls.Add(Me.RadioBtnComelbus)
        Me.GroupBox1.Controls.Add(Me.RadioBtnSimpl)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(344, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RadioBtnSbTop
        '
        Me.RadioBtnSbTop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnSbTop.Location = New System.Drawing.Point(8, 40)
        Me.RadioBtnSbTop.Name = "RadioBtnSbTop"
        Me.RadioBtnSbTop.Size = New System.Drawing.Size(312, 16)
        Me.RadioBtnSbTop.TabIndex = 1
        Me.RadioBtnSbTop.Text = "Simplebus TOP"
        '
        'RadioBtnComelbus
        '
        Me.RadioBtnComelbus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnComelbus.Location = New System.Drawing.Point(8, 56)
        Me.RadioBtnComelbus.Name = "RadioBtnComelbus"
        Me.RadioBtnComelbus.Size = New System.Drawing.Size(312, 16)
        Me.RadioBtnComelbus.TabIndex = 2
        '
        'RadioBtnSimpl
        '
        Me.RadioBtnSimpl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioBtnSimpl.Location = New System.Drawing.Point(8, 24)
        Me.RadioBtnSimpl.Name = "RadioBtnSimpl"
        Me.RadioBtnSimpl.Size = New System.Drawing.Size(312, 16)
        Me.RadioBtnSimpl.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RdBtnSbCodIndAlfaNum)
        Me.GroupBox2.Controls.Add(Me.RdBtnSbStandard)
        Me.GroupBox2.Controls.Add(Me.RdBtnSbInd)
        Me.GroupBox2.Controls.Add(Me.RdBtnSbIndNome)
        Me.GroupBox2.Controls.Add(Me.RdBtnSbStandardBridetia)
        Me.GroupBox2.Controls.Add(Me.RdBtnSbBridetiaInd)
        Me.GroupBox2.Controls.Add(Me.RdBtnSbCodIndAlfaNumNome)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 144)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'RdBtnSbCodIndAlfaNum
        '
        Me.RdBtnSbCodIndAlfaNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtnSbCodIndAlfaNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbCodIndAlfaNum.Location = New System.Drawing.Point(8, 72)
        Me.RdBtnSbCodIndAlfaNum.Name = "RdBtnSbCodIndAlfaNum"
        Me.RdBtnSbCodIndAlfaNum.Size = New System.Drawing.Size(320, 16)
        Me.RdBtnSbCodIndAlfaNum.TabIndex = 3
        '
        'RdBtnSbStandard
        '
        Me.RdBtnSbStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtnSbStandard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbStandard.Location = New System.Drawing.Point(8, 24)
        Me.RdBtnSbStandard.Name = "RdBtnSbStandard"
        Me.RdBtnSbStandard.Size = New System.Drawing.Size(320, 16)
        Me.RdBtnSbStandard.TabIndex = 0
        '
        'RdBtnSbInd
        '
        Me.RdBtnSbInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtnSbInd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbInd.Location = New System.Drawing.Point(8, 40)
        Me.RdBtnSbInd.Name = "RdBtnSbInd"
        Me.RdBtnSbInd.Size = New System.Drawing.Size(320, 16)
        Me.RdBtnSbInd.TabIndex = 1
        '
        'RdBtnSbIndNome
        '
        Me.RdBtnSbIndNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtnSbIndNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbIndNome.Location = New System.Drawing.Point(8, 56)
        Me.RdBtnSbIndNome.Name = "RdBtnSbIndNome"
        Me.RdBtnSbIndNome.Size = New System.Drawing.Size(320, 16)
        Me.RdBtnSbIndNome.TabIndex = 2
        '
        'RdBtnSbStandardBridetia
        '
        Me.RdBtnSbStandardBridetia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtnSbStandardBridetia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbStandardBridetia.Location = New System.Drawing.Point(8, 104)
        Me.RdBtnSbStandardBridetia.Name = "RdBtnSbStandardBridetia"
        Me.RdBtnSbStandardBridetia.Size = New System.Drawing.Size(320, 16)
        Me.RdBtnSbStandardBridetia.TabIndex = 5
        '
        'RdBtnSbBridetiaInd
        '
        Me.RdBtnSbBridetiaInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtnSbBridetiaInd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbBridetiaInd.Location = New System.Drawing.Point(8, 120)
        Me.RdBtnSbBridetiaInd.Name = "RdBtnSbBridetiaInd"
        Me.RdBtnSbBridetiaInd.Size = New System.Drawing.Size(320, 16)
        Me.RdBtnSbBridetiaInd.TabIndex = 6
        '
        'RdBtnSbCodIndAlfaNumNome
        '
        Me.RdBtnSbCodIndAlfaNumNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtnSbCodIndAlfaNumNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RdBtnSbCodIndAlfaNumNome.Location = New System.Drawing.Point(8, 88)
        Me.RdBtnSbCodIndAlfaNumNome.Name = "RdBtnSbCodIndAlfaNumNome"
        Me.RdBtnSbCodIndAlfaNumNome.Size = New System.Drawing.Size(320, 16)
        Me.RdBtnSbCodIndAlfaNumNome.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(8, 96)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(184, 72)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(8, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(160, 24)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "4 Digit"
        '
        'RadioButton2
        '
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioButton2.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(160, 24)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "6 Digit"
        '
        'TabUpl
        '
        Me.TabUpl.Controls.Add(Me.GroupBox3)
        Me.TabUpl.Location = New System.Drawing.Point(4, 22)
        Me.TabUpl.Name = "TabUpl"
        Me.TabUpl.Size = New System.Drawing.Size(360, 335)
        Me.TabUpl.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox3.Controls.Add(Me.CheckBoxMultiDown)
        Me.GroupBox3.Controls.Add(Me.ChkBoxCancNomi)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(344, 128)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ID MultiDownload:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(184, 90)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(64, 20)
        Me.NumericUpDown1.TabIndex = 4
        '
        'CheckBoxMultiDown
        '
        Me.CheckBoxMultiDown.Location = New System.Drawing.Point(16, 56)
        Me.CheckBoxMultiDown.Name = "CheckBoxMultiDown"
        Me.CheckBoxMultiDown.Size = New System.Drawing.Size(104, 16)
        Me.CheckBoxMultiDown.TabIndex = 2
        Me.CheckBoxMultiDown.Text = "MultiDownload"
        '
        'ChkBoxCancNomi
        '
        Me.ChkBoxCancNomi.Location = New System.Drawing.Point(16, 16)
        Me.ChkBoxCancNomi.Name = "ChkBoxCancNomi"
        Me.ChkBoxCancNomi.Size = New System.Drawing.Size(320, 32)
        Me.ChkBoxCancNomi.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(213, 384)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 1
        '
        'BtnAnnulla
        '
        Me.BtnAnnulla.Location = New System.Drawing.Point(300, 384)
        Me.BtnAnnulla.Name = "BtnAnnulla"
        Me.BtnAnnulla.Size = New System.Drawing.Size(75, 24)
        Me.BtnAnnulla.TabIndex = 2
        '
        'frmConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(387, 416)
        Me.Controls.Add(Me.BtnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabConfig)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabConfig.ResumeLayout(False)
        Me.TabCOMSel.ResumeLayout(False)
        Me.GrpBoxCOM.ResumeLayout(False)
        Me.TabModImp.ResumeLayout(False)
        Me.GroupBoxArticolo.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.TabUpl.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
