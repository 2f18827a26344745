' Declares the controls of a Windows Forms window and builds it when it is created. The
' constructor runs the base Form constructor, then InitializeComponent to create and lay out the
' controls, and only then calls LoadTreeView, so that call runs with every control already
' created. Declaring the fields WithEvents lets Handles clauses on the form's methods bind to
' these controls' events. Dispose releases the components container before handing cleanup to the
' base form.
Imports System
Imports System.Data.OleDb
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields are visible to any code in the same assembly, and reassigning one
    ''' detaches its Handles bindings from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents MnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MnuApri As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSalva As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEsci As System.Windows.Forms.MenuItem
    Friend WithEvents MnuStampa As System.Windows.Forms.MenuItem
    Friend WithEvents MnuConfigurazione As System.Windows.Forms.MenuItem
    Friend WithEvents MnuGenerale As System.Windows.Forms.MenuItem
    Friend WithEvents MnuInfo As System.Windows.Forms.MenuItem
    Friend WithEvents MnuGuida As System.Windows.Forms.MenuItem
    Friend WithEvents MnuInformazioni As System.Windows.Forms.MenuItem
    Friend WithEvents MainMnu As System.Windows.Forms.MainMenu
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarBtnApri As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarBtnSalva As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtnVerificaPwd As System.Windows.Forms.Button
    Friend WithEvents TbWelcMsg As System.Windows.Forms.TextBox
    Friend WithEvents BtnImportExcelAdv As System.Windows.Forms.Button
    Friend WithEvents BtnVerificaAdv As System.Windows.Forms.Button
    Friend WithEvents BtnUploadAdv As System.Windows.Forms.Button
    Friend WithEvents BtnDownloadAdv As System.Windows.Forms.Button
    ''' <summary>
    ''' Each of the three message settings (insert code, scroll names, find names) has the same set
    ''' of controls: an enabling check box, a panel, a label, a text box, and a group box holding a
    ''' Ch8 and a Ch14 radio button.
    ''' </summary>
    Friend WithEvents CBEnInsertCodeMess As System.Windows.Forms.CheckBox
    Friend WithEvents PanelInsertCodeMsg As System.Windows.Forms.Panel
    Friend WithEvents LblInsertCodeMess As System.Windows.Forms.Label
    Friend WithEvents TbInsCodeMsg As System.Windows.Forms.TextBox
    Friend WithEvents GbChTypeInsertCodeMsg As System.Windows.Forms.GroupBox
    Friend WithEvents RbCh8InsCodeMess As System.Windows.Forms.RadioButton
    Friend WithEvents RbCh14InsCodeMess As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbCh14ScrollNamesMess As System.Windows.Forms.RadioButton
    Friend WithEvents RbCh8ScrollNamesMess As System.Windows.Forms.RadioButton
    Friend WithEvents LblScrollNamesMess As System.Windows.Forms.Label
    Friend WithEvents TbScrollNamesMsg As System.Windows.Forms.TextBox
    Friend WithEvents CBEnScrollNamesMess As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbCh14FindNamesMess As System.Windows.Forms.RadioButton
    Friend WithEvents RbCh8FindNamesMess As System.Windows.Forms.RadioButton
    Friend WithEvents LblFindNamesMess As System.Windows.Forms.Label
    Friend WithEvents TbFindNamesMsg As System.Windows.Forms.TextBox
    Friend WithEvents PanelScrollNamesMsg As System.Windows.Forms.Panel
    Friend WithEvents PanelFindNamesMsg As System.Windows.Forms.Panel
    Friend WithEvents CBEnFindNamesMess As System.Windows.Forms.CheckBox

#Region " Dichiarazioni Private "

    'Private da usare per controllare quando è il campo codice
    'degli Id e come modificarlo in posizione invertita.
    Private Const DUMMY As String = "DUMMY"

#End Region

#Region " Costruttore "

    '#### CODICE ##### INIZIO 
    Public Sub New()
        ' The base Form constructor must run before InitializeComponent so the window exists when
        ' controls are added to it.
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

        LoadTreeView()

    End Sub

    'Form esegue l'override del metodo dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when no container was created, and AndAlso skips the call in that
        ' case; cleanup runs only when disposing is True, meaning Dispose was called explicitly
        ' rather than from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Dichiarazioni Private "

    Private m_SeparatoreElenco As String

#End Region

End Class
