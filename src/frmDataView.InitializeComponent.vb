Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form

#Region "  WINDOW FORM DESIGNER GENERATED CODE "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataView))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.DataGridTextBoxClmnName1 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxClmnCodice1 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxClmnCodiceIndir1 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxClmnId2 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTableStyleNormal = New System.Windows.Forms.DataGridTableStyle()
        Me.DataGridTextBoxClmnName = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxClmnCodice = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxClmnid = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.MainMnu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MnuFile = New System.Windows.Forms.MenuItem()
        Me.MnuApri = New System.Windows.Forms.MenuItem()
        Me.MnuSalva = New System.Windows.Forms.MenuItem()
        Me.MnuSaveAs = New System.Windows.Forms.MenuItem()
        Me.MnuStampa = New System.Windows.Forms.MenuItem()
        Me.MnuEsci = New System.Windows.Forms.MenuItem()
        Me.mnuConnessione = New System.Windows.Forms.MenuItem()
        Me.mnuDownload = New System.Windows.Forms.MenuItem()
        Me.mnuUpload = New System.Windows.Forms.MenuItem()
        Me.MnuConfigurazione = New System.Windows.Forms.MenuItem()
        Me.MnuGenerale = New System.Windows.Forms.MenuItem()
        Me.MnuInfo = New System.Windows.Forms.MenuItem()
        Me.MnuGuida = New System.Windows.Forms.MenuItem()
        Me.MnuInformazioni = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarBtnApri = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnSalva = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnCerca = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnCancella = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnClr = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnConfig = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnStampa = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnDwnld = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnUpl = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnSortASC = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnSomma = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnHelp = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarBtnEsci = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDlg1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDlg2 = New System.Windows.Forms.OpenFileDialog()
        Me.TreeView = New System.Windows.Forms.TreeView()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StsBarFileName = New System.Windows.Forms.StatusBarPanel()
        Me.StsBarNamesInserted = New System.Windows.Forms.StatusBarPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabRubrica = New System.Windows.Forms.TabPage()
        Me.BtnDownload = New System.Windows.Forms.Button()
        Me.BtnUpload = New System.Windows.Forms.Button()
        Me.GBOrdRecRubr = New System.Windows.Forms.GroupBox()
        Me.RBOrdCodSB = New System.Windows.Forms.RadioButton()
        Me.RBOrdCodInd = New System.Windows.Forms.RadioButton()
        Me.RBOrdCampoNome = New System.Windows.Forms.RadioButton()
        Me.BtnImportExcel = New System.Windows.Forms.Button()
        Me.BtnVerifica = New System.Windows.Forms.Button()
        Me.TabPassword = New System.Windows.Forms.TabPage()
        Me.BtnDownloadPwd = New System.Windows.Forms.Button()
        Me.BtnUploadPwd = New System.Windows.Forms.Button()
        Me.BtnImportExcelPwd = New System.Windows.Forms.Button()
        Me.BtnVerificaPwd = New System.Windows.Forms.Button()
        Me.DataGridPwd = New System.Windows.Forms.DataGrid()
        Me.TabAvanzate = New System.Windows.Forms.TabPage()
        Me.PanelFindNamesMsg = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RbCh14FindNamesMess = New System.Windows.Forms.RadioButton()
        Me.RbCh8FindNamesMess = New System.Windows.Forms.RadioButton()
        Me.LblFindNamesMess = New System.Windows.Forms.Label()
        Me.TbFindNamesMsg = New System.Windows.Forms.TextBox()
        Me.CBEnFindNamesMess = New System.Windows.Forms.CheckBox()
        Me.PanelScrollNamesMsg = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbCh14ScrollNamesMess = New System.Windows.Forms.RadioButton()
        Me.RbCh8ScrollNamesMess = New System.Windows.Forms.RadioButton()
        Me.LblScrollNamesMess = New System.Windows.Forms.Label()
        Me.TbScrollNamesMsg = New System.Windows.Forms.TextBox()
        Me.CBEnScrollNamesMess = New System.Windows.Forms.CheckBox()
        Me.PanelInsertCodeMsg = New System.Windows.Forms.Panel()
        Me.GbChTypeInsertCodeMsg = New System.Windows.Forms.GroupBox()
        Me.RbCh14InsCodeMess = New System.Windows.Forms.RadioButton()
        Me.RbCh8InsCodeMess = New System.Windows.Forms.RadioButton()
        Me.LblInsertCodeMess = New System.Windows.Forms.Label()
        Me.TbInsCodeMsg = New System.Windows.Forms.TextBox()
        Me.CBEnInsertCodeMess = New System.Windows.Forms.CheckBox()
        Me.BtnDownloadAdv = New System.Windows.Forms.Button()
        Me.BtnUploadAdv = New System.Windows.Forms.Button()
        Me.BtnImportExcelAdv = New System.Windows.Forms.Button()
        Me.BtnVerificaAdv = New System.Windows.Forms.Button()
        Me.PanelWelcomeMess = New System.Windows.Forms.Panel()
        Me.TbWelcMsg = New System.Windows.Forms.TextBox()
        Me.LblMessBenv = New System.Windows.Forms.Label()
        Me.CBEnWelcomeMess = New System.Windows.Forms.CheckBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StsBarFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StsBarNamesInserted, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabRubrica.SuspendLayout()
        Me.GBOrdRecRubr.SuspendLayout()
        Me.TabPassword.SuspendLayout()
        CType(Me.DataGridPwd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAvanzate.SuspendLayout()
        Me.PanelFindNamesMsg.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelScrollNamesMsg.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelInsertCodeMsg.SuspendLayout()
        Me.GbChTypeInsertCodeMsg.SuspendLayout()
        Me.PanelWelcomeMess.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        resources.ApplyResources(Me.DataGrid1, "DataGrid1")
        Me.DataGrid1.CaptionBackColor = System.Drawing.SystemColors.Control
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Name = "DataGrid1"
        '
        'DataGridTextBoxClmnName1
        '
        Me.DataGridTextBoxClmnName1.Format = ""
        Me.DataGridTextBoxClmnName1.FormatInfo = Nothing
        resources.ApplyResources(Me.DataGridTextBoxClmnName1, "DataGridTextBoxClmnName1")
        '
        'DataGridTextBoxClmnCodice1
        '
        resources.ApplyResources(Me.DataGridTextBoxClmnCodice1, "DataGridTextBoxClmnCodice1")
        Me.DataGridTextBoxClmnCodice1.Format = ""
        Me.DataGridTextBoxClmnCodice1.FormatInfo = Nothing
        '
        'DataGridTextBoxClmnCodiceIndir1
        '
        resources.ApplyResources(Me.DataGridTextBoxClmnCodiceIndir1, "DataGridTextBoxClmnCodiceIndir1")
        Me.DataGridTextBoxClmnCodiceIndir1.Format = ""
        Me.DataGridTextBoxClmnCodiceIndir1.FormatInfo = Nothing
        '
        'DataGridTextBoxClmnId2
        '
        resources.ApplyResources(Me.DataGridTextBoxClmnId2, "DataGridTextBoxClmnId2")
        Me.DataGridTextBoxClmnId2.Format = ""
        Me.DataGridTextBoxClmnId2.FormatInfo = Nothing
        '
        'DataGridTableStyleNormal
        '
        Me.DataGridTableStyleNormal.DataGrid = Me.DataGrid1
        Me.DataGridTableStyleNormal.ForeColor = System.Drawing.SystemColors.Control
        Me.DataGridTableStyleNormal.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxClmnName, Me.DataGridTextBoxClmnCodice, Me.DataGridTextBoxClmnid})
        Me.DataGridTableStyleNormal.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'DataGridTextBoxClmnName
        '
        Me.DataGridTextBoxClmnName.Format = ""
        Me.DataGridTextBoxClmnName.FormatInfo = Nothing
        resources.ApplyResources(Me.DataGridTextBoxClmnName, "DataGridTextBoxClmnName")
        '
        'DataGridTextBoxClmnCodice
        '
        resources.ApplyResources(Me.DataGridTextBoxClmnCodice, "DataGridTextBoxClmnCodice")
        Me.DataGridTextBoxClmnCodice.Format = ""
        Me.DataGridTextBoxClmnCodice.FormatInfo = Nothing
        '
        'DataGridTextBoxClmnid
        '
        resources.ApplyResources(Me.DataGridTextBoxClmnid, "DataGridTextBoxClmnid")
        Me.DataGridTextBoxClmnid.Format = ""
        Me.DataGridTextBoxClmnid.FormatInfo = Nothing
        '
        'MainMnu
        '
        Me.MainMnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuFile, Me.mnuConnessione, Me.MnuConfigurazione, Me.MnuInfo, Me.MenuItem1})
        '
        'MnuFile
        '
        Me.MnuFile.Index = 0
        Me.MnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuApri, Me.MnuSalva, Me.MnuSaveAs, Me.MnuStampa, Me.MnuEsci})
        resources.ApplyResources(Me.MnuFile, "MnuFile")
        '
        'MnuApri
        '
        Me.MnuApri.Index = 0
        resources.ApplyResources(Me.MnuApri, "MnuApri")
        '
        'MnuSalva
        '
        Me.MnuSalva.Index = 1
        resources.ApplyResources(Me.MnuSalva, "MnuSalva")
        '
        'MnuSaveAs
        '
        Me.MnuSaveAs.Index = 2
        resources.ApplyResources(Me.MnuSaveAs, "MnuSaveAs")
        '
        'MnuStampa
        '
        Me.MnuStampa.Index = 3
        resources.ApplyResources(Me.MnuStampa, "MnuStampa")
        '
        'MnuEsci
        '
        Me.MnuEsci.Index = 4
        resources.ApplyResources(Me.MnuEsci, "MnuEsci")
        '
        'mnuConnessione
        '
        Me.mnuConnessione.Index = 1
        Me.mnuConnessione.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDownload, Me.mnuUpload})
        resources.ApplyResources(Me.mnuConnessione, "mnuConnessione")
        '
        'mnuDownload
        '
        Me.mnuDownload.Index = 0
        resources.ApplyResources(Me.mnuDownload, "mnuDownload")
        '
        'mnuUpload
        '
        Me.mnuUpload.Index = 1
        resources.ApplyResources(Me.mnuUpload, "mnuUpload")
        '
        'MnuConfigurazione
        '
        Me.MnuConfigurazione.Index = 2
        Me.MnuConfigurazione.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuGenerale})
        resources.ApplyResources(Me.MnuConfigurazione, "MnuConfigurazione")
        '
        'MnuGenerale
        '
        Me.MnuGenerale.Index = 0
        resources.ApplyResources(Me.MnuGenerale, "MnuGenerale")
        '
        'MnuInfo
        '
        Me.MnuInfo.Index = 3
        Me.MnuInfo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuGuida, Me.MnuInformazioni})
        resources.ApplyResources(Me.MnuInfo, "MnuInfo")
        '
        'MnuGuida
        '
        Me.MnuGuida.Index = 0
        resources.ApplyResources(Me.MnuGuida, "MnuGuida")
        '
        'MnuInformazioni
        '
        Me.MnuInformazioni.Index = 1
        resources.ApplyResources(Me.MnuInformazioni, "MnuInformazioni")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarBtnApri, Me.ToolBarBtnSalva, Me.ToolBarBtnCerca, Me.ToolBarBtnCancella, Me.ToolBarBtnClr, Me.ToolBarBtnConfig, Me.ToolBarBtnStampa, Me.ToolBarBtnDwnld, Me.ToolBarBtnUpl, Me.ToolBarBtnSortASC, Me.ToolBarBtnSomma, Me.ToolBarBtnHelp, Me.ToolBarBtnEsci})
        resources.ApplyResources(Me.ToolBar1, "ToolBar1")
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Name = "ToolBar1"
        '
        'ToolBarBtnApri
        '
        resources.ApplyResources(Me.ToolBarBtnApri, "ToolBarBtnApri")
        Me.ToolBarBtnApri.Name = "ToolBarBtnApri"
        '
        'ToolBarBtnSalva
        '
        resources.ApplyResources(Me.ToolBarBtnSalva, "ToolBarBtnSalva")
        Me.ToolBarBtnSalva.Name = "ToolBarBtnSalva"
        '
        'ToolBarBtnCerca
        '
        resources.ApplyResources(Me.ToolBarBtnCerca, "ToolBarBtnCerca")
        Me.ToolBarBtnCerca.Name = "ToolBarBtnCerca"
        '
        'ToolBarBtnCancella
        '
        resources.ApplyResources(Me.ToolBarBtnCancella, "ToolBarBtnCancella")
        Me.ToolBarBtnCancella.Name = "ToolBarBtnCancella"
        '
        'ToolBarBtnClr
        '
        resources.ApplyResources(Me.ToolBarBtnClr, "ToolBarBtnClr")
        Me.ToolBarBtnClr.Name = "ToolBarBtnClr"
        '
        'ToolBarBtnConfig
        '
        resources.ApplyResources(Me.ToolBarBtnConfig, "ToolBarBtnConfig")
        Me.ToolBarBtnConfig.Name = "ToolBarBtnConfig"
        '
        'ToolBarBtnStampa
        '
        resources.ApplyResources(Me.ToolBarBtnStampa, "ToolBarBtnStampa")
        Me.ToolBarBtnStampa.Name = "ToolBarBtnStampa"
        '
        'ToolBarBtnDwnld
        '
        resources.ApplyResources(Me.ToolBarBtnDwnld, "ToolBarBtnDwnld")
        Me.ToolBarBtnDwnld.Name = "ToolBarBtnDwnld"
        '
        'ToolBarBtnUpl
        '
        resources.ApplyResources(Me.ToolBarBtnUpl, "ToolBarBtnUpl")
        Me.ToolBarBtnUpl.Name = "ToolBarBtnUpl"
        '
        'ToolBarBtnSortASC
        '
        resources.ApplyResources(Me.ToolBarBtnSortASC, "ToolBarBtnSortASC")
        Me.ToolBarBtnSortASC.Name = "ToolBarBtnSortASC"
        '
        'ToolBarBtnSomma
        '
        resources.ApplyResources(Me.ToolBarBtnSomma, "ToolBarBtnSomma")
        Me.ToolBarBtnSomma.Name = "ToolBarBtnSomma"
        Me.ToolBarBtnSomma.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'ToolBarBtnHelp
        '
        resources.ApplyResources(Me.ToolBarBtnHelp, "ToolBarBtnHelp")
        Me.ToolBarBtnHelp.Name = "ToolBarBtnHelp"
        '
        'ToolBarBtnEsci
        '
        resources.ApplyResources(Me.ToolBarBtnEsci, "ToolBarBtnEsci")
        Me.ToolBarBtnEsci.Name = "ToolBarBtnEsci"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        '
        'TreeView
        '
        resources.ApplyResources(Me.TreeView, "TreeView")
        Me.TreeView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TreeView.HideSelection = False
        Me.TreeView.HotTracking = True
        Me.TreeView.ImageList = Me.ImageList2
        Me.TreeView.ItemHeight = 20
        Me.TreeView.Name = "TreeView"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.AppWorkspace
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Bisque
        Me.Label1.Name = "Label1"
        '
        'NumericUpDown1
        '
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'StatusBar1
        '
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StsBarFileName, Me.StsBarNamesInserted})
        Me.StatusBar1.ShowPanels = True
        '
        'StsBarFileName
        '
        resources.ApplyResources(Me.StsBarFileName, "StsBarFileName")
        '
        'StsBarNamesInserted
        '
        resources.ApplyResources(Me.StsBarNamesInserted, "StsBarNamesInserted")
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabRubrica)
        Me.TabControl1.Controls.Add(Me.TabPassword)
        Me.TabControl1.Controls.Add(Me.TabAvanzate)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabRubrica
        '
        Me.TabRubrica.Controls.Add(Me.BtnDownload)
        Me.TabRubrica.Controls.Add(Me.BtnUpload)
        Me.TabRubrica.Controls.Add(Me.GBOrdRecRubr)
        Me.TabRubrica.Controls.Add(Me.BtnImportExcel)
        Me.TabRubrica.Controls.Add(Me.BtnVerifica)
        Me.TabRubrica.Controls.Add(Me.DataGrid1)
        resources.ApplyResources(Me.TabRubrica, "TabRubrica")
        Me.TabRubrica.Name = "TabRubrica"
        '
        'BtnDownload
        '
        resources.ApplyResources(Me.BtnDownload, "BtnDownload")
        Me.BtnDownload.Name = "BtnDownload"
        '
        'BtnUpload
        '
        resources.ApplyResources(Me.BtnUpload, "BtnUpload")
        Me.BtnUpload.Name = "BtnUpload"
        '
        'GBOrdRecRubr
        '
        resources.ApplyResources(Me.GBOrdRecRubr, "GBOrdRecRubr")
        Me.GBOrdRecRubr.Controls.Add(Me.RBOrdCodSB)
        Me.GBOrdRecRubr.Controls.Add(Me.RBOrdCodInd)
        Me.GBOrdRecRubr.Controls.Add(Me.RBOrdCampoNome)
        Me.GBOrdRecRubr.Name = "GBOrdRecRubr"
        Me.GBOrdRecRubr.TabStop = False
        '
        'RBOrdCodSB
        '
        resources.ApplyResources(Me.RBOrdCodSB, "RBOrdCodSB")
        Me.RBOrdCodSB.Name = "RBOrdCodSB"
        '
        'RBOrdCodInd
        '
        resources.ApplyResources(Me.RBOrdCodInd, "RBOrdCodInd")
        Me.RBOrdCodInd.Name = "RBOrdCodInd"
        '
        'RBOrdCampoNome
        '
        resources.ApplyResources(Me.RBOrdCampoNome, "RBOrdCampoNome")
        Me.RBOrdCampoNome.Name = "RBOrdCampoNome"
        '
        'BtnImportExcel
        '
        resources.ApplyResources(Me.BtnImportExcel, "BtnImportExcel")
        Me.BtnImportExcel.Name = "BtnImportExcel"
        Me.ToolTip.SetToolTip(Me.BtnImportExcel, resources.GetString("BtnImportExcel.ToolTip"))
        '
        'BtnVerifica
        '
        resources.ApplyResources(Me.BtnVerifica, "BtnVerifica")
        Me.BtnVerifica.Name = "BtnVerifica"
        '
        'TabPassword
        '
        Me.TabPassword.Controls.Add(Me.BtnDownloadPwd)
        Me.TabPassword.Controls.Add(Me.BtnUploadPwd)
        Me.TabPassword.Controls.Add(Me.BtnImportExcelPwd)
        Me.TabPassword.Controls.Add(Me.BtnVerificaPwd)
        Me.TabPassword.Controls.Add(Me.DataGridPwd)
        resources.ApplyResources(Me.TabPassword, "TabPassword")
        Me.TabPassword.Name = "TabPassword"
        '
        'BtnDownloadPwd
        '
        resources.ApplyResources(Me.BtnDownloadPwd, "BtnDownloadPwd")
        Me.BtnDownloadPwd.Name = "BtnDownloadPwd"
        '
        'BtnUploadPwd
        '
        resources.ApplyResources(Me.BtnUploadPwd, "BtnUploadPwd")
        Me.BtnUploadPwd.Name = "BtnUploadPwd"
        '
        'BtnImportExcelPwd
        '
        resources.ApplyResources(Me.BtnImportExcelPwd, "BtnImportExcelPwd")
        Me.BtnImportExcelPwd.Name = "BtnImportExcelPwd"
        Me.ToolTip.SetToolTip(Me.BtnImportExcelPwd, resources.GetString("BtnImportExcelPwd.ToolTip"))
        '
        'BtnVerificaPwd
        '
        resources.ApplyResources(Me.BtnVerificaPwd, "BtnVerificaPwd")
        Me.BtnVerificaPwd.Name = "BtnVerificaPwd"
        '
        'DataGridPwd
        '
        Me.DataGridPwd.AllowSorting = False
        resources.ApplyResources(Me.DataGridPwd, "DataGridPwd")
        Me.DataGridPwd.CaptionBackColor = System.Drawing.SystemColors.Control
        Me.DataGridPwd.DataMember = ""
        Me.DataGridPwd.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPwd.Name = "DataGridPwd"
        '
        'TabAvanzate
        '
        Me.TabAvanzate.Controls.Add(Me.PanelFindNamesMsg)
        Me.TabAvanzate.Controls.Add(Me.CBEnFindNamesMess)
        Me.TabAvanzate.Controls.Add(Me.PanelScrollNamesMsg)
        Me.TabAvanzate.Controls.Add(Me.CBEnScrollNamesMess)
        Me.TabAvanzate.Controls.Add(Me.PanelInsertCodeMsg)
        Me.TabAvanzate.Controls.Add(Me.CBEnInsertCodeMess)
        Me.TabAvanzate.Controls.Add(Me.BtnDownloadAdv)
        Me.TabAvanzate.Controls.Add(Me.BtnUploadAdv)
        Me.TabAvanzate.Controls.Add(Me.BtnImportExcelAdv)
        Me.TabAvanzate.Controls.Add(Me.BtnVerificaAdv)
        Me.TabAvanzate.Controls.Add(Me.PanelWelcomeMess)
        Me.TabAvanzate.Controls.Add(Me.CBEnWelcomeMess)
        resources.ApplyResources(Me.TabAvanzate, "TabAvanzate")
        Me.TabAvanzate.Name = "TabAvanzate"
        '
        'PanelFindNamesMsg
        '
        Me.PanelFindNamesMsg.Controls.Add(Me.GroupBox2)
        Me.PanelFindNamesMsg.Controls.Add(Me.LblFindNamesMess)
        Me.PanelFindNamesMsg.Controls.Add(Me.TbFindNamesMsg)
        resources.ApplyResources(Me.PanelFindNamesMsg, "PanelFindNamesMsg")
        Me.PanelFindNamesMsg.Name = "PanelFindNamesMsg"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbCh14FindNamesMess)
        Me.GroupBox2.Controls.Add(Me.RbCh8FindNamesMess)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RbCh14FindNamesMess
        '
        resources.ApplyResources(Me.RbCh14FindNamesMess, "RbCh14FindNamesMess")
        Me.RbCh14FindNamesMess.Name = "RbCh14FindNamesMess"
        '
        'RbCh8FindNamesMess
        '
        resources.ApplyResources(Me.RbCh8FindNamesMess, "RbCh8FindNamesMess")
        Me.RbCh8FindNamesMess.Name = "RbCh8FindNamesMess"
        '
        'LblFindNamesMess
        '
        resources.ApplyResources(Me.LblFindNamesMess, "LblFindNamesMess")
        Me.LblFindNamesMess.Name = "LblFindNamesMess"
        '
        'TbFindNamesMsg
        '
        Me.TbFindNamesMsg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.TbFindNamesMsg, "TbFindNamesMsg")
        Me.TbFindNamesMsg.Name = "TbFindNamesMsg"
        '
        'CBEnFindNamesMess
        '
        resources.ApplyResources(Me.CBEnFindNamesMess, "CBEnFindNamesMess")
        Me.CBEnFindNamesMess.Name = "CBEnFindNamesMess"
        '
        'PanelScrollNamesMsg
        '
        Me.PanelScrollNamesMsg.Controls.Add(Me.GroupBox1)
        Me.PanelScrollNamesMsg.Controls.Add(Me.LblScrollNamesMess)
        Me.PanelScrollNamesMsg.Controls.Add(Me.TbScrollNamesMsg)
        resources.ApplyResources(Me.PanelScrollNamesMsg, "PanelScrollNamesMsg")
        Me.PanelScrollNamesMsg.Name = "PanelScrollNamesMsg"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbCh14ScrollNamesMess)
        Me.GroupBox1.Controls.Add(Me.RbCh8ScrollNamesMess)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RbCh14ScrollNamesMess
        '
        resources.ApplyResources(Me.RbCh14ScrollNamesMess, "RbCh14ScrollNamesMess")
        Me.RbCh14ScrollNamesMess.Name = "RbCh14ScrollNamesMess"
        '
        'RbCh8ScrollNamesMess
        '
        resources.ApplyResources(Me.RbCh8ScrollNamesMess, "RbCh8ScrollNamesMess")
        Me.RbCh8ScrollNamesMess.Name = "RbCh8ScrollNamesMess"
        '
        'LblScrollNamesMess
        '
        resources.ApplyResources(Me.LblScrollNamesMess, "LblScrollNamesMess")
        Me.LblScrollNamesMess.Name = "LblScrollNamesMess"
        '
        'TbScrollNamesMsg
        '
        Me.TbScrollNamesMsg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.TbScrollNamesMsg, "TbScrollNamesMsg")
        Me.TbScrollNamesMsg.Name = "TbScrollNamesMsg"
        '
        'CBEnScrollNamesMess
        '
        resources.ApplyResources(Me.CBEnScrollNamesMess, "CBEnScrollNamesMess")
        Me.CBEnScrollNamesMess.Name = "CBEnScrollNamesMess"
        '
        'PanelInsertCodeMsg
        '
        Me.PanelInsertCodeMsg.Controls.Add(Me.GbChTypeInsertCodeMsg)
        Me.PanelInsertCodeMsg.Controls.Add(Me.LblInsertCodeMess)
        Me.PanelInsertCodeMsg.Controls.Add(Me.TbInsCodeMsg)
        resources.ApplyResources(Me.PanelInsertCodeMsg, "PanelInsertCodeMsg")
        Me.PanelInsertCodeMsg.Name = "PanelInsertCodeMsg"
        '
        'GbChTypeInsertCodeMsg
        '
        Me.GbChTypeInsertCodeMsg.Controls.Add(Me.RbCh14InsCodeMess)
        Me.GbChTypeInsertCodeMsg.Controls.Add(Me.RbCh8InsCodeMess)
        resources.ApplyResources(Me.GbChTypeInsertCodeMsg, "GbChTypeInsertCodeMsg")
        Me.GbChTypeInsertCodeMsg.Name = "GbChTypeInsertCodeMsg"
        Me.GbChTypeInsertCodeMsg.TabStop = False
        '
        'RbCh14InsCodeMess
        '
        resources.ApplyResources(Me.RbCh14InsCodeMess, "RbCh14InsCodeMess")
        Me.RbCh14InsCodeMess.Name = "RbCh14InsCodeMess"
        '
        'RbCh8InsCodeMess
        '
        resources.ApplyResources(Me.RbCh8InsCodeMess, "RbCh8InsCodeMess")
        Me.RbCh8InsCodeMess.Name = "RbCh8InsCodeMess"
        '
        'LblInsertCodeMess
        '
        resources.ApplyResources(Me.LblInsertCodeMess, "LblInsertCodeMess")
        Me.LblInsertCodeMess.Name = "LblInsertCodeMess"
        '
        'TbInsCodeMsg
        '
        Me.TbInsCodeMsg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.TbInsCodeMsg, "TbInsCodeMsg")
        Me.TbInsCodeMsg.Name = "TbInsCodeMsg"
        '
        'CBEnInsertCodeMess
        '
        resources.ApplyResources(Me.CBEnInsertCodeMess, "CBEnInsertCodeMess")
        Me.CBEnInsertCodeMess.Name = "CBEnInsertCodeMess"
        '
        'BtnDownloadAdv
        '
        resources.ApplyResources(Me.BtnDownloadAdv, "BtnDownloadAdv")
        Me.BtnDownloadAdv.Name = "BtnDownloadAdv"
        '
        'BtnUploadAdv
        '
        resources.ApplyResources(Me.BtnUploadAdv, "BtnUploadAdv")
        Me.BtnUploadAdv.Name = "BtnUploadAdv"
        '
        'BtnImportExcelAdv
        '
        resources.ApplyResources(Me.BtnImportExcelAdv, "BtnImportExcelAdv")
        Me.BtnImportExcelAdv.Name = "BtnImportExcelAdv"
        Me.ToolTip.SetToolTip(Me.BtnImportExcelAdv, resources.GetString("BtnImportExcelAdv.ToolTip"))
        '
        'BtnVerificaAdv
        '
        resources.ApplyResources(Me.BtnVerificaAdv, "BtnVerificaAdv")
        Me.BtnVerificaAdv.Name = "BtnVerificaAdv"
        '
        'PanelWelcomeMess
        '
        Me.PanelWelcomeMess.Controls.Add(Me.TbWelcMsg)
        Me.PanelWelcomeMess.Controls.Add(Me.LblMessBenv)
        resources.ApplyResources(Me.PanelWelcomeMess, "PanelWelcomeMess")
        Me.PanelWelcomeMess.Name = "PanelWelcomeMess"
        '
        'TbWelcMsg
        '
        Me.TbWelcMsg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.TbWelcMsg, "TbWelcMsg")
        Me.TbWelcMsg.Name = "TbWelcMsg"
        '
        'LblMessBenv
        '
        resources.ApplyResources(Me.LblMessBenv, "LblMessBenv")
        Me.LblMessBenv.Name = "LblMessBenv"
        '
        'CBEnWelcomeMess
        '
        resources.ApplyResources(Me.CBEnWelcomeMess, "CBEnWelcomeMess")
        Me.CBEnWelcomeMess.Name = "CBEnWelcomeMess"
        '
        'frmDataView
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Menu = Me.MainMnu
        Me.Name = "frmDataView"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StsBarFileName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StsBarNamesInserted, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabRubrica.ResumeLayout(False)
        Me.GBOrdRecRubr.ResumeLayout(False)
        Me.TabPassword.ResumeLayout(False)
        CType(Me.DataGridPwd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAvanzate.ResumeLayout(False)
        Me.PanelFindNamesMsg.ResumeLayout(False)
        Me.PanelFindNamesMsg.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.PanelScrollNamesMsg.ResumeLayout(False)
        Me.PanelScrollNamesMsg.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelInsertCodeMsg.ResumeLayout(False)
        Me.PanelInsertCodeMsg.PerformLayout()
        Me.GbChTypeInsertCodeMsg.ResumeLayout(False)
        Me.PanelWelcomeMess.ResumeLayout(False)
        Me.PanelWelcomeMess.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
