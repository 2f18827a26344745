' Shows and edits the serial-port, bus-type, operating-mode, article and upload settings held in
' PublicVar. The constructor sets captions, binds the article lists, probes which COM ports exist
' (through WMI, or by opening COM1 to COM8 when WMI throws), and then copies the stored settings
' into the controls. The bus-type radio handlers write PublicVar.SysType at once. The mode-radio
' helpers then read it to decide which article combo to show. btnOK turns the checked radios and
' the visible combo's index into COMPort, SysType, SysMode, Articolo, UplMode, MultiDownload and
' Ind232, while Cancel restores SysType before closing.
Imports System.Management
Public Class frmConfig

    ''' <summary>
    ''' Port number above 8 at which the PnP scan found the named device. It stays -1 when no such
    ''' device is seen. btnOK copies it only while RBAutoFind3360 is enabled, and that radio is
    ''' enabled in the same step that sets this field.
    ''' </summary>
    Dim Art3360_Com As Integer = -1
    ''' <summary>
    ''' SysType as the dialog found it: the bus radio handlers change it at once, so Cancel puts it
    ''' back.
    ''' </summary>
    Dim OldSysType As Byte = PublicVar.SysType
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' SelectLangSet must run before CheckForPorts: it resets the COM1 to COM4 radio texts, and
        ' CheckForPorts appends each port's description to those texts.
        SelectLangSet()
        ' The lists are bound before LoadSettings, which assigns SelectedIndex values that need
        ' the items already present.
        ComboBoxSimple.DataSource = PublicVar.ComboSimplebus
        ComboBoxComel.DataSource = PublicVar.ComboComelbus
        ComboBoxCodAlfanum.DataSource = PublicVar.ComboSimplebusAlfaNum
        ComboBoxSbBridetia.DataSource = PublicVar.ComboSimplebusImmotec
        ComboBoxSbTop.DataSource = PublicVar.ComboSimplebusTop
        ' CheckForPorts may move PublicVar.COMPort to the first available port, so it runs before
        ' LoadSettings checks the radio for that port.
        CheckForPorts()
        LoadSettings()

    End Sub

    ''' <summary>
    ''' Writes every setting back to PublicVar and closes. A setting whose radios or combo index
    ''' match no case keeps its previous value.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If RadioBtnCOM1.Checked Then
            PublicVar.COMPort = 1
        ElseIf RadioBtnCOM2.Checked Then
            PublicVar.COMPort = 2
        ElseIf RadioBtnCOM3.Checked Then
            PublicVar.COMPort = 3
        ElseIf RadioBtnCOM4.Checked Then
            PublicVar.COMPort = 4
        ElseIf RadioBtnCOM5.Checked Then
            PublicVar.COMPort = 5
        ElseIf RadioBtnCOM6.Checked Then
            PublicVar.COMPort = 6
        ElseIf RadioBtnCOM7.Checked Then
            PublicVar.COMPort = 7
        ElseIf RadioBtnCOM8.Checked Then
            PublicVar.COMPort = 8
        ElseIf RBAutoFind3360.Enabled And RBAutoFind3360.Checked Then
            PublicVar.COMPort = Art3360_Com
        End If

        ' SIMPLEBUS and SIMPLEBUS_TOP share the mode radios; any other state of the bus radios is
        ' stored as COMELBUS.
        If RadioBtnSimpl.Checked Or RadioBtnSbTop.Checked Then
            If RadioBtnSimpl.Checked Then
                PublicVar.SysType = SIMPLEBUS
            Else
                PublicVar.SysType = SIMPLEBUS_TOP
            End If
            ' SysMode codes do not follow the radio layout. Standard=0, IndNome=1, Ind=2,
            ' CodIndAlfaNumNome=3, CodIndAlfaNum=4, BridetiaInd=5, StandardBridetia=6. If no mode
            ' radio is checked, SysMode keeps its previous value.
            If RdBtnSbStandard.Checked Then
                PublicVar.SysMode = STANDARD
            ElseIf RdBtnSbInd.Checked Then
                PublicVar.SysMode = CODICE_INDNoNome
            ElseIf RdBtnSbIndNome.Checked Then
                PublicVar.SysMode = CODICE_INDNome
            ElseIf RdBtnSbCodIndAlfaNum.Checked Then
                PublicVar.SysMode = CODICE_INDNoNomeAlfaNum
            ElseIf RdBtnSbCodIndAlfaNumNome.Checked Then
                PublicVar.SysMode = CODICE_INDNomeAlfaNum
            ElseIf RdBtnSbStandardBridetia.Checked Then
                PublicVar.SysMode = CODICE_StandardImmotec
            ElseIf RdBtnSbBridetiaInd.Checked Then
                PublicVar.SysMode = CODICE_INDNomeImmotec
            End If

            ' Under SIMPLEBUS the Standard, IndNome and Ind modes store the ComboBoxSimple index
            ' itself as Articolo, and LoadSettings reverses this by using Articolo as the index.
            ' The other modes translate the index through fixed tables. An index that no table
            ' lists, such as -1 with nothing selected, leaves Articolo unchanged.
            If RadioBtnSimpl.Checked Then
                If PublicVar.SysMode = STANDARD Then
                    PublicVar.Articolo = ComboBoxSimple.SelectedIndex()
                ElseIf PublicVar.SysMode = CODICE_INDNome Then
                    PublicVar.Articolo = ComboBoxSimple.SelectedIndex()
                ElseIf PublicVar.SysMode = CODICE_INDNoNome Then
                    PublicVar.Articolo = ComboBoxSimple.SelectedIndex()
                ElseIf PublicVar.SysMode = CODICE_INDNomeAlfaNum Then
                    ' ComboBoxCodAlfanum has a two-entry table: index 0 stores
                    ' Art3340_3342_AlfaNum and index 1 stores Art3360, the inverse of the matching
                    ' Select Case in LoadSettings.
                    Select Case ComboBoxCodAlfanum.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342_AlfaNum
                        Case 1 : PublicVar.Articolo = Art3360
                    End Select
                ElseIf PublicVar.SysMode = CODICE_INDNoNomeAlfaNum Then
                    Select Case ComboBoxCodAlfanum.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342_AlfaNum
                        Case 1 : PublicVar.Articolo = Art3360
                    End Select
                ElseIf PublicVar.SysMode = CODICE_INDNomeImmotec Then
                    ' ComboBoxSbBridetia indexes 0, 1 and 2 store Art3340_3342, Art3360 and
                    ' Art3451. Both Bridetia modes use this same table.
                    Select Case ComboBoxSbBridetia.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342
                        Case 1 : PublicVar.Articolo = Art3360
                        Case 2 : PublicVar.Articolo = Art3451
                    End Select
                ElseIf PublicVar.SysMode = CODICE_StandardImmotec Then
                    Select Case ComboBoxSbBridetia.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342
                        Case 1 : PublicVar.Articolo = Art3360
                        Case 2 : PublicVar.Articolo = Art3451
                    End Select
                End If
            ElseIf RadioBtnSbTop.Checked Then
                If PublicVar.SysMode = STANDARD Then
                    Select Case ComboBoxSbTop.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342
                        Case 1 : PublicVar.Articolo = Art3072_A
                        Case 2 : PublicVar.Articolo = Art3070_A
                        Case 3 : PublicVar.Articolo = Art1998_A
                        Case 4 : PublicVar.Articolo = Art3360
                        Case 5 : PublicVar.Articolo = Art3451
                        Case 6 : PublicVar.Articolo = Art3072_B
                        Case 7 : PublicVar.Articolo = Art3070_B
                    End Select

                ElseIf PublicVar.SysMode = CODICE_INDNome Then
                    Select Case ComboBoxSbTop.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342
                        Case 1 : PublicVar.Articolo = Art3072_A
                        Case 2 : PublicVar.Articolo = Art3070_A
                        Case 3 : PublicVar.Articolo = Art1998_A
                        Case 4 : PublicVar.Articolo = Art3360
                        Case 5 : PublicVar.Articolo = Art3451
                        Case 6 : PublicVar.Articolo = Art3072_B
                        Case 7 : PublicVar.Articolo = Art3070_B
                    End Select

                ElseIf PublicVar.SysMode = CODICE_INDNoNome Then
                    Select Case ComboBoxSbTop.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342
                        Case 1 : PublicVar.Articolo = Art3072_A
                        Case 2 : PublicVar.Articolo = Art3070_A
                        Case 3 : PublicVar.Articolo = Art1998_A
                        Case 4 : PublicVar.Articolo = Art3360
                        Case 5 : PublicVar.Articolo = Art3451
                        Case 6 : PublicVar.Articolo = Art3072_B
                        Case 7 : PublicVar.Articolo = Art3070_B
                    End Select
                ElseIf PublicVar.SysMode = CODICE_INDNomeAlfaNum Then
                    ' The alphanumeric modes use the same ComboBoxCodAlfanum table as under
                    ' SIMPLEBUS, whichever bus type is chosen.
                    Select Case ComboBoxCodAlfanum.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342_AlfaNum
                        Case 1 : PublicVar.Articolo = Art3360
                    End Select
                ElseIf PublicVar.SysMode = CODICE_INDNoNomeAlfaNum Then
                    Select Case ComboBoxCodAlfanum.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342_AlfaNum
                        Case 1 : PublicVar.Articolo = Art3360
                    End Select

                ElseIf PublicVar.SysMode = CODICE_INDNomeImmotec Then
                    Select Case ComboBoxSbBridetia.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342
                        Case 1 : PublicVar.Articolo = Art3360
                        Case 2 : PublicVar.Articolo = Art3451
                    End Select
                ElseIf PublicVar.SysMode = CODICE_StandardImmotec Then
                    Select Case ComboBoxSbBridetia.SelectedIndex
                        Case 0 : PublicVar.Articolo = Art3340_3342
                        Case 1 : PublicVar.Articolo = Art3360
                        Case 2 : PublicVar.Articolo = Art3451
                    End Select
                End If
            End If
        Else
            ' For COMELBUS the ComboBoxComel index is stored directly as Articolo. RadioButton1
            ' selects the 4-digit code, and any other state gives the 6-digit code.
            PublicVar.SysType = COMELBUS
            PublicVar.Articolo = ComboBoxComel.SelectedIndex
            If RadioButton1.Checked Then
                PublicVar.SysMode = CODICE_4DIGIT
            Else
                PublicVar.SysMode = CODICE_6DIGIT
            End If
        End If
        ' The checked state is stored even when LoadSettings left ChkBoxCancNomi disabled for the
        ' current article.
        If ChkBoxCancNomi.Checked Then
            PublicVar.UplMode = UPLwthCANC
        Else
            PublicVar.UplMode = UPLwthoCANC
        End If
        PublicVar.MultiDownload = CheckBoxMultiDown.Checked
        ' The ID is stored even when MultiDownload is off. It is read from the text: under Mono
        ' typed digits do not always reach Value.
        PublicVar.Ind232 = Math.Max(0, Math.Min(255, Val(NumericUpDown1.Text)))
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing port, mode or upload settings, and puts back the SysType that the bus
    ''' radio handlers may have changed. COMPort may already have been changed by CheckForPorts.
    ''' </summary>
    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnulla.Click
        PublicVar.SysType = OldSysType
        Me.Close()
    End Sub

    ''' <summary>
    ''' Decides which of COM1 to COM8 can be chosen and labels them, and looks on COM9 to COM60 for
    ''' the named device that the auto radio stands for. Status and Desc are indexed by port number,
    ''' so element 0 is never used. A port that no query reports keeps Status False, and its radio
    ''' is disabled.
    ''' </summary>
    Private Sub CheckForPorts()
        Dim i As Integer
        Dim Descr As String
        Dim Status(8) As Boolean
        Dim Desc(8) As String
        Dim TextDeviceStatus(22) As String
        TextDeviceStatus(0) = String.Empty
        TextDeviceStatus(1) = String.Empty
        TextDeviceStatus(2) = String.Empty
        TextDeviceStatus(3) = "Running/Full Power"
        TextDeviceStatus(4) = "Warning"
        TextDeviceStatus(5) = "In Test"
        TextDeviceStatus(6) = String.Empty
        TextDeviceStatus(7) = "Power Off"
        TextDeviceStatus(8) = "Off Line"
        TextDeviceStatus(9) = "Off Duty"
        TextDeviceStatus(10) = "Degraded"
        TextDeviceStatus(11) = "Not Installed"
        TextDeviceStatus(12) = "Install Error"
        TextDeviceStatus(13) = "Power Save - Unknown"
        TextDeviceStatus(14) = "Power Save - Low Power Mode"
        TextDeviceStatus(15) = "Power Save - Standby"
        TextDeviceStatus(16) = "Power Cycle"
        TextDeviceStatus(17) = "Power Save - Warning"
        TextDeviceStatus(18) = "Paused"
        TextDeviceStatus(19) = "Not Ready"
        TextDeviceStatus(20) = "Not Configured"
        TextDeviceStatus(21) = String.Empty
        TextDeviceStatus(22) = String.Empty
        TextDeviceStatus(21) = "Quiesced"

        Try
            Dim queryCollection As ManagementObjectCollection
            Dim mObject As ManagementObject

            ' RICHIEDE LE ANTE PORT PORTS=RITORNA LE RICHIESTE PER L'OGGETTO CON NOME COM E NUMERO=i
            queryCollection = New ManagementClass("Win32_SerialPort").GetInstances
            ' Each serial-port instance is tested against every number from 1 to 8. The closing
            ' parenthesis in the pattern keeps "(COM1)" from matching a name that contains
            ' "(COM10)", and CompareMethod.Text makes the match case-insensitive.
            For Each mObject In queryCollection
                i = 1
                Do
                    Descr = "(COM" + CStr(i) + ")"
                    If InStr(mObject("Name"), Descr, CompareMethod.Text) > 0 Then
                        ' Only the exact status text "OK" marks the port usable. Desc keeps the
                        ' description and status for the radio label.
                        If mObject("Status") = "OK" Then Status(i) = True Else Status(i) = False
                        Desc(i) = mObject("Description") + "  " + "Status: " + mObject("Status")
                    End If
                    i = i + 1
                Loop While i <= 8
            Next
            ' The PnP entity pass runs second. When both classes report the same port, the PnP
            ' entry's status and description replace the serial-port ones.
            queryCollection = New ManagementClass("Win32_PnPEntity").GetInstances
            For Each mObject In queryCollection
                i = 1
                Do
                    Descr = "(COM" + CStr(i) + ")"
                    If InStr(mObject("Name"), Descr, CompareMethod.Text) > 0 Then
                        If mObject("Status") = "OK" Then Status(i) = True Else Status(i) = False
                        Desc(i) = mObject("Description") + "  " + "Status: " + mObject("Status")
                    End If
                    i = i + 1
                Loop While i <= 8
                ' Ports 9 to 60 are searched only for the named device. Exit Do leaves just this
                ' inner loop, so the scan goes on with later entities, and a later match
                ' overwrites Art3360_Com and the radio text.
                i = 9
                Do
                    Descr = "(COM" + CStr(i) + ")"
                    If InStr(mObject("Name"), "Bravotro Digital Directory", CompareMethod.Text) > 0 And InStr(mObject("Name"), Descr, CompareMethod.Text) > 0 Then
                        Art3360_Com = i
                        RBAutoFind3360.Enabled = True
                        RBAutoFind3360.Text = "COM" + CStr(i) + " " + mObject("Description") + "  " + "Status: " + mObject("Status")
                        Exit Do
                    End If
                    i = i + 1
                Loop While i <= 60
            Next
        Catch exp As Exception
            ' Reached when any WMI call throws. Each of COM1 to COM8 is then judged only by
            ' whether Rs232 can open it at 9600 baud, 8 data bits, no parity and one stop bit. All
            ' eight Status values are overwritten, while Desc entries and any auto-radio change
            ' made before the exception are kept.
            Dim RsEx As New Rs232
            For i = 1 To 8
                Try
                    RsEx.Open(i, 9600, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)
                    RsEx.Close()
                    Status(i) = True
                Catch
                    ' Close runs on failure too, so the shared Rs232 object is closed before the
                    ' next port number is tried.
                    RsEx.Close()
                    Status(i) = False
                End Try
            Next
        End Try

        ' Each enabled radio gets two spaces and Desc appended to its current text. In the
        ' fallback path Desc is Nothing, which VB string concatenation treats as empty, so only
        ' the spaces are added.
        For i = 1 To 8
            If Status(i) Then
                Select Case i
                    Case 1 : RadioBtnCOM1.Enabled = True : RadioBtnCOM1.Text = RadioBtnCOM1.Text + "  " + Desc(i)
                    Case 2 : RadioBtnCOM2.Enabled = True : RadioBtnCOM2.Text = RadioBtnCOM2.Text + "  " + Desc(i)
                    Case 3 : RadioBtnCOM3.Enabled = True : RadioBtnCOM3.Text = RadioBtnCOM3.Text + "  " + Desc(i)
                    Case 4 : RadioBtnCOM4.Enabled = True : RadioBtnCOM4.Text = RadioBtnCOM4.Text + "  " + Desc(i)
                    Case 5 : RadioBtnCOM5.Enabled = True : RadioBtnCOM5.Text = RadioBtnCOM5.Text + "  " + Desc(i)
                    Case 6 : RadioBtnCOM6.Enabled = True : RadioBtnCOM6.Text = RadioBtnCOM6.Text + "  " + Desc(i)
                    Case 7 : RadioBtnCOM7.Enabled = True : RadioBtnCOM7.Text = RadioBtnCOM7.Text + "  " + Desc(i)
                    Case 8 : RadioBtnCOM8.Enabled = True : RadioBtnCOM8.Text = RadioBtnCOM8.Text + "  " + Desc(i)
                End Select
            Else
                Select Case i
                    Case 1 : RadioBtnCOM1.Enabled = False
                    Case 2 : RadioBtnCOM2.Enabled = False
                    Case 3 : RadioBtnCOM3.Enabled = False
                    Case 4 : RadioBtnCOM4.Enabled = False
                    Case 5 : RadioBtnCOM5.Enabled = False
                    Case 6 : RadioBtnCOM6.Enabled = False
                    Case 7 : RadioBtnCOM7.Enabled = False
                    Case 8 : RadioBtnCOM8.Enabled = False
                End Select
            End If
        Next
        ' If the stored port is not an enabled choice, the lowest enabled port from COM1 to COM8
        ' replaces it; for example, COMPort 3 with only COM2 and COM5 present becomes 2. A value
        ' above 8 is kept whenever the auto radio is enabled, even if it differs from Art3360_Com.
        ' If no radio is enabled, COMPort stays unchanged.
        If Not ((PublicVar.COMPort = 1 And RadioBtnCOM1.Enabled) Or (PublicVar.COMPort = 2 And RadioBtnCOM2.Enabled) Or (PublicVar.COMPort = 3 And RadioBtnCOM3.Enabled) Or (PublicVar.COMPort = 4 And RadioBtnCOM4.Enabled) Or (PublicVar.COMPort = 5 And RadioBtnCOM5.Enabled) Or (PublicVar.COMPort = 6 And RadioBtnCOM6.Enabled) Or (PublicVar.COMPort = 7 And RadioBtnCOM7.Enabled) Or (PublicVar.COMPort = 8 And RadioBtnCOM8.Enabled) Or (PublicVar.COMPort > 8 And RBAutoFind3360.Enabled)) Then
            If RadioBtnCOM1.Enabled Then
                PublicVar.COMPort = 1
            ElseIf RadioBtnCOM2.Enabled Then
                PublicVar.COMPort = 2
            ElseIf RadioBtnCOM3.Enabled Then
                PublicVar.COMPort = 3
            ElseIf RadioBtnCOM4.Enabled Then
                PublicVar.COMPort = 4
            ElseIf RadioBtnCOM5.Enabled Then
                PublicVar.COMPort = 5
            ElseIf RadioBtnCOM6.Enabled Then
                PublicVar.COMPort = 6
            ElseIf RadioBtnCOM7.Enabled Then
                PublicVar.COMPort = 7
            ElseIf RadioBtnCOM8.Enabled Then
                PublicVar.COMPort = 8
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies PublicVar into the controls. Checking radios here fires their CheckedChanged
    ''' handlers, so each block checks the bus radio first, then the mode radio, and only then sets
    ''' the combo index.
    ''' </summary>
    Private Sub LoadSettings()

        ' Values above 8 check the auto radio. Values below 1 match no case and leave every port
        ' radio unchecked.
        If PublicVar.COMPort < 9 Then
            Select Case PublicVar.COMPort
                Case 1 : RadioBtnCOM1.Checked = True
                Case 2 : RadioBtnCOM2.Checked = True
                Case 3 : RadioBtnCOM3.Checked = True
                Case 4 : RadioBtnCOM4.Checked = True
                Case 5 : RadioBtnCOM5.Checked = True
                Case 6 : RadioBtnCOM6.Checked = True
                Case 7 : RadioBtnCOM7.Checked = True
                Case 8 : RadioBtnCOM8.Checked = True
            End Select
        Else
            RBAutoFind3360.Checked = True
        End If
        If PublicVar.SysType = SIMPLEBUS Then
            ' Checking the bus radio runs its handler, which writes SysType before the mode
            ' radio's handler reads it to pick a combo.
            RadioBtnSimpl.Checked = True : RadioBtnSbTop.Checked = False : RadioBtnComelbus.Checked = False
            If PublicVar.SysMode = STANDARD Then
                ' The mode radio's handler resets the shown combo to index 0, so the stored index
                ' is assigned after the radio is checked. In Standard mode ChkBoxCancNomi is
                ' always enabled.
                RdBtnSbStandard.Checked = True
                ChkBoxCancNomi.Enabled = True
                ' Articolo must be a valid index into ComboSimplebus here, because ComboBox throws
                ' when SelectedIndex is out of range.
                ComboBoxSimple.SelectedIndex = PublicVar.Articolo
            ElseIf PublicVar.SysMode = CODICE_INDNome Then
                RdBtnSbIndNome.Checked = True
                ' In the SIMPLEBUS modes other than Standard, ChkBoxCancNomi is enabled only for
                ' Art3360, Art3340_3342 or Art3451.
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                ComboBoxSimple.SelectedIndex = PublicVar.Articolo
            ElseIf PublicVar.SysMode = CODICE_INDNoNome Then
                RdBtnSbInd.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                ComboBoxSimple.SelectedIndex = PublicVar.Articolo
            ElseIf PublicVar.SysMode = CODICE_INDNomeAlfaNum Then
                RdBtnSbCodIndAlfaNumNome.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                ' An Articolo outside the two listed codes matches no case and leaves the combo at
                ' the index the mode handler chose.
                Select Case PublicVar.Articolo
                    Case Art3340_3342_AlfaNum : ComboBoxCodAlfanum.SelectedIndex = 0
                    Case Art3360 : ComboBoxCodAlfanum.SelectedIndex = 1
                End Select
            ElseIf PublicVar.SysMode = CODICE_INDNoNomeAlfaNum Then
                RdBtnSbCodIndAlfaNum.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342_AlfaNum : ComboBoxCodAlfanum.SelectedIndex = 0
                    Case Art3360 : ComboBoxCodAlfanum.SelectedIndex = 1
                End Select
            ElseIf PublicVar.SysMode = CODICE_INDNomeImmotec Then
                RdBtnSbBridetiaInd.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342 : ComboBoxSbBridetia.SelectedIndex = 0
                    Case Art3360 : ComboBoxSbBridetia.SelectedIndex = 1
                    Case Art3451 : ComboBoxSbBridetia.SelectedIndex = 2
                End Select
            ElseIf PublicVar.SysMode = CODICE_StandardImmotec Then
                RdBtnSbStandardBridetia.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342 : ComboBoxSbBridetia.SelectedIndex = 0
                    Case Art3360 : ComboBoxSbBridetia.SelectedIndex = 1
                    Case Art3451 : ComboBoxSbBridetia.SelectedIndex = 2
                End Select
            End If
        ElseIf PublicVar.SysType = SIMPLEBUS_TOP Then
            RadioBtnSbTop.Checked = True : RadioBtnSimpl.Checked = False : RadioBtnComelbus.Checked = False
            If PublicVar.SysMode = STANDARD Then
                RdBtnSbStandard.Checked = True
                ChkBoxCancNomi.Enabled = True
                ' Inverse of the ComboBoxSbTop table in btnOK: each Articolo code is turned back
                ' into its list position.
                Select Case PublicVar.Articolo
                    Case Art3340_3342 : ComboBoxSbTop.SelectedIndex = 0
                    Case Art3072_A : ComboBoxSbTop.SelectedIndex = 1
                    Case Art3070_A : ComboBoxSbTop.SelectedIndex = 2
                    Case Art1998_A : ComboBoxSbTop.SelectedIndex = 3
                    Case Art3360 : ComboBoxSbTop.SelectedIndex = 4
                    Case Art3451 : ComboBoxSbTop.SelectedIndex = 5
                    Case Art3072_B : ComboBoxSbTop.SelectedIndex = 6
                    Case Art3070_B : ComboBoxSbTop.SelectedIndex = 7
                End Select
            ElseIf PublicVar.SysMode = CODICE_INDNome Then
                RdBtnSbIndNome.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342 : ComboBoxSbTop.SelectedIndex = 0
                    Case Art3072_A : ComboBoxSbTop.SelectedIndex = 1
                    Case Art3070_A : ComboBoxSbTop.SelectedIndex = 2
                    Case Art1998_A : ComboBoxSbTop.SelectedIndex = 3
                    Case Art3360 : ComboBoxSbTop.SelectedIndex = 4
                    Case Art3451 : ComboBoxSbTop.SelectedIndex = 5
                    Case Art3072_B : ComboBoxSbTop.SelectedIndex = 6
                    Case Art3070_B : ComboBoxSbTop.SelectedIndex = 7
                End Select
            ElseIf PublicVar.SysMode = CODICE_INDNoNome Then
                RdBtnSbInd.Checked = True
                ' With SIMPLEBUS_TOP, the Ind mode and both alphanumeric modes leave
                ' ChkBoxCancNomi disabled for Art3451, unlike the IndNome and Bridetia modes.
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342 : ComboBoxSbTop.SelectedIndex = 0
                    Case Art3072_A : ComboBoxSbTop.SelectedIndex = 1
                    Case Art3070_A : ComboBoxSbTop.SelectedIndex = 2
                    Case Art1998_A : ComboBoxSbTop.SelectedIndex = 3
                    Case Art3360 : ComboBoxSbTop.SelectedIndex = 4
                    Case Art3451 : ComboBoxSbTop.SelectedIndex = 5
                    Case Art3072_B : ComboBoxSbTop.SelectedIndex = 6
                    Case Art3070_B : ComboBoxSbTop.SelectedIndex = 7
                End Select
            ElseIf PublicVar.SysMode = CODICE_INDNomeAlfaNum Then
                RdBtnSbCodIndAlfaNumNome.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342_AlfaNum : ComboBoxCodAlfanum.SelectedIndex = 0
                    Case Art3360 : ComboBoxCodAlfanum.SelectedIndex = 1
                End Select
            ElseIf PublicVar.SysMode = CODICE_INDNoNomeAlfaNum Then
                RdBtnSbCodIndAlfaNum.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342_AlfaNum : ComboBoxCodAlfanum.SelectedIndex = 0
                    Case Art3360 : ComboBoxCodAlfanum.SelectedIndex = 1
                End Select
            ElseIf PublicVar.SysMode = CODICE_INDNomeImmotec Then
                RdBtnSbBridetiaInd.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342 : ComboBoxSbBridetia.SelectedIndex = 0
                    Case Art3360 : ComboBoxSbBridetia.SelectedIndex = 1
                    Case Art3451 : ComboBoxSbBridetia.SelectedIndex = 2
                End Select
            ElseIf PublicVar.SysMode = CODICE_StandardImmotec Then
                RdBtnSbStandardBridetia.Checked = True
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3451 Then ChkBoxCancNomi.Enabled = True Else ChkBoxCancNomi.Enabled = False
                Select Case PublicVar.Articolo
                    Case Art3340_3342 : ComboBoxSbBridetia.SelectedIndex = 0
                    Case Art3360 : ComboBoxSbBridetia.SelectedIndex = 1
                    Case Art3451 : ComboBoxSbBridetia.SelectedIndex = 2
                End Select
            End If
        Else
            ' Any SysType other than the two Simplebus values lands here. Only CODICE_6DIGIT
            ' checks RadioButton2, and every other SysMode checks RadioButton1, which btnOK then
            ' saves as CODICE_4DIGIT.
            RadioBtnComelbus.Checked = True : RadioBtnSbTop.Checked = False : RadioBtnSimpl.Checked = False
            ' The ComboBoxComel index is Articolo itself, the inverse of the assignment in btnOK.
            ComboBoxComel.SelectedIndex = PublicVar.Articolo
            If PublicVar.SysMode = CODICE_6DIGIT Then
                RadioButton2.Checked = True : RadioButton1.Checked = False
            Else
                RadioButton1.Checked = True : RadioButton2.Checked = False
            End If
        End If
        ' This is the same show/hide as in CheckBoxMultiDown_CheckedChanged. It is done directly
        ' here because setting Checked to the value it already has raises no CheckedChanged event.
        If PublicVar.MultiDownload Then
            CheckBoxMultiDown.Checked = True
            Label2.Enabled = True
            Label2.Visible = True
            NumericUpDown1.Enabled = True
            NumericUpDown1.Visible = True
        Else
            CheckBoxMultiDown.Checked = False
            Label2.Enabled = False
            Label2.Visible = False
            NumericUpDown1.Enabled = False
            NumericUpDown1.Visible = False
        End If
        ' The checked state is set separately from the Enabled state above, so a disabled box can
        ' still show as checked.
        If PublicVar.UplMode = UPLwthCANC Then
            ChkBoxCancNomi.Checked = True
        Else
            ChkBoxCancNomi.Checked = False
        End If
        ' NumericUpDown throws if Ind232 lies outside its Minimum and Maximum. btnOK clamps the
        ' value to 0 to 255 when it writes it.
        NumericUpDown1.Value = PublicVar.Ind232
    End Sub
#Region "Language Select"

    ''' <summary>
    ''' Sets captions from PublicVar's text arrays, each indexed by PublicVar.Language, which must
    ''' be a valid index for every array used. The COM1 to COM4 labels and the bus names are fixed
    ''' text.
    ''' </summary>
    Private Sub SelectLangSet()
        TabCOMSel.Text = "COM"
        RadioBtnCOM4.Text = "COM4"
        RadioBtnCOM3.Text = "COM3"
        RadioBtnCOM2.Text = "COM2"
        RadioBtnCOM1.Text = "COM1"
        RadioBtnSimpl.Text = "Simplebus"
        RadioBtnComelbus.Text = "Comelbus"
        btnOK.Text = "OK"

        GrpBoxCOM.Text = PublicVar.Text54(PublicVar.Language)

        TabModImp.Text = PublicVar.Text71(PublicVar.Language)
        GroupBox2.Text = PublicVar.Text91(PublicVar.Language)
        GroupBoxArticolo.Text = PublicVar.Text115(PublicVar.Language)
        RdBtnSbStandard.Text = PublicVar.Text6(PublicVar.Language)
        RdBtnSbInd.Text = PublicVar.Text7(PublicVar.Language)
        RdBtnSbCodIndAlfaNum.Text = PublicVar.Text106(PublicVar.Language)
        RdBtnSbIndNome.Text = PublicVar.Text109(PublicVar.Language)
        RdBtnSbCodIndAlfaNum.Text = PublicVar.Text110(PublicVar.Language)
        RdBtnSbCodIndAlfaNumNome.Text = PublicVar.Text111(PublicVar.Language)
        RdBtnSbStandardBridetia.Text = PublicVar.Text112(PublicVar.Language)
        RdBtnSbBridetiaInd.Text = PublicVar.Text113(PublicVar.Language)
        GroupBox1.Text = PublicVar.Text71(PublicVar.Language)
        TabUpl.Text = PublicVar.Text55(PublicVar.Language)
        GroupBox3.Text = PublicVar.Text73(PublicVar.Language)
        BtnAnnulla.Text = PublicVar.Text43(PublicVar.Language)
        Me.Text = PublicVar.Text53(PublicVar.Language)
        ChkBoxCancNomi.Text = PublicVar.Text56(PublicVar.Language)
        GroupBox4.Text = PublicVar.Text91(PublicVar.Language)

    End Sub
