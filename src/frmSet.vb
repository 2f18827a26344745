' Runs the setup window where the user picks the interface language, the bus system, an addressing
' mode, an article and the source of the device list, then moves on to frmDataView. Each event
' handler writes its choice into the shared PublicVar members as soon as its control changes. The
' bus radios set SysType and then replay the checked addressing radio through
' ViewCorrectBoxSimplebus. Its helpers set SysMode, reset Articolo and show the matching article
' combo. Each language change re-runs SelectLangText, which uses Language as the index into every
' PublicVar text array.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Globalization
Imports Microsoft.VisualBasic

Partial Public Class frmSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One frmDataView instance is created with this form and reused, so pressing Ahead a second
    ''' time shows the same window again rather than a fresh one.
    ''' </summary>
    Private frmDataView As New frmDataView

    ''' <summary>
    ''' Windows Forms needs the UI thread in a single-threaded apartment, for example for the common
    ''' file dialog opened by BtnBrowse.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' Passes the form through its class name, which resolves to VB's default instance. The
        ' message loop lasts until that form closes, so hiding it in BtnAHEAD_Click keeps the
        ' application running.
        System.Windows.Forms.Application.Run(frmSet)
    End Sub

    ''' <summary>
    ''' InitializeComponent can check radio buttons and so raise their CheckedChanged handlers
    ''' before Load has bound any combo. This is why those handlers guard against empty combos.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The combos are bound here, after construction, so the first article selections reach
    ''' PublicVar only once the lists exist.
    ''' </summary>
    Private Sub frmSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'insert in the combo the language option
        Dim myItemArray() As String = New String() {"Auto", "Italiano", "English", "Francais", "Deutsch", "Portugues", "Dansk", "Suomi", "Nederlands", "Espanol", "Svenska", "Norsk"}
        'default selection is set to "Auto"
        Me.CboBox1.DataSource = myItemArray
        ' The list order matters: index 0 is Auto, and every other index is one more than the
        ' Language value it selects (see CboBox1_SelectedIndexChanged).
        Me.CboBox1.SelectedIndex = 0
        'the combobox to use for the range selection the articulation number 
        Me.ComboBoxSimple.DataSource = PublicVar.ComboSimplebus
        ' ComboBoxSimple and ComboBoxComel use their SelectedIndex directly as the article number.
        ' Their list order must therefore follow the article numbering, while the Top, Immotec and
        ' AlfaNum combos translate positions through Select Case.
        Me.ComboBoxComel.DataSource = PublicVar.ComboComelbus
        Me.ComboBoxCodAlfanum.DataSource = PublicVar.ComboSimplebusAlfaNum
        Me.ComboBoxSbImmotec.DataSource = PublicVar.ComboSimplebusImmotec
        Me.ComboBoxSbTop.DataSource = PublicVar.ComboSimplebusTop
        Me.Focus()

    End Sub

    Private Sub RdBtn3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn3.CheckedChanged
        'if the radio button respective to the simplebus syste are selected 
        'the respective frames will be visible and enabled
        If RdBtn3.Checked = True Then
            ' GroupBox1 holds the Simplebus addressing options and GroupBox2 the Comelbus ones, so
            ' only one group is usable at a time.
            PublicVar.SysType = SIMPLEBUS
            GroupBox2.Visible = False
            GroupBox2.Enabled = False
            GroupBox1.Visible = True
            GroupBox1.Enabled = True
            ComboBoxComel.Visible = False
            ComboBoxComel.Enabled = False
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            ' Replays the checked addressing radio so that SysMode, Articolo and the visible
            ' article combo fit Simplebus, even if that radio was checked while another system was
            ' active.
            ViewCorrectBoxSimplebus()
            ' SelectedIndex is -1 while the combo has no items, for example when the designer's
            ' RdBtn3.Checked = True raises this handler inside InitializeComponent. CByte(-1)
            ' would throw OverflowException, so Articolo is only read from a real selection, and
            ' only while the checked mode shows ComboBoxSimple.
            If Me.ComboBoxSimple.Enabled And Me.ComboBoxSimple.SelectedIndex <> -1 Then
                PublicVar.Articolo = CByte(ComboBoxSimple.SelectedIndex)
            End If
            ' The article message is cleared for articles 3340_3342, 3360 and 3451 and shown for
            ' every other article.
            If PublicVar.Articolo <> Art3340_3342 And PublicVar.Articolo <> Art3360 And PublicVar.Articolo <> Art3451 Then
                Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
            Else
                Label6.Text = ""
            End If
        End If
    End Sub

    Private Sub RdBtn4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdBtn4.CheckedChanged
        If RdBtn4.Checked = True Then
            TxtBox1.Visible = False
            BtnBrowse.Visible = False
            'no file selection required
            PublicVar.XMLPath = "NotAValidPath" 'means use db.xml or db.smp
            ' FileName holds the localised text for a new list instead of a file name, and
            ' SelectLangText re-translates it when the language changes.
            PublicVar.FileName = PublicVar.Text68(PublicVar.Language)
        End If
    End Sub

    Private Sub RdBtn5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn5.CheckedChanged
        If RdBtn5.Checked = True Then
            TxtBox1.Visible = True
            TxtBox1.Enabled = True
            ' Setting the text also raises TxtBox1_TextChanged, which writes the same XMLPath and
            ' FileName as the next two lines.
            TxtBox1.Text = (CurDir() & "\db.xml")
            PublicVar.XMLPath = TxtBox1.Text
            PublicVar.FileName = Path.GetFileName(PublicVar.XMLPath)
            BtnBrowse.Visible = True
            BtnBrowse.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Application.Exit closes every open form, including the hidden frmDataView.
    ''' </summary>
    Private Sub BtnQUIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQUIT.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Every handler here writes PublicVar as soon as its control changes, so nothing is collected
    ''' at this point; NumericUpDown1 writes Ind232 whenever its text changes.
    ''' </summary>
    Private Sub BtnAHEAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAHEAD.Click
        'show the frmDataView
        Me.Hide()
        ' Hide rather than Close keeps this form, which owns the message loop, alive, so the
        ' application does not end.
        Me.FrmDataView.Show()
    End Sub

    Private Sub CboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBox1.SelectedIndexChanged
        'If the user let the default language to the computer UI language
        If CboBox1.SelectedIndex = 0 Then
            ' Maps the UI culture to the same Language numbers the list gives. For example, a
            ' German UI yields "deu", which gives 3, the same value that choosing "Deutsch" at
            ' index 4 gives through index minus one.
            Select Case CultureInfo.CurrentUICulture.ThreeLetterISOLanguageName
                Case "ita"
                    PublicVar.Language = 0
                Case "eng"
                    PublicVar.Language = 1
                Case "fra"
                    PublicVar.Language = 2
                Case "deu"
                    PublicVar.Language = 3
                Case "por"
                    PublicVar.Language = 4
                Case "dan"
                    PublicVar.Language = 5
                Case "fin"
                    PublicVar.Language = 6
                Case "dut" 'flemish, but I belive this code is never used for Flemish, so I keep "nld" for language selection.
                Case "nld"
                    PublicVar.Language = 7
                Case "spa"
                    PublicVar.Language = 8
                Case "swe"
                    PublicVar.Language = 9
                ' Both Norwegian written forms, Nynorsk and Bokmal, map to the Norsk entry.
                Case "nno", "nob"
                    PublicVar.Language = 10
                Case Else
                    PublicVar.Language = 1 'default to english

            End Select
        Else
            ' A manual choice maps as index minus one. For example, "Italiano" at index 1 gives 0,
            ' and "Norsk" at index 11 gives 10.
            PublicVar.Language = CByte(CboBox1.SelectedIndex - 1)
        End If
        ' Must come after Language is set, since every caption is read from a text array at that
        ' index.
        SelectLangText()


    End Sub

    ''' <summary>
    ''' The result of ShowDialog is not checked. The chosen path is taken only in
    ''' OpenFileDlg1_FileOk, which the dialog raises only when a file is confirmed, so cancelling
    ''' leaves XMLPath as it was.
    ''' </summary>
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Try
            With OpenFileDlg1
                .InitialDirectory = CurDir()
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "xml"
                .DereferenceLinks = True
                .Filter = "Text files (*.xml)|*.xml|All files|*.*"
                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = True

                .ShowReadOnly = False

                ' The dialog title follows the current language.
                .Title = PublicVar.Text69(PublicVar.Language)
                .ValidateNames = True
                .ShowDialog()
            End With
        Catch ex As Exception
            ' Any exception while setting up or showing the dialog is reported in a message box
            ' titled with the product name, and the current path is kept.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try

    End Sub

    Private Sub OpenFileDlg1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDlg1.FileOk
        ' Writing TxtBox1.Text raises TxtBox1_TextChanged, which stores the same values again. The
        ' two lines below keep the result independent of that handler.
        TxtBox1.Text = OpenFileDlg1.FileName
        PublicVar.XMLPath = TxtBox1.Text
        PublicVar.FileName = Path.GetFileName(PublicVar.XMLPath)


    End Sub

    ''' <summary>
    ''' Every PublicVar text array is indexed by Language (0 Italiano through 10 Norsk), so each
    ''' array needs at least eleven entries.
    ''' </summary>
    Private Sub SelectLangText()

        Me.Text = PublicVar.Text16(PublicVar.Language)
        GrpBox1.Text = PublicVar.Text4(PublicVar.Language)
        Label1.Text = PublicVar.Text3(PublicVar.Language)
        GroupBox1.Text = PublicVar.Text5(PublicVar.Language)
        GroupBox2.Text = PublicVar.Text5(PublicVar.Language)
        RdBtnSbStandard.Text = PublicVar.Text6(PublicVar.Language)
        RdBtnSbInd.Text = PublicVar.Text7(PublicVar.Language)
        RdBtnSbCodIndAlfaNum.Text = PublicVar.Text106(PublicVar.Language)
        RdBtnSbIndNome.Text = PublicVar.Text109(PublicVar.Language)
        RdBtnSbCodIndAlfaNum.Text = PublicVar.Text110(PublicVar.Language)
        RdBtnSbCodIndAlfaNumNome.Text = PublicVar.Text111(PublicVar.Language)
        RdBtnSbStandardImmotec.Text = PublicVar.Text112(PublicVar.Language)
        RdBtnSbImmotecInd.Text = PublicVar.Text113(PublicVar.Language)
        RdBtn4.Text = PublicVar.Text11(PublicVar.Language)
        RdBtn5.Text = PublicVar.Text12(PublicVar.Language)
        BtnBrowse.Text = PublicVar.Text13(PublicVar.Language)
        BtnQUIT.Text = PublicVar.Text14(PublicVar.Language)
        BtnAHEAD.Text = PublicVar.Text15(PublicVar.Language)
        Label3.Text = PublicVar.Text2(PublicVar.Language)
        Label5.Text = PublicVar.Text102(PublicVar.Language)
        GrpBox2.Text = PublicVar.Text10(PublicVar.Language)
        Label2.Text = PublicVar.Text9(PublicVar.Language)
        Label4.Text = PublicVar.Text1(PublicVar.Language)

        ' FileName takes the new language's text of a new list; a file picked with RdBtn5 keeps
        ' its name, as XMLPath keeps its path.
        If PublicVar.XMLPath = "NotAValidPath" Then PublicVar.FileName = PublicVar.Text68(PublicVar.Language)
        ' FileNamePwd always takes the new-list text in the current language, whatever source is
        ' selected.
        PublicVar.FileNamePwd = PublicVar.Text68(PublicVar.Language)


    End Sub

    Private Sub RdBtn0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn0.CheckedChanged
        'if the radio button respective to the comelbus system is selected
        'the respective frames will be visible and enabled
        If RdBtn0.Checked = True Then
            ' Comelbus uses only ComboBoxComel, so every Simplebus article combo is hidden and
            ' disabled below.
            PublicVar.SysType = COMELBUS
            ' SysMode may still hold a Simplebus mode, so the checked 4 Digit or 6 Digit radio is
            ' replayed here.
            If RadioButton1.Checked Then PublicVar.SysMode = CODICE_4DIGIT
            If RadioButton2.Checked Then PublicVar.SysMode = CODICE_6DIGIT
            GroupBox1.Visible = False
            GroupBox1.Enabled = False
            GroupBox2.Visible = True
            GroupBox2.Enabled = True
            ComboBoxComel.Visible = True
            ComboBoxComel.Enabled = True
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            'sb immotec visibility
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            '/sb top visibility
            PublicVar.Articolo = CByte(ComboBoxComel.SelectedIndex)
            If PublicVar.Articolo <> Art3350_3352 Then
                Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
            Else
                Label6.Text = ""
            End If
        End If
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            ' Writes SysMode only on the checked side of the change. The radio being unchecked
            ' also raises this event, but it must not overwrite the mode.
            PublicVar.SysMode = CODICE_4DIGIT
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            PublicVar.SysMode = CODICE_6DIGIT
        End If
    End Sub

    Private Sub ComboBoxComel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxComel.SelectedIndexChanged
        ' Same mapping and message rule as the Comelbus branch of RdBtn0_CheckedChanged, run each
        ' time the user picks a different Comelbus article.
        PublicVar.Articolo = CByte(ComboBoxComel.SelectedIndex)
        If PublicVar.Articolo <> Art3350_3352 Then
            Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
        Else
            Label6.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' The MultiDownload flag and the visibility of the Ind232 input move together, so the address
    ''' is only editable while multiple download is on.
    ''' </summary>
    Private Sub CheckBoxMultiDown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMultiDown.CheckedChanged
        If Me.CheckBoxMultiDown.Checked = True Then
            PublicVar.MultiDownload = True
            Label7.Enabled = True
            Label7.Visible = True
            NumericUpDown1.Enabled = True
            NumericUpDown1.Visible = True
        Else 'checkbox unchecked - disable products
            PublicVar.MultiDownload = False
            Label7.Enabled = False
            Label7.Visible = False
            NumericUpDown1.Enabled = False
            NumericUpDown1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Handles both Validating and TextChanged. The EventArgs parameter accepts the CancelEventArgs
    ''' of Validating as well, since that type derives from EventArgs.
    ''' </summary>
    Private Sub NumericUpDown1_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.Validating, NumericUpDown1.TextChanged
        'keep between value range for ind 232 of apparatus devices 
        'under is one product line
        If NumericUpDown1.Value > 255 Then
            ' The designer sets Maximum to 255 and Minimum defaults to 0, so these clamps only act
            ' if those limits change. Ind232 is taken from the text, as it changes: under Mono the
            ' arrows raise no Validating, and typed digits do not always reach Value.
            NumericUpDown1.Value = 255
        End If
        If NumericUpDown1.Value < 0 Then
            NumericUpDown1.Value = 0
        End If
        ' Val reads the leading number of the text and returns a Double, which is clamped to
        ' 0..255 before CByte. For example, "300" gives 255, an empty or non-numeric text gives 0,
        ' and "12.6" rounds to 13.
        PublicVar.Ind232 = CByte(Math.Max(0, Math.Min(255, Val(NumericUpDown1.Text))))

    End Sub


    ''' <summary>
    ''' Each addressing radio calls its helper only when it becomes checked. The helpers are
    ''' separate so that ViewCorrectBoxSimplebus can replay them after a bus change.
    ''' </summary>
    Private Sub RdBtnSbCodIndAlfaNum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbCodIndAlfaNum.CheckedChanged
        If RdBtnSbCodIndAlfaNum.Checked = True Then
            RdBtnSbCodIndAlfaNum_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbIndNome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbIndNome.CheckedChanged
        If RdBtnSbIndNome.Checked = True Then
            RdBtnSbIndNome_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbCodIndAlfaNumNome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbCodIndAlfaNumNome.CheckedChanged
        If RdBtnSbCodIndAlfaNumNome.Checked = True Then
            RdBtnSbCodIndAlfaNumNome_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbImmotec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbStandardImmotec.CheckedChanged
        If RdBtnSbStandardImmotec.Checked = True Then
            RdBtnSbImmotec_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbImmotecInd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbImmotecInd.CheckedChanged
        If RdBtnSbImmotecInd.Checked = True Then
            RdBtnSbImmotecInd_Checked_True()
        End If
    End Sub


    Private Sub RdBtnSbStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbStandard.CheckedChanged
        If RdBtnSbStandard.Checked = True Then
            RdBtnSbStandard_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbInd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbInd.CheckedChanged
        If RdBtnSbInd.Checked = True Then
            RdBtnSbInd_Checked_True()
        End If
    End Sub

    ''' <summary>
    ''' SysMode values written by the addressing helpers are Standard 0, IndNome 1, Ind 2,
    ''' CodIndAlfaNumNome 3, CodIndAlfaNum 4, ImmotecInd 5 and StandardImmotec 6. Each helper
    ''' starts from article 0, the first item of every article combo, because a combo already at
    ''' index 0 raises no SelectedIndexChanged.
    ''' </summary>
    Private Sub RdBtnSbCodIndAlfaNum_Checked_True()
        PublicVar.SysMode = CODICE_INDNoNomeAlfaNum
        PublicVar.Articolo = Art3340_3342_AlfaNum
        Label6.Text = ""
        ' The article combo is switched only under SIMPLEBUS or SIMPLEBUS_TOP. Under any other
        ' SysType only SysMode, Articolo and the message are set.
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
            ComboBoxCodAlfanum.Visible = True
            ComboBoxCodAlfanum.Enabled = True
            ' Setting SelectedIndex to 0 on a combo with no items throws, so the reset waits until
            ' the list is bound.
            If ComboBoxCodAlfanum.Items.Count > 0 Then
                ComboBoxCodAlfanum.SelectedIndex = 0
            End If
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            '/sb top visibility
        End If
    End Sub

    Private Sub RdBtnSbIndNome_Checked_True()
        PublicVar.SysMode = CODICE_INDNome
        PublicVar.Articolo = Art3340_3342
        Label6.Text = ""
        ' Plain Simplebus uses ComboBoxSimple. Any other SysType, such as SIMPLEBUS_TOP, uses
        ' ComboBoxSbTop instead.
        If PublicVar.SysType = SIMPLEBUS Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = True
            ComboBoxSimple.Enabled = True
            If Me.ComboBoxSimple.Items.Count > 0 Then
                Me.ComboBoxSimple.SelectedIndex = 0
            End If
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            '/sb top visibility
        Else
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            'sb top visibility
            ComboBoxSbTop.Visible = True
            ComboBoxSbTop.Enabled = True
            If Me.ComboBoxSbTop.Items.Count > 0 Then
                Me.ComboBoxSbTop.SelectedIndex = 0
            End If
            '/sb top visibility
        End If
    End Sub

    Private Sub RdBtnSbCodIndAlfaNumNome_Checked_True()
        PublicVar.SysMode = CODICE_INDNomeAlfaNum
        PublicVar.Articolo = Art3340_3342_AlfaNum
        Label6.Text = ""
        ' Alphanumeric modes use ComboBoxCodAlfanum for both Simplebus and Simplebus Top, with the
        ' AlfaNum variant of the base article.
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
            ComboBoxCodAlfanum.Visible = True
            ComboBoxCodAlfanum.Enabled = True
            If ComboBoxCodAlfanum.Items.Count > 0 Then
                ComboBoxCodAlfanum.SelectedIndex = 0
            End If
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            '/sb top visibility
        End If
    End Sub

    Private Sub RdBtnSbImmotec_Checked_True()
        PublicVar.SysMode = CODICE_StandardImmotec
        PublicVar.Articolo = Art3340_3342
        Label6.Text = ""
        ' Both Immotec modes share ComboBoxSbImmotec and its three-article list.
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then

            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            ComboBoxSbImmotec.Visible = True
            ComboBoxSbImmotec.Enabled = True
            If Me.ComboBoxSbImmotec.Items.Count > 0 Then
                Me.ComboBoxSbImmotec.SelectedIndex = 0
            End If
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            '/sb top visibility
        End If
    End Sub

    Private Sub RdBtnSbImmotecInd_Checked_True()
        PublicVar.SysMode = CODICE_INDNomeImmotec
        PublicVar.Articolo = Art3340_3342
        Label6.Text = ""
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then

            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            ComboBoxSbImmotec.Visible = True
            ComboBoxSbImmotec.Enabled = True
            If Me.ComboBoxSbImmotec.Items.Count > 0 Then
                Me.ComboBoxSbImmotec.SelectedIndex = 0
            End If
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            '/sb top visibility
        End If
    End Sub


    Private Sub RdBtnSbStandard_Checked_True()
        PublicVar.SysMode = STANDARD
        PublicVar.Articolo = Art3340_3342
        Label6.Text = ""
        ' Same split as RdBtnSbIndNome_Checked_True: ComboBoxSimple for plain Simplebus,
        ' ComboBoxSbTop otherwise.
        If PublicVar.SysType = SIMPLEBUS Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = True
            ComboBoxSimple.Enabled = True
            If Me.ComboBoxSimple.Items.Count > 0 Then
                Me.ComboBoxSimple.SelectedIndex = 0
            End If
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        Else
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            'sb top visibility
            ComboBoxSbTop.Visible = True
            ComboBoxSbTop.Enabled = True
            If Me.ComboBoxSbTop.Items.Count > 0 Then
                Me.ComboBoxSbTop.SelectedIndex = 0
            End If
            '/sb top visibility
        End If
    End Sub


    Private Sub RdBtnSbInd_Checked_True()
        PublicVar.SysMode = CODICE_INDNoNome
        PublicVar.Articolo = Art3340_3342
        Label6.Text = ""
        If PublicVar.SysType = SIMPLEBUS Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = True
            ComboBoxSimple.Enabled = True
            If Me.ComboBoxSimple.Items.Count > 0 Then
                Me.ComboBoxSimple.SelectedIndex = 0
            End If
            'sb top visibility
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            '/sb top visibility
        Else
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSbImmotec.Visible = False
            ComboBoxSbImmotec.Enabled = False
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            'sb top visibility
            ComboBoxSbTop.Visible = True
            ComboBoxSbTop.Enabled = True
            If Me.ComboBoxSbTop.Items.Count > 0 Then
                ' Index 0 maps to Art3340_3342 in ComboBoxSbTop_SelectedIndexChanged, which
                ' matches the Articolo set above.
                Me.ComboBoxSbTop.SelectedIndex = 0 ''reset index o box combobox 12 azioni   
            End If
            '/sb top visibility
        End If
    End Sub


    ''' <summary>
    ''' The checks run in a fixed order. If more than one of these radios were checked, the last
    ''' matching helper would decide SysMode, Articolo and the visible combo.
    ''' </summary>
    Private Sub ViewCorrectBoxSimplebus()
        'if the combobox correspondent to the actives radio Buttons are visible and enable get the info inside
        If RdBtnSbCodIndAlfaNum.Checked = True Then
            RdBtnSbCodIndAlfaNum_Checked_True()
        End If
        If RdBtnSbIndNome.Checked = True Then
            RdBtnSbIndNome_Checked_True()
        End If
        If RdBtnSbCodIndAlfaNumNome.Checked = True Then
            RdBtnSbCodIndAlfaNumNome_Checked_True()
        End If
        If RdBtnSbStandardImmotec.Checked = True Then
            RdBtnSbImmotec_Checked_True()
        End If
        If RdBtnSbImmotecInd.Checked = True Then
            RdBtnSbImmotecInd_Checked_True()
        End If
        If RdBtnSbStandard.Checked = True Then
            RdBtnSbStandard_Checked_True()
        End If
        If RdBtnSbInd.Checked = True Then
            RdBtnSbInd_Checked_True()
        End If
    End Sub

    Private Sub RadioSbTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioSbTop.CheckedChanged
        If RadioSbTop.Checked = True Then
            ' Unlike RdBtn3, this does not hide ComboBoxSbTop, because the Standard and Ind
            ' helpers show it for SIMPLEBUS_TOP.
            PublicVar.SysType = SIMPLEBUS_TOP
            GroupBox2.Visible = False
            GroupBox2.Enabled = False
            GroupBox1.Visible = True
            GroupBox1.Enabled = True
            ComboBoxComel.Visible = False
            ComboBoxComel.Enabled = False
            ViewCorrectBoxSimplebus()
            ' Articolo here is the value just reset by the replayed helper, so after a switch the
            ' message normally starts cleared.
            If PublicVar.Articolo <> Art3340_3342 And PublicVar.Articolo <> Art3360 And PublicVar.Articolo <> Art3451 Then
                Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
            Else
                Label6.Text = ""
            End If
        End If
    End Sub

    Private Sub ComboBoxSimple_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSimple.SelectedIndexChanged
        ' The position becomes the article number directly. For example, index 0 gives article 0,
        ' for which the helper summary above gives index 0 as every combo's first article.
        PublicVar.Articolo = CByte(ComboBoxSimple.SelectedIndex)
        If PublicVar.Articolo <> Art3340_3342 And PublicVar.Articolo <> Art3360 And PublicVar.Articolo <> Art3451 Then
            Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
        Else
            Label6.Text = ""
        End If
    End Sub



    Private Sub ComboBoxSbTop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSbTop.SelectedIndexChanged

        ' The Top list order differs from the article numbering, so each position is translated to
        ' its constant. An index outside 0..7, such as -1 on an empty list, leaves Articolo
        ' unchanged.
        Select Case Me.ComboBoxSbTop.SelectedIndex
            Case 0
                PublicVar.Articolo = Art3340_3342
            Case 1
                PublicVar.Articolo = Art3072_A
            Case 2 ' like 3
                PublicVar.Articolo = Art3070_A
            Case 3
                PublicVar.Articolo = Art1998_A
            Case 4
                PublicVar.Articolo = Art3360 'like 6 name but 5 is for soundproof !! '06/07/2012 soundproof = 5
            Case 5 'like 7
                PublicVar.Articolo = Art3451 'like 7 onoff switch '06/07/2012  onoff = 6
            Case 6 'like 8
                PublicVar.Articolo = Art3072_B
            Case 7
                PublicVar.Articolo = Art3070_B
        End Select
        If PublicVar.Articolo <> Art3340_3342 And PublicVar.Articolo <> Art3360 And PublicVar.Articolo <> Art3451 Then
            Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
        Else
            Label6.Text = ""
        End If
    End Sub

    Private Sub ComboBoxSbImmotec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSbImmotec.SelectedIndexChanged
        ' Positions 0, 1 and 2 select the three articles for which the check below clears the
        ' message, so this combo never shows it.
        Select Case Me.ComboBoxSbImmotec.SelectedIndex
            Case 0
                PublicVar.Articolo = Art3340_3342
            Case 1
                PublicVar.Articolo = Art3360
            Case 2
                PublicVar.Articolo = Art3451
        End Select
        If PublicVar.Articolo <> Art3340_3342 And PublicVar.Articolo <> Art3360 And PublicVar.Articolo <> Art3451 Then
            Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
        Else
            Label6.Text = ""
        End If
    End Sub

    Private Sub ComboBoxCodAlfanum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxCodAlfanum.SelectedIndexChanged
        ' The check below uses the AlfaNum base article in place of Art3340_3342, and both entries
        ' of this list clear the message.
        Select Case Me.ComboBoxCodAlfanum.SelectedIndex
            Case 0
                PublicVar.Articolo = Art3340_3342_AlfaNum
            Case 1
                PublicVar.Articolo = Art3360
        End Select
        If PublicVar.Articolo <> Art3340_3342_AlfaNum And PublicVar.Articolo <> Art3360 Then
            Label6.Text = PublicVar.Text103(PublicVar.Language) 'article selection message
        Else
            Label6.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows ComboBoxSbTop as the only usable article combo, hiding and disabling the other four.
    ''' </summary>
    Private Sub ViewCorrectBoxSimplebusTop()
        ComboBoxComel.Visible = False
        ComboBoxComel.Enabled = False
        ComboBoxSimple.Visible = False
        ComboBoxSimple.Enabled = False
        ComboBoxCodAlfanum.Visible = False
        ComboBoxCodAlfanum.Enabled = False
        ComboBoxSbImmotec.Visible = False
        ComboBoxSbImmotec.Enabled = False
        ComboBoxSbTop.Visible = True
        ComboBoxSbTop.Enabled = True
    End Sub

    ''' <summary>
    ''' Also covers typed paths: Path.GetFileName keeps the part after the last separator, so
    ''' "C:\data\db.xml" gives "db.xml", and an empty text gives an empty FileName.
    ''' </summary>
    Private Sub TxtBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBox1.TextChanged
        PublicVar.XMLPath = TxtBox1.Text
        PublicVar.FileName = Path.GetFileName(PublicVar.XMLPath)
    End Sub
End Class
