''' <summary>
''' Lets the user pick an existing CSV file, the list separator used in it, and which spreadsheet
''' column letters hold each imported field. The constructor stores the caller's separator, and Load
''' turns that value into the matching radio button. OK checks the file again, reads the separator
''' back from the radio buttons into SeparatoreElenco and closes with DialogResult.OK. Texts come
''' from per-language arrays indexed by Language, and the GestNames/GestPasswords flags decide the
''' title and which column combos are active.
''' </summary>
Public Class frmExcel

#Region "Variabili"
    ''' <summary>
    ''' Holds the separator passed to the constructor until Load shows it, then the separator chosen
    ''' when OK succeeds.
    ''' </summary>
    Private m_SeparatoreElenco As String
#End Region

#Region "Costruttori"

    ''' <summary>
    ''' InitializeComponent has to run before SelectLangText, because SelectLangText writes to
    ''' controls that InitializeComponent creates.
    ''' </summary>
    Public Sub New(ByVal Separatore As String)
        MyBase.New()
        InitializeComponent()
        SelectLangText()
        m_SeparatoreElenco = Separatore
    End Sub

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' A value set before the form is shown decides which radio button Load checks. After an OK
    ''' close it returns the chosen separator.
    ''' </summary>
    Public Property SeparatoreElenco() As String
        Get
            Return m_SeparatoreElenco
        End Get
        Set(ByVal value As String)
            m_SeparatoreElenco = value
        End Set
    End Property

#End Region