#End Region

    ''' <summary>
    ''' Runs both when the radio gains and when it loses its check, and only the gaining call acts.
    ''' SysType is written before ViewCorrectBoxSimplebus because the mode helpers branch on it.
    ''' </summary>
    Private Sub RadioBtnSimpl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioBtnSimpl.CheckedChanged
        If RadioBtnSimpl.Checked Then
            PublicVar.SysType = SIMPLEBUS
            GroupBox4.Visible = False
            GroupBox4.Enabled = False
            GroupBox2.Visible = True
            GroupBox2.Enabled = True
            ViewCorrectBoxSimplebus()
            ComboBoxComel.Visible = False
            ComboBoxComel.Enabled = False
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the mode group and every Simplebus combo, leaving only ComboBoxComel. The mode radios
    ''' keep their state for when a Simplebus type is chosen again.
    ''' </summary>
    Private Sub RadioBtnComelbus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioBtnComelbus.CheckedChanged
        If RadioBtnComelbus.Checked Then
            PublicVar.SysType = COMELBUS
            GroupBox2.Visible = False
            GroupBox2.Enabled = False
            GroupBox4.Visible = True
            GroupBox4.Enabled = True
            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False
            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False
            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
            ComboBoxComel.Visible = True
            ComboBoxComel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' ComboBoxSbTop is not hidden here. With SIMPLEBUS_TOP already stored, ViewCorrectBoxSimplebus
    ''' shows it for the Standard, Ind and IndNome modes and hides it for the others.
    ''' </summary>
    Private Sub RadioBtnSbTop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioBtnSbTop.CheckedChanged
        If RadioBtnSbTop.Checked Then
            PublicVar.SysType = SIMPLEBUS_TOP
            GroupBox4.Visible = False
            GroupBox4.Enabled = False
            GroupBox2.Visible = True
            GroupBox2.Enabled = True

            ViewCorrectBoxSimplebus()
            ComboBoxComel.Visible = False
            ComboBoxComel.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Showing or hiding the ID box does not change its value, and btnOK saves that value in either
    ''' state.
    ''' </summary>
    Private Sub CheckBoxMultiDown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMultiDown.CheckedChanged

        If CheckBoxMultiDown.Checked Then
            Label2.Enabled = True
            Label2.Visible = True
            NumericUpDown1.Enabled = True
            NumericUpDown1.Visible = True
        Else
            Label2.Enabled = False
            Label2.Visible = False
            NumericUpDown1.Enabled = False
            NumericUpDown1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each mode-radio handler forwards only when its own radio becomes checked, so a helper runs
    ''' once per mode change and not for the radio being cleared.
    ''' </summary>
    Private Sub RdBtnSbCodIndAlfaNum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbCodIndAlfaNum.CheckedChanged
        If RdBtnSbCodIndAlfaNum.Checked Then
            RdBtnSbCodIndAlfaNum_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbIndNome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbIndNome.CheckedChanged
        If RdBtnSbIndNome.Checked Then
            RdBtnSbIndNome_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbCodIndAlfaNumNome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbCodIndAlfaNumNome.CheckedChanged
        If RdBtnSbCodIndAlfaNumNome.Checked Then
            RdBtnSbCodIndAlfaNumNome_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbBridetia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbStandardBridetia.CheckedChanged
        If RdBtnSbStandardBridetia.Checked Then
            RdBtnSbBridetia_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbBridetiaInd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbBridetiaInd.CheckedChanged
        If RdBtnSbBridetiaInd.Checked Then
            RdBtnSbBridetiaInd_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbStandard.CheckedChanged
        If RdBtnSbStandard.Checked Then
            RdBtnSbStandard_Checked_True()
        End If
    End Sub

    Private Sub RdBtnSbInd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnSbInd.CheckedChanged
        If RdBtnSbInd.Checked Then
            RdBtnSbInd_Checked_True()
        End If
    End Sub

    ''' <summary>
    ''' Both Simplebus types use ComboBoxCodAlfanum for this mode, reset to index 0, which discards
    ''' any earlier pick. Under COMELBUS nothing changes. The Items.Count test keeps an empty list
    ''' from throwing when index 0 is assigned.
    ''' </summary>
    Private Sub RdBtnSbCodIndAlfaNum_Checked_True()
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
            ComboBoxCodAlfanum.Visible = True
            ComboBoxCodAlfanum.Enabled = True
            If ComboBoxCodAlfanum.Items.Count > 0 Then ComboBoxCodAlfanum.SelectedIndex = 0

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False

            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' SIMPLEBUS shows ComboBoxSimple, and any other SysType, SIMPLEBUS_TOP included, shows
    ''' ComboBoxSbTop. Either way the shown combo goes back to index 0.
    ''' </summary>
    Private Sub RdBtnSbIndNome_Checked_True()
        If PublicVar.SysType = SIMPLEBUS Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = True
            ComboBoxSimple.Enabled = True
            If ComboBoxSimple.Items.Count > 0 Then ComboBoxSimple.SelectedIndex = 0

            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        Else
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False

            ComboBoxSbTop.Visible = True
            ComboBoxSbTop.Enabled = True
            If ComboBoxSbTop.Items.Count > 0 Then ComboBoxSbTop.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The combo handling is the same as in RdBtnSbCodIndAlfaNum_Checked_True. The two alphanumeric
    ''' modes differ only in the SysMode that btnOK stores.
    ''' </summary>
    Private Sub RdBtnSbCodIndAlfaNumNome_Checked_True()
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
            ComboBoxCodAlfanum.Visible = True
            ComboBoxCodAlfanum.Enabled = True
            If ComboBoxCodAlfanum.Items.Count > 0 Then ComboBoxCodAlfanum.SelectedIndex = 0

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False

            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Both Bridetia modes share ComboBoxSbBridetia and the same index table in btnOK.
    ''' </summary>
    Private Sub RdBtnSbBridetia_Checked_True()
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False

            ComboBoxSbBridetia.Visible = True
            ComboBoxSbBridetia.Enabled = True
            If ComboBoxSbBridetia.Items.Count > 0 Then ComboBoxSbBridetia.SelectedIndex = 0

            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Identical to RdBtnSbBridetia_Checked_True: the Ind variant uses the same combo and reset.
    ''' </summary>
    Private Sub RdBtnSbBridetiaInd_Checked_True()
        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False

            ComboBoxSbBridetia.Visible = True
            ComboBoxSbBridetia.Enabled = True
            If ComboBoxSbBridetia.Items.Count > 0 Then ComboBoxSbBridetia.SelectedIndex = 0

            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same branch rule as RdBtnSbIndNome_Checked_True: only SIMPLEBUS gets
    ''' ComboBoxSimple.
    ''' </summary>
    Private Sub RdBtnSbStandard_Checked_True()
        If PublicVar.SysType = SIMPLEBUS Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = True
            ComboBoxSimple.Enabled = True
            If ComboBoxSimple.Items.Count > 0 Then ComboBoxSimple.SelectedIndex = 0

            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        Else
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False

            ComboBoxSbTop.Visible = True
            ComboBoxSbTop.Enabled = True
            If ComboBoxSbTop.Items.Count > 0 Then ComboBoxSbTop.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Uses the same branch rule as the Standard helper, so the Ind mode shares ComboBoxSimple or
    ''' ComboBoxSbTop with it.
    ''' </summary>
    Private Sub RdBtnSbInd_Checked_True()
        If PublicVar.SysType = SIMPLEBUS Then
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = True
            ComboBoxSimple.Enabled = True
            If ComboBoxSimple.Items.Count > 0 Then ComboBoxSimple.SelectedIndex = 0

            ComboBoxSbTop.Visible = False
            ComboBoxSbTop.Enabled = False
        Else
            ComboBoxCodAlfanum.Visible = False
            ComboBoxCodAlfanum.Enabled = False

            ComboBoxSbBridetia.Visible = False
            ComboBoxSbBridetia.Enabled = False

            ComboBoxSimple.Visible = False
            ComboBoxSimple.Enabled = False

            ComboBoxSbTop.Visible = True
            ComboBoxSbTop.Enabled = True
            If ComboBoxSbTop.Items.Count > 0 Then ComboBoxSbTop.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs the helper for whichever mode radio is checked, after a bus-type change has rewritten
    ''' SysType. If none is checked, the combos keep their current visibility. The helper resets its
    ''' combo to index 0, so switching bus type drops the article choice.
    ''' </summary>
    Private Sub ViewCorrectBoxSimplebus()
        If RdBtnSbCodIndAlfaNum.Checked Then
            RdBtnSbCodIndAlfaNum_Checked_True()
        End If

        If RdBtnSbIndNome.Checked Then
            RdBtnSbIndNome_Checked_True()
        End If
        If RdBtnSbCodIndAlfaNumNome.Checked Then
            RdBtnSbCodIndAlfaNumNome_Checked_True()
        End If
        If RdBtnSbStandardBridetia.Checked Then
            RdBtnSbBridetia_Checked_True()
        End If
        If RdBtnSbBridetiaInd.Checked Then
            RdBtnSbBridetiaInd_Checked_True()
        End If
        If RdBtnSbStandard.Checked Then
            RdBtnSbStandard_Checked_True()
        End If
        If RdBtnSbInd.Checked Then
            RdBtnSbInd_Checked_True()
        End If
    End Sub
    ''' <summary>
    ''' Shows ComboBoxSbTop alone at index 0 and hides every other article combo, ComboBoxComel
    ''' included, without looking at the mode radios or SysType.
    ''' </summary>
    Private Sub ViewCorrectBoxSimplebusTop()

        ComboBoxComel.Visible = False
        ComboBoxComel.Enabled = False

        ComboBoxSimple.Visible = False
        ComboBoxSimple.Enabled = False

        ComboBoxCodAlfanum.Visible = False
        ComboBoxCodAlfanum.Enabled = False

        ComboBoxSbBridetia.Visible = False
        ComboBoxSbBridetia.Enabled = False

        ComboBoxSbTop.Visible = True
        ComboBoxSbTop.Enabled = True
        If ComboBoxSbTop.Items.Count > 0 Then ComboBoxSbTop.SelectedIndex = 0

    End Sub

End Class