#Region "Metodi"

    ''' <summary>
    ''' Only an existing file with a .csv extension is copied into the text box, which fires
    ''' TextChanged and its validation. Any exception is shown as a message instead of being raised.
    ''' </summary>
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Try
            With OpenExcelFileDialog
                .InitialDirectory = CurDir()
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "csv"
                .DereferenceLinks = True
                .Filter = "File CSV (*.csv)|*.csv"
                .Multiselect = False
                ' RestoreDirectory puts the process current directory back after the dialog, so
                ' CurDir() does not follow the folder the user browsed to.
                .RestoreDirectory = True
                .ShowHelp = True
                .ShowReadOnly = False
                .Title = Text69(Language)
                .ValidateNames = True
                If .ShowDialog = DialogResult.OK Then
                    If IO.File.Exists(OpenExcelFileDialog.FileName) Then
                        If IO.Path.GetExtension(OpenExcelFileDialog.FileName).ToLower = ".csv" Then
                            TxtBoxFileName.Text = OpenExcelFileDialog.FileName
                        Else
                            ' A wrong extension leaves the text box as it was.
                            MsgBox(Text137(Language), MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Application.ProductName)
                        End If
                    Else
                        ' Clearing a box that held a path fires TextChanged, which shows the
                        ' not-found message and disables the separator group.
                        TxtBoxFileName.Text = ""
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' If neither GestNames nor GestPasswords is set, the title keeps its designer text and the
    ''' column combos are left without a selection.
    ''' </summary>
    Private Sub SelectLangText()
        If GestNames Then
            Me.Text = Text121(Language) & " - " & Text118(Language)
        ElseIf GestPasswords Then
            Me.Text = Text121(Language) & " - " & Text119(Language)
        End If

        BtnBrowse.Text = Text13(Language)
        LblScegliFileExcel.Text = Text69(Language)

        'inizializzo l'elenco con i testi dell'intestazione delle colonne
        grpSeparatore.Text = TextSeparatoreDiElenco(Language)
        rbVirgola.Text = TextRadioButtonVirgola(Language)
        rbPuntoVirgola.Text = TextRadioButtonPuntoVirgola(Language)
        rbTab.Text = TextRadioButtonTab(Language)
        rbPunto.Text = TextRadioButtonPunto(Language)
        rbDuePunti.Text = TextRadioButtonDuePunti(Language)
        rbAltro.Text = TextRadioButtonAltro(Language)

        btnAnnulla.Text = Text43(Language)
        btnAnnulla.DialogResult = DialogResult.Cancel

        CBScartaPrimaRiga.Text = Text147(Language)
        LblColonnaCampoNome.Text = Text148(Language)
        LblColonnaCampoCodPlot.Text = Text150(Language)
        LblColonnaCampoCodDir.Text = Text149(Language)
        LblColonnaCampoCodInd.Text = Text151(Language)
        LblColonnaCampoKeyBridetia.Text = Text152(Language)

        ' Item 0 is the "no column" text and items 1 to 7 are Chr(65) to Chr(71), "A" to "G". A
        ' SelectedIndex of n therefore means the nth column, for example 2 means B.
        For i As Integer = 0 To 7 '0 nessuna colonna, 1=A, 2=B e così via
            If i = 0 Then ' non assegna nessuna colonna
                CbColCampoNome.Items.Add(Text141(Language))
                CbColCodDiretto.Items.Add(Text141(Language))
                CbColCodPlot.Items.Add(Text141(Language))
                CbColCodIndiretto.Items.Add(Text141(Language))
                CbColKeyBridetia.Items.Add(Text141(Language))

            Else
                CbColCampoNome.Items.Add(Chr(64 + i))
                CbColCodDiretto.Items.Add(Chr(64 + i))
                CbColCodPlot.Items.Add(Chr(64 + i))
                CbColCodIndiretto.Items.Add(Chr(64 + i))
                CbColKeyBridetia.Items.Add(Chr(64 + i))
            End If
        Next
        If GestNames Then
            CbColCampoNome.SelectedIndex = 1 'A
            ' With SIMPLEBUS the direct code is read from column B and there is no plot column.
            ' With SIMPLEBUS_TOP the plot code is in B and the direct code in C. Any other SysType
            ' leaves both combos unselected.
            If SysType = SIMPLEBUS Then
                CbColCodDiretto.SelectedIndex = 2
                CbColCodPlot.SelectedIndex = 0
            ElseIf SysType = SIMPLEBUS_TOP Then
                CbColCodDiretto.SelectedIndex = 3
                CbColCodPlot.SelectedIndex = 2
            End If
            CbColCodIndiretto.SelectedIndex = 0
            CbColKeyBridetia.SelectedIndex = 0
        ElseIf GestPasswords Then
            ' In password mode only the direct code combo stays enabled, and it defaults to column
            ' A.
            CbColCampoNome.Enabled = False
            CbColCodPlot.Enabled = False
            CbColCodIndiretto.Enabled = False
            CbColKeyBridetia.Enabled = False

            CbColCodDiretto.SelectedIndex = 1 'A
        End If
    End Sub

    ''' <summary>
    ''' Repeats the TextChanged file check. If the check fails, the dialog stays open with focus on
    ''' the path box.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim FileOK As Boolean = False

        If IO.File.Exists(TxtBoxFileName.Text) Then
            If IO.Path.GetExtension(TxtBoxFileName.Text).ToLower = ".csv" Then
                FileOK = True
            Else
                MsgBox(Text137(Language), MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Application.ProductName)
                TxtBoxFileName.Focus()
            End If
        Else
            MsgBox(Text138(Language), MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Application.ProductName)
            TxtBoxFileName.Focus()
        End If
        If FileOK Then
            ' The separator is read before Close, so the caller finds it in SeparatoreElenco after
            ' ShowDialog returns.
            m_SeparatoreElenco = GetSeparatoreFromSelection()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every text change, including each typed character. It shows a message whenever the
    ''' current text is not an existing .csv file, and it enables the separator group only while the
    ''' text is one.
    ''' </summary>
    Private Sub TxtBoxFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBoxFileName.TextChanged
        Dim FileOK As Boolean = False

        If IO.File.Exists(TxtBoxFileName.Text) Then
            If IO.Path.GetExtension(TxtBoxFileName.Text).ToLower = ".csv" Then
                FileOK = True
            Else
                MsgBox(Text137(Language), MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Application.ProductName)
                TxtBoxFileName.Focus()
            End If
        Else
            MsgBox(Text138(Language), MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, Application.ProductName)
            TxtBoxFileName.Focus()
        End If
        grpSeparatore.Enabled = FileOK
    End Sub

    ''' <summary>
    ''' Re-syncs the custom separator box with rbAltro whenever the group is enabled or disabled.
    ''' </summary>
    Private Sub grpSeparatore_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpSeparatore.EnabledChanged
        'verifico se deve essere disabilitato il text box
        txtAltro.Enabled = rbAltro.Checked
    End Sub

    ''' <summary>
    ''' Enables txtAltro when the event comes from rbAltro and disables it for any other button. The
    ''' sender's Checked value is not consulted.
    ''' </summary>
    Private Sub rb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDuePunti.CheckedChanged, rbAltro.CheckedChanged, rbTab.CheckedChanged, rbPunto.CheckedChanged, rbVirgola.CheckedChanged, rbPuntoVirgola.CheckedChanged
        Dim rb As RadioButton = DirectCast(sender, RadioButton)

        txtAltro.Enabled = (rb.Name = rbAltro.Name)
    End Sub

    ''' <summary>
    ''' Any separator outside the five known ones selects rbAltro and copies the value into
    ''' txtAltro. For example, "|" checks rbAltro and sets txtAltro to "|".
    ''' </summary>
    Private Sub frmExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'inizializzo la selezione delle radio button
        Select Case SeparatoreElenco
            Case ","
                rbVirgola.Checked = True
            Case ";"
                rbPuntoVirgola.Checked = True
            ' GetSeparatoreFromSelection returns the same tab character, so the two must stay in
            ' step.
            Case vbTab
                rbTab.Checked = True
            Case "."
                rbPunto.Checked = True
            Case ":"
                rbDuePunti.Checked = True
            Case Else
                rbAltro.Checked = True
                txtAltro.Text = SeparatoreElenco
        End Select

    End Sub

    Private Function GetSeparatoreFromSelection() As String
        ' Each test overwrites RetVal, so if no button is checked the result stays "". With
        ' rbAltro checked and txtAltro holding "|", the result is "|".
        Dim RetVal As String = ""
        If rbVirgola.Checked Then RetVal = ","
        If rbPuntoVirgola.Checked Then RetVal = ";"
        If rbTab.Checked Then RetVal = vbTab
        If rbPunto.Checked Then RetVal = "."
        If rbDuePunti.Checked Then RetVal = ":"
        If rbAltro.Checked Then RetVal = txtAltro.Text
        Return RetVal
    End Function
#End Region
End Class
