''' <summary>
''' Sends a names list, a password list or a set of operator messages from the program's in-memory
''' tables to a module on a serial port, one framed record at a time. btnDwld_Click drives the
''' sequence: CheckComm opens the port and sends the download request, WaitAnswer reads each
''' three-byte reply, the Send methods transmit frames built by the Read and Adj helpers, and
''' EndDownload ends the session. When the module reports that it already holds data and the user
''' agrees to erase it, DoEraseRubr, EndEraseRubr and DoDownload run before the records are sent.
''' Shared flags such as EraseRubr, EndTX, TxOK, timeoutPort and DoInitRubrica carry state between
''' these methods and the port events, so the calls must keep this order.
''' </summary>
Public Class frmDwld
    ''' <summary>
    ''' Length of the frame that WaitNameStringForErase reads during the fallback erase; WaitCfg
    ''' sets it to 24, 27 or 30 from the configuration byte the module reports, so WaitCfg must
    ''' succeed before that read.
    ''' </summary>
    Public nByteRx As Byte
    ' Frames go out as the characters STX ... ETX; the PublicVar constants are numbers.
    Private Const STX As String = ChrW(2)
    ''' <summary>
    ''' Also sent on its own: CheckComm sends it ahead of the request for one SysType when
    ''' MultiDownload is set, and EndEraseRubr sends it when its pause raises an exception.
    ''' </summary>
    Private Const ETX As String = ChrW(3)
    ''' <summary>
    ''' Serial link used by every method here; its TxCompleted event sets TxOK, which SendString
    ''' waits on after each character, and its IsOpen state tells btnDwld_Click and btnAnnulla_Click
    ''' whether a session is still running.
    ''' </summary>
    Friend WithEvents CommPort As Rs232 = New Rs232

    ''' <summary>
    ''' Runs the whole session and stops at the first step that returns False; each failing step has
    ''' already shown its own message and closed the port. The guard parses as (nRecord &lt;=
    ''' MaxNOMI And GestNames) Or (dtPwd.Count &lt;= MaxPassword And GestPasswords) Or GestAdvanced,
    ''' because And binds tighter than Or; for example GestNames with nRecord one above MaxNOMI
    ''' fails the guard and falls through to the warning at the end.
    ''' </summary>
    Private Sub btnDwld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDwld.Click
        ' Cleared before sending so that a cancel pressed in an earlier session does not stop the
        ' row loops in SendDatasetRows and SendDatasetPwdRows at their first acknowledged row.
        EndTX = False

        '-----------------------------------------------------
        'caricamento del database in memoria dalla pen drive
        '
        If nRecord <= MaxNOMI And GestNames Or _
           dtPwd.Count <= MaxPassword And GestPasswords Or _
           GestAdvanced Then
            'check periferica
            If Me.CheckComm = Nothing Then Exit Sub

            ' EraseRubr comes from the WaitAnswer call inside CheckComm and is True only when the
            ' module said it already holds data and the user answered Yes; WaitAnswer resets it on
            ' every call, so it has to be read here, before any other wait.
            If Not EraseRubr Then
                ' WaitAnswer closed the port if the module asked to be erased and the answer was No.
                If Not CommPort.IsOpen Then Exit Sub
                ' Names take precedence over passwords, and passwords over advanced messages, when
                ' more than one Gest flag is set; CheckComm picks its request command in the same
                ' order.
                If GestNames Then
                    'dwnl database
                    If Me.SendDatasetRows = Nothing Then Exit Sub
                    'fine download e chiusura
                    If Me.EndDownload = Nothing Then Exit Sub

                    'caricamento avvenuto
                    CommPort.Close()
                    ' Label2 and a message box report success with the same text once the port is
                    ' closed.
                    Me.Label2.Text = Text41(Language)
                    MsgBox(Text41(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                    Me.btnDwld.Visible = False
                    Me.btnDwld.Enabled = False
                    ' With the port closed, btnAnnulla_Click treats a press of this relabelled OK
                    ' button as Cancel and closes the dialog; moving it to where btnDwld was
                    ' leaves one visible button in the same place.
                    Me.btnAnnulla.Text = "OK"
                    Me.btnAnnulla.Top = Me.btnDwld.Top
                    Me.btnAnnulla.Left = Me.btnDwld.Left
                    Me.btnAnnulla.Focus()
                ElseIf GestPasswords Then
                    'dwnl database PWD
                    If Me.SendDatasetPwdRows = Nothing Then Exit Sub
                    'fine download e chiusura
                    If Me.EndDownload = Nothing Then Exit Sub

                    'caricamento avvenuto
                    CommPort.Close()
                    Me.Label2.Text = Text41(Language)
                    MsgBox(Text41(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                    Me.btnDwld.Visible = False
                    Me.btnDwld.Enabled = False
                    Me.btnAnnulla.Text = "OK"
                    Me.btnAnnulla.Top = Me.btnDwld.Top
                    Me.btnAnnulla.Left = Me.btnDwld.Left
                    Me.btnAnnulla.Focus()
                ElseIf GestAdvanced Then
                    'dwnl operator message database
                    If Me.SendAdvancedParams = Nothing Then Exit Sub
                    'fine download e chiusura
                    If Me.EndDownload = Nothing Then Exit Sub

                    'caricamento avvenuto
                    CommPort.Close()
                    Me.Label2.Text = Text41(Language)
                    MsgBox(Text41(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                    Me.btnDwld.Visible = False
                    Me.btnDwld.Enabled = False
                    Me.btnAnnulla.Text = "OK"
                    Me.btnAnnulla.Top = Me.btnDwld.Top
                    Me.btnAnnulla.Left = Me.btnDwld.Left
                    Me.btnAnnulla.Focus()
                End If
            Else
                'cancellazione rubrica
                If Me.DoEraseRubr = Nothing Then Exit Sub
                ' EndEraseRubr only clears the input buffer when the init command was
                ' acknowledged; otherwise it pauses five seconds before the next step.
                If Me.EndEraseRubr = Nothing Then Exit Sub

                'download database dalla pen drive
                If Me.DoDownload = Nothing Then Exit Sub

                'caricamento   in modalita nomi
                If GestNames Then
                    'dwnl database
                    If Me.SendDatasetRows = Nothing Then Exit Sub
                    'fine download e chiusura
                    If Me.EndDownload = Nothing Then Exit Sub

                    'caricamento avvenuto
                    CommPort.Close()
                    Me.Label2.Text = Text41(Language)
                    MsgBox(Text41(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                    Me.btnDwld.Visible = False
                    Me.btnDwld.Enabled = False
                    Me.btnAnnulla.Text = "OK"
                    Me.btnAnnulla.Top = Me.btnDwld.Top
                    Me.btnAnnulla.Left = Me.btnDwld.Left
                    Me.btnAnnulla.Focus()
                    'caricameto in modalita pwd
                ElseIf GestPasswords Then
                    'dwnl database PWD
                    If Me.SendDatasetPwdRows = Nothing Then Exit Sub
                    'fine download e chiusura
                    If Me.EndDownload = Nothing Then Exit Sub

                    'caricamento avvenuto
                    CommPort.Close()
                    Me.Label2.Text = Text41(Language)
                    MsgBox(Text41(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                    Me.btnDwld.Visible = False
                    Me.btnDwld.Enabled = False
                    Me.btnAnnulla.Text = "OK"
                    Me.btnAnnulla.Top = Me.btnDwld.Top
                    Me.btnAnnulla.Left = Me.btnDwld.Left
                    Me.btnAnnulla.Focus()
                End If
            End If
        Else
            ' Reached only when the record-count guard fails for names or passwords; GestAdvanced
            ' always passes the guard, and with no Gest flag set no message appears.
            If GestNames Then
                MsgBox(Text31(Language), MsgBoxStyle.Exclamation, System.Windows.Forms.Application.ProductName)
            ElseIf GestPasswords Then
                MsgBox(Text129(Language), MsgBoxStyle.Exclamation, System.Windows.Forms.Application.ProductName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the port and sends the download request, returning True when the module acknowledges
    ''' or answers with a not-empty code. On every False path the port is closed or was never
    ''' opened. Nothing assigned to the Boolean result means False.
    ''' </summary>
    Private Function CheckComm() As Boolean
        Dim strBufferTx As String
        Dim strRecord, strInd As String
        Dim nAnswer As Byte

        ' With no Gest flag there is no command to send, so the function returns False before
        ' touching the port.
        If GestNames Then
            strRecord = CMD_DWNL  'cmd caricamento da pen drive
        ElseIf GestPasswords Then
            strRecord = CMD_DWNL_PWD  'cmd caricamento da pen drive
        ElseIf GestAdvanced Then
            strRecord = CMD_DWNL_ADV  'cmd caricamento da pen drive
        Else
            Return Nothing
        End If

        Me.Label2.Text = Text38(Language)
        Threading.Thread.Sleep(100)

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'nuova versione
            If MultiDownload Then  'memorizzati su piu porte
                ' Ind232 in hex, padded to two digits, selects the module port; for example Ind232
                ' = 10 gives "A", then "0A", and this branch makes the address field "0A0".
                strInd = Hex(Ind232)
                If Len(strInd) = 1 Then strInd = "0" + strInd
            Else                    'memorizzato sulla porta 1
                strInd = "00"
            End If
            strInd = strInd + "0"

        Else
            'nuova versione
            If MultiDownload Then  'memorizzati su piu porte
                strInd = Hex(Ind232)
                If Len(strInd) = 1 Then strInd = "0" + strInd
            Else                    'memorizzato sulla porta 1
                strInd = "00"
            End If

            ' On the other SysType a leading digit follows SysMode and three zeros close the
            ' field; for example Ind232 = 3 with MultiDownload and CODICE_6DIGIT gives "03", then
            ' "103", then "103000".
            If SysMode = CODICE_6DIGIT Then 'cmd caricamento rubrica con codici indirizzo
                strInd = "1" + strInd
            Else 'cmd caricamento rubrica senza codici indirizzo
                strInd = "0" + strInd
            End If

            strInd = strInd + "000"
        End If

        ' The request frame is STX, the command chosen above, the address field and ETX;
        ' SendString writes it one character at a time.
        strBufferTx = STX + strRecord + strInd + ETX

        Try
            ' Opens COMPort at 9600 baud, 8 data bits, no parity and one stop bit; Open can leave
            ' the port closed without raising, which the next test handles, while exceptions go to
            ' the Catch.
            CommPort.Open(COMPort, 9600, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)
            If Not CommPort.IsOpen Then
                CheckComm = Nothing
                Me.Label2.Text = Text39(Language)
                ' Only the cancel button stays usable, so the user can close the dialog after the
                ' failure.
                Me.btnAnnulla.Enabled = True
                Me.btnDwld.Enabled = Nothing
                Exit Function
            End If
            ' RTS starts low; SendString lowers it while writing each frame and raises it 25 ms
            ' after the last character.
            CommPort.Rts = Nothing
            ' Receive timeout for the normal session; DoEraseRubr and EndEraseRubr change it for
            ' their own steps.
            CommPort.Timeout = 2000 'impostazione del timeout di ricezione
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, System.Windows.Forms.Application.ProductName)
            CommPort.Close()
            CheckComm = Nothing
            Exit Function
        End Try

        'verifica del saluto di inizio collegamento
        If SysType = COMELBUS And MultiDownload Then
            SendString(ETX)  'invio del carattere di fine comunicazione
            ' Gives the module one second between the lone ETX and the request.
            Threading.Thread.Sleep(1000)
        End If

        SendString(strBufferTx)  'risposta

        'check della comunicazione
        nAnswer = WaitAnswer() 'risposta
        If nAnswer = 255 Then   'risposta valida dalla periferica
            CheckComm = True
        ElseIf nAnswer = Nothing Then   'errore di comunicazione
            ' False means a NACK or no valid reply before timeoutPort was set; the port is closed
            ' and Label2 shows the failure.
            CheckComm = Nothing
            CommPort.Close()
            Me.Label2.Text = Text39(Language)
            MsgBox(Text35(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
        ElseIf nAnswer = 7 Then 'errore di richiesta caricamento
            CheckComm = Nothing
            CommPort.Close()                            'timeout nella comunicazione
        End If
    End Function


    ''' <summary>
    ''' Waits for one three-byte reply, STX then a code then ETX, and returns True for ACK or either
    ''' not-empty code, False for NACK or when timeoutPort becomes non-zero first. Bytes are read
    ''' one per pass into cb, and every pass rescans cb for the first STX and copies from there into
    ''' strBufferRx, so bytes before STX are skipped. DoEvents on each pass keeps the form
    ''' responding, which is how a cancel click can set EndTX while rows are being sent.
    ''' </summary>
    Private Function WaitAnswer() As Boolean
        Dim i As Integer
        Dim nByte As Byte
        Dim nPos As Integer

        ' Both shared flags are cleared on entry, so EraseRubr only reflects the reply to the
        ' latest call and a timeout left from an earlier wait cannot end this one at once.
        timeoutPort = Nothing
        EraseRubr = Nothing

        ' Log of up to 100 received bytes; i never passes 100, and once it reaches 100 the Else
        ' branch below discards input in blocks of 10 until the timeout.
        Dim cb(0 To 100) As Integer
        i = 0

        Dim strBufferRx(0 To 100) As Integer
        nPos = 0

        'attesa della risposta
        While timeoutPort = Nothing

            System.Windows.Forms.Application.DoEvents()
            If i < 100 Then
                'lettura di 1 carattere alla volta 
                If CommPort.Read(1) <> -1 Then
                    cb(i) = CommPort.InputStream(0)
                    i = i + 1
                End If

                ' Worked example: cb holds x, STX, ACK, ETX with i = 4; the scan stops at j = 1
                ' and k runs 0 to 3, copying STX, ACK, ETX and the unfilled cb(4) into
                ' strBufferRx(0..3), so the ACK test below succeeds.
                For j As Integer = 0 To i - 1
                    If cb(j) = PublicVar.STX Then
                        nPos = 0
                        For k As Integer = 0 To i - j
                            strBufferRx(k) = cb(j + k)
                            nPos = nPos + 1
                        Next
                        Exit For
                    End If
                Next

                ' strBufferRx keeps what earlier passes copied and starts as zeros, so the wait
                ' ends only once a copied ETX sits at index 2; the code at index 1 then decides
                ' the result.
                If strBufferRx(2) = PublicVar.ETX Then
                    If strBufferRx(1) = ACK Then  'risposta ok dalla periferica
                        WaitAnswer = True
                        Exit While
                    ElseIf strBufferRx(1) = NACK Then  'risposta di errore dalla periferica
                        ' NACK returns False; DoEraseRubr takes that as its cue for the fallback
                        ' erase, and the other callers report a failure.
                        WaitAnswer = Nothing
                        Exit While
                    ElseIf strBufferRx(1) = NoEMPTY Then
                        ' The port is closed before the question; on Yes, btnDwld_Click sees
                        ' EraseRubr and DoEraseRubr reopens the port, on No it sees the closed
                        ' port and stops.
                        CommPort.Close()
                        nByte = MsgBox(Text88(Language), MsgBoxStyle.YesNo, System.Windows.Forms.Application.ProductName)
                        If nByte = MsgBoxResult.Yes Then
                            EraseRubr = True
                            WaitAnswer = True
                            Exit While
                        Else
                            WaitAnswer = True
                            Exit While
                        End If
                    ElseIf strBufferRx(1) = NoEMPTY2 Then
                        CommPort.Close()
                        nByte = MsgBox(Text88(Language), MsgBoxStyle.YesNo, System.Windows.Forms.Application.ProductName)
                        If nByte = MsgBoxResult.Yes Then
                            EraseRubr = True
                            WaitAnswer = True
                            Exit While
                        Else
                            WaitAnswer = True
                            Exit While
                        End If
                    End If

                End If
            Else                            'svuotamento del buffer RX
                ' Once cb is full this only drains input; the wait then ends when timeoutPort is
                ' set and returns False.
                CommPort.Read(10)
            End If
        End While

        ' Cleared again on exit so the next wait starts without a pending timeout.
        timeoutPort = Nothing
    End Function

    ''' <summary>
    ''' Sends the end command, framed like a request with address "000", and waits for the reply;
    ''' True lets btnDwld_Click close the port and report success, while False has already closed it
    ''' here.
    ''' </summary>
    Private Function EndDownload() As Boolean
        Dim strBufferTx As String
        Dim strRecord As String
        Dim strInd As String

        strRecord = CMD_FINE  'cmd fine caricamento rubrica
        strInd = "000"
        strBufferTx = STX + strRecord + strInd + ETX

        SendString(strBufferTx)  'risposta

        If WaitAnswer() Then
            EndDownload = True
        Else                   'errore periferica
            EndDownload = Nothing
            CommPort.Close()
            Me.Label2.Text = Text39(Language)
            MsgBox(Text39(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
            Exit Function
        End If
    End Function


    ''' <summary>
    ''' Sends each row of dtName as one frame and waits for its reply before the next, so the module
    ''' paces the transfer. A failed reply closes the port and returns False at once. A cancel sets
    ''' EndTX, which is checked only after the current row is acknowledged, and the function still
    ''' returns True, so btnDwld_Click goes on to EndDownload and the success message with the rows
    ''' sent so far.
    ''' </summary>
    Private Function SendDatasetRows() As Boolean
        Dim strRecord As String
        Dim nRecLetti As Short

        nRecLetti = 1

        Me.btnAnnulla.Enabled = True
        Me.btnDwld.Enabled = True
        Me.ProgressBar1.Enabled = True
        ' The bar counts from 1 like nRecLetti, so after the n-th acknowledged row it shows n of
        ' dtName.Count.
        Me.ProgressBar1.Minimum = 1
        Me.ProgressBar1.Maximum = dtName.Count
        Me.ProgressBar1.Visible = True
        Me.btnAnnulla.Focus()

        For Each row As DSTypedNames.NameRow In dtName.Rows
            ' A detached row ends the transfer early; the rows after it are not sent and the
            ' function still returns True.
            If row.RowState = DataRowState.Detached Then
                Exit For
            End If
            strRecord = ReadDatasetRow(row)  'lettura record 
            SendString(strRecord)
            If WaitAnswer() Then        'se risposta dalla periferica ok
                Me.ProgressBar1.Value = nRecLetti
                If EndTX = True Then Exit For
                nRecLetti = nRecLetti + 1
            Else                   'errore periferica
                Me.Label2.Text = Text39(Language)
                MsgBox(Text39(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                SendDatasetRows = Nothing
                CommPort.Close()
                Exit Function
            End If
        Next

        SendDatasetRows = True
    End Function

    ''' <summary>
    ''' Same pacing, cancel and failure rules as SendDatasetRows, over dtPwd with frames from
    ''' ReadDatasetPwdRow; Label2 shows a running count here because ReadDatasetPwdRow, unlike
    ''' ReadDatasetRow, does not write to it.
    ''' </summary>
    Private Function SendDatasetPwdRows() As Boolean
        Dim strRecord As String
        Dim nRecLetti As Short

        nRecLetti = 1

        Me.btnAnnulla.Enabled = True
        Me.btnDwld.Enabled = True
        Me.ProgressBar1.Enabled = True
        Me.ProgressBar1.Minimum = 1
        Me.ProgressBar1.Maximum = dtPwd.Count
        Me.ProgressBar1.Visible = True
        Me.btnAnnulla.Focus()

        For Each row As DSTypedPassword.PasswordRow In dtPwd.Rows
            If row.RowState = DataRowState.Detached Then
                Exit For
            End If
            strRecord = ReadDatasetPwdRow(row)  'lettura record 
            SendString(strRecord)
            Me.Label2.Text = Text119(Language) + ": " + CStr(nRecLetti)
            If WaitAnswer() Then        'se risposta dalla periferica ok
                Me.ProgressBar1.Value = nRecLetti
                If EndTX = True Then Exit For
                nRecLetti = nRecLetti + 1
            Else                   'errore periferica
                Me.Label2.Text = Text39(Language)
                MsgBox(Text39(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                SendDatasetPwdRows = Nothing
                CommPort.Close()
                Exit Function
            End If
        Next

        SendDatasetPwdRows = True
    End Function


    ''' <summary>
    ''' Sends up to four message frames in the fixed order welcome, insert code, scroll names and
    ''' find name, skipping any slot whose text is empty, and waits for a reply after each frame
    ''' sent. Unlike the row senders it never checks EndTX, so cancel has no effect during this
    ''' loop.
    ''' </summary>
    Private Function SendAdvancedParams() As Boolean
        Dim strRecord As String
        Dim nRecLetti As Short
        Dim nRecSend As Boolean
        ' Local count, separate from the nRecord that btnDwld_Click tests; it ends as the slot
        ' number of the last non-empty message, not as the number of messages.
        Dim nRecord As Integer

        nRecLetti = 1
        nRecSend = Nothing

        nRecord = 0
        Me.btnAnnulla.Enabled = True
        Me.btnDwld.Enabled = True
        ' Example: with only the welcome and scroll-names texts set, nRecord becomes 1 and then 3,
        ' so the bar runs 0 to 3 and reaches its end when slot 3 is acknowledged.
        If WelcomeMsgStr.Length > 0 Then
            nRecord = 1
        End If
        If InsertCodeMsgStr.Length > 0 Then
            nRecord = 2
        End If
        If ScrollNamesMsgStr.Length > 0 Then
            nRecord = 3
        End If
        If FindNameMsgStr.Length > 0 Then
            nRecord = 4
        End If

        Me.ProgressBar1.Enabled = True
        Me.ProgressBar1.Minimum = Nothing
        Me.ProgressBar1.Maximum = nRecord
        Me.ProgressBar1.Visible = True
        Me.btnAnnulla.Focus()

        nRecLetti = 1
        Do
            Select Case nRecLetti
                Case 1
                    If WelcomeMsgStr.Length > 0 Then
                        strRecord = ReadWelcomeMsg() 'lettura record 
                        SendString(strRecord)
                        nRecSend = True
                    End If
                Case 2
                    If InsertCodeMsgStr.Length > 0 Then
                        strRecord = ReadInsertCodeMsg() 'lettura record msg insert code
                        SendString(strRecord)
                        nRecSend = True
                    End If
                Case 3
                    If ScrollNamesMsgStr.Length > 0 Then
                        strRecord = ReadScrollNamesMsg() 'lettura record msg scroll names
                        SendString(strRecord)
                        nRecSend = True
                    End If
                Case 4
                    If FindNameMsgStr.Length > 0 Then
                        strRecord = ReadFindNameMsg() 'lettura record msg find name
                        SendString(strRecord)
                        nRecSend = True
                    End If
            End Select


            ' nRecSend marks that this pass sent a frame; it is reset before waiting so an empty
            ' slot on the next pass does not wait again.
            If nRecSend = True Then
                nRecSend = Nothing
                Me.Label2.Text = Text120(Language) + ": " + CStr(nRecLetti)
                If WaitAnswer() Then        'se risposta dalla periferica ok
                    ' The bar value is the slot number, so skipped slots make it jump.
                    Me.ProgressBar1.Value = nRecLetti
                Else                   'errore periferica
                    Me.Label2.Text = Text39(Language)
                    MsgBox(Text39(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                    SendAdvancedParams = Nothing
                    CommPort.Close()
                    Exit Function
                End If
            End If
            nRecLetti = nRecLetti + 1
        Loop While nRecLetti <= 4

        ' With every text empty the bar runs 0 to 0, no frame is sent and the result is True.
        SendAdvancedParams = True
    End Function


    ''' <summary>
    ''' Builds one name frame from a row according to SysType and SysMode: STX, a command, the code
    ''' padded to four digits, the name fitted to MaxCaratteri, then, by mode, a 6-character
    ''' address, a key character and, for the TOP variant only, a 3-digit plot, then ETX. drv is
    ''' late bound, so the column names used below must exist in the row. A SysMode matching no Case
    ''' returns strBufferTx as initialized, with no frame.
    ''' </summary>
    Private Function ReadDatasetRow(ByVal drv As Object) As String
        Dim strBufferTx As String
        Dim strRecord, strCodiceInd As String
        Dim strUtente As String

        strBufferTx = ""
        strUtente = ""

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'nuova versione
            Select Case SysMode
                Case CODICE_INDNome
                    strUtente = AdjName(drv("Utente"))
                    Dim strCodice As String = AdjCode(drv("Codice"))
                    Dim strPlot As String
                    strCodiceInd = AdjCodeInd(drv("CodiceInd"))
                    strRecord = CMD_NOME

                    ' Only the TOP variant appends the plot field; the other type sends the frame
                    ' without it.
                    If SysType = SIMPLEBUS_TOP Then
                        strPlot = AdjPlotSbTop(drv("Plot"))
                    Else
                        strPlot = ""
                    End If

                    strBufferTx = STX + strRecord + strCodice + strUtente + _
                                  strCodiceInd + strPlot + _
                                  ETX

                ' Same layout as the case above with the no-name command; the Utente column is not
                ' read, and AdjName still supplies a name field of MaxCaratteri characters.
                Case CODICE_INDNoNome
                    strUtente = AdjName("")
                    Dim strCodice As String = AdjCode(drv("Codice"))
                    Dim strPlot As String
                    strCodiceInd = AdjCodeInd(drv("CodiceInd"))
                    strRecord = CMD_NoNOME
                    If SysType = SIMPLEBUS_TOP Then
                        strPlot = AdjPlotSbTop(drv("Plot"))
                    Else
                        strPlot = ""
                    End If
                    strBufferTx = STX + strRecord + strCodice + strUtente + _
                                  strCodiceInd + strPlot + _
                                  ETX
                Case STANDARD
                    strUtente = AdjName(drv("Utente"))
                    Dim strCodice As String = AdjCode(drv("Codice"))
                    Dim strPlot As String
                    strRecord = CMD_NOME
                    If SysType = SIMPLEBUS_TOP Then
                        strPlot = AdjPlotSbTop(drv("Plot"))
                        ' This mode has no address code, so six zeros take its place and the plot
                        ' lands where the address-code modes put it.
                        strBufferTx = STX + strRecord + strCodice + strUtente + _
                                "000000" + strPlot + _
                                ETX
                    Else
                        strBufferTx = STX + strRecord + strCodice + strUtente + _
                                ETX
                    End If

                Case CODICE_INDNomeAlfaNum

                    strUtente = AdjName(drv("Utente"))
                    Dim strCodice As String = AdjCode(drv("Codice"))
                    ' The alphanumeric address is upper-cased before AdjCodeIndAlfaNum pads it to
                    ' six characters with zeros or spaces, depending on Articolo.
                    strCodiceInd = AdjCodeIndAlfaNum(CStr(drv("CodiceInd")).ToUpper)
                    Dim strPlot As String
                    strRecord = CMD_NOME
                    If SysType = SIMPLEBUS_TOP Then
                        strPlot = AdjPlotSbTop(drv("Plot"))
                    Else
                        strPlot = ""
                    End If
                    strBufferTx = STX + strRecord + strCodice + strUtente + _
                                  strCodiceInd + strPlot + _
                                  ETX
                Case CODICE_INDNoNomeAlfaNum
                    strUtente = AdjName("")
                    Dim strCodice As String = AdjCode(drv("Codice"))
                    strCodiceInd = AdjCodeIndAlfaNum(CStr(drv("CodiceInd")).ToUpper)
                    Dim strPlot As String
                    strRecord = CMD_NoNOME
                    If SysType = SIMPLEBUS_TOP Then
                        strPlot = AdjPlotSbTop(drv("Plot"))
                    Else
                        strPlot = ""
                    End If
                    strBufferTx = STX + strRecord + strCodice + strUtente + _
                                  strCodiceInd + strPlot + _
                                  ETX

                Case CODICE_INDNomeImmotec

                    strUtente = AdjName(drv("Utente"))
                    Dim strCodice As String = AdjCode(drv("Codice"))
                    strCodiceInd = AdjCodeIndBridetia(drv("CodiceInd"))
                    ' Mid with start 1 and length 1 gives the first character of the key column,
                    ' or nothing when it is empty, whereas GetChar in the next case raises an
                    ' error on an empty string.
                    Dim bridetiaKey As String = Mid(drv("BridetiaKey"), 1, 1)
                    Dim strPlot As String
                    strRecord = CMD_NOME
                    If SysType = SIMPLEBUS_TOP Then
                        strPlot = AdjPlotSbTop(drv("Plot"))
                    Else
                        strPlot = ""
                    End If
                    ' Left(strUtente, MaxCaratteri) leaves a name already fitted by AdjName as it
                    ' is; two spaces then separate it from the key character and the 5-digit
                    ' address built above.
                    strBufferTx = STX + strRecord + strCodice + Strings.Left(strUtente, MaxCaratteri) + "  " + bridetiaKey + strCodiceInd + _
                                  strPlot + _
                                  ETX
                Case CODICE_StandardImmotec
                    strUtente = AdjName(drv("Utente"))
                    Dim strCodice As String = AdjCode(drv("Codice"))
                    Dim bridetiaKey As String = GetChar(drv("BridetiaKey"), 1)
                    Dim strPlot As String
                    strRecord = CMD_NOME
                    If SysType = SIMPLEBUS_TOP Then
                        strPlot = AdjPlotSbTop(drv("Plot"))
                        ' This mode puts one space before the key character, and the TOP variant
                        ' follows it with six zeros in place of the address code.
                        strBufferTx = STX + strRecord + strCodice + Strings.Left(strUtente, MaxCaratteri) + " " + _
                               bridetiaKey + "000000" + strPlot + _
                               ETX
                    Else
                        strBufferTx = STX + strRecord + strCodice + Strings.Left(strUtente, MaxCaratteri) + " " + _
                                      bridetiaKey + _
                                      ETX
                    End If

            End Select
        Else
            'vecchia versione
            If SysMode = CODICE_6DIGIT Then 'con codice indirizzo

                strUtente = AdjName(drv("Utente"))
                ' Old layout: the plot becomes a 2-digit suffix of the code field, so code 12 with
                ' plot 3 gives "0012" + "03" = "001203".
                Dim strCodice As String = AdjCode(drv("Codice")) + _
                                AdjPlot(drv("Plot"))

                strRecord = CMD_NOME
                strBufferTx = STX + strRecord + strCodice + strUtente + _
                              ETX
            Else
                strUtente = AdjName(drv("Utente"))
                ' Without address codes the suffix is "00"; for example code 7 gives "000700".
                Dim strCodice As String = AdjCode(drv("Codice")) + "00"

                strRecord = CMD_NOME
                strBufferTx = STX + strRecord + strCodice + strUtente + _
                              ETX
            End If
        End If

        ' Label2 shows the name field as it is sent, padding included.
        Me.Label2.Text = Text40(Language) + strUtente
        Return strBufferTx
    End Function

    ''' <summary>
    ''' Builds a password frame of STX, the password command, the code left-padded to six characters
    ''' and ETX, only for the new-version SysType; for other types no frame text is built.
    ''' </summary>
    Private Function ReadDatasetPwdRow(ByVal drv As Object) As String
        Dim strBufferTx As String
        Dim strRecord, strCodice As String

        strBufferTx = ""

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'nuova versione
            strCodice = AdjPassword(drv("Codice"))

            strRecord = CMD_PWD
            strBufferTx = STX + strRecord + strCodice + _
                          ETX
        End If

        Return strBufferTx
    End Function
    ''' <summary>
    ''' Builds the welcome frame as up to four 10-character rows in a 40-character field: each line
    ''' ending in CRLF is padded or cut to 10, the text after the last CRLF is appended unpadded,
    ''' and the whole is padded or cut to 40. For example "HI" + CRLF + "THERE" gives "HI" and 8
    ''' spaces, "THERE", then 25 spaces. The loop consumes WelcomeMsgStr itself, so after the call
    ''' it holds only the text after its last line break.
    ''' </summary>
    Private Function ReadWelcomeMsg() As String
        Dim strBufferTx As String
        Dim strRecord, strMsg As String

        strBufferTx = ""

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'nuova versione
            Dim nPos As Integer = WelcomeMsgStr.IndexOf(vbCrLf)
            Dim Str, st As String
            st = ""
            If nPos >= 0 Then
                Do
                    Str = WelcomeMsgStr.Substring(0, nPos)
                    If Str.Length < 10 Then
                        Str = Str.Insert(Str.Length, Space(10 - Str.Length))
                    ElseIf Str.Length > 10 Then
                        Str = Str.Substring(0, 10)
                    End If
                    st += Str
                    ' nPos + 2 steps past the CR and LF themselves.
                    WelcomeMsgStr = WelcomeMsgStr.Substring(nPos + 2)
                    nPos = WelcomeMsgStr.IndexOf(vbCrLf)
                Loop While (nPos >= 0)
            End If
            If WelcomeMsgStr.Length <> 0 Then
                st += WelcomeMsgStr
            End If
            If st.Length < 40 Then
                st += (Space(40 - st.Length))
            Else
                st = Strings.Left(st, 40)
            End If
            strMsg = st
            strRecord = CMD_WELCOME_MSG
            strBufferTx = STX + strRecord + strMsg + _
                          ETX
        End If

        Return strBufferTx
    End Function

    ''' <summary>
    ''' Builds the insert-code frame: each CRLF is replaced by a NUL marker and spaces up to the
    ''' next multiple of MaxLenFirstRow_InsCodeMsg, so each line starts on a row boundary, and the
    ''' result ends with a NUL and is padded, or cut, to MaxLen_InsCodeMsg. Unlike ReadWelcomeMsg it
    ''' works on a copy and leaves InsertCodeMsgStr unchanged. When the text has line breaks,
    ''' MaxLenFirstRow_InsCodeMsg must not be zero, since each Mod divides by it.
    ''' </summary>
    Private Function ReadInsertCodeMsg() As String
        Dim strBufferTx As String
        Dim strRecord, strMsg As String

        strBufferTx = ""

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'nuova versione
            Dim nPos As Integer = InsertCodeMsgStr.IndexOf(vbCrLf)
            Dim st As String
            st = InsertCodeMsgStr
            If nPos >= 0 Then
                Do
                    st = st.Remove(nPos, 2)
                    ' Worked example with a row width of 10: "ABC" + CRLF + "DE" has its break at
                    ' 3; removing it and inserting NUL gives "ABC", NUL, "DE" with nPos 4, then 6
                    ' spaces move "DE" to position 10. A break exactly on a non-zero row boundary
                    ' is only removed, since that row is already full.
                    If (nPos) Mod MaxLenFirstRow_InsCodeMsg <> 0 Then
                        st = st.Insert(nPos, vbNullChar)
                        nPos += 1
                        If nPos Mod MaxLenFirstRow_InsCodeMsg <> 0 Then
                            st = st.Insert(nPos, Space(MaxLenFirstRow_InsCodeMsg - nPos Mod MaxLenFirstRow_InsCodeMsg))
                        End If
                    ElseIf (nPos = 0) Then
                        st = st.Insert(nPos, vbNullChar)
                        nPos += 1
                        If nPos Mod MaxLenFirstRow_InsCodeMsg <> 0 Then
                            st = st.Insert(nPos, Space(MaxLenFirstRow_InsCodeMsg - nPos Mod MaxLenFirstRow_InsCodeMsg))
                        End If
                    End If

                    nPos = st.IndexOf(vbCrLf)
                Loop While (nPos > 0)
            End If
            ' The NUL terminator is added only when there is room; text that reaches
            ' MaxLen_InsCodeMsg is cut to that length and carries none, so the field is always
            ' exactly MaxLen_InsCodeMsg characters.
            If st.Length < MaxLen_InsCodeMsg Then
                st += vbNullChar
                If st.Length < MaxLen_InsCodeMsg Then
                    st += (Space(MaxLen_InsCodeMsg - st.Length))
                End If
            Else
                st = Strings.Left(st, MaxLen_InsCodeMsg)
            End If
            strMsg = st
            ' The field length picks the command variant: 20 selects the 14PT command, any other
            ' length the 8PT one.
            If MaxLen_InsCodeMsg = 20 Then
                strRecord = CMD_INSCODE_14PT_MSG
            Else
                strRecord = CMD_INSCODE_8PT_MSG
            End If
            strBufferTx = STX + strRecord + strMsg + _
                          ETX
        End If

        Return strBufferTx
    End Function
    ''' <summary>
    ''' Same row layout, NUL markers and fixed-length ending as ReadInsertCodeMsg with the
    ''' scroll-names widths, working on a copy of ScrollNamesMsgStr; here a field length of 14, not
    ''' 20, selects the 14PT command.
    ''' </summary>
    Private Function ReadScrollNamesMsg() As String
        Dim strBufferTx As String
        Dim strRecord, strMsg As String

        strBufferTx = ""

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'nuova versione
            Dim nPos As Integer = ScrollNamesMsgStr.IndexOf(vbCrLf)
            Dim st As String
            st = ScrollNamesMsgStr
            If nPos >= 0 Then
                Do
                    st = st.Remove(nPos, 2)
                    If (nPos) Mod MaxLenFirstRow_ScrollNamesMsg <> 0 Then
                        st = st.Insert(nPos, vbNullChar)
                        nPos += 1
                        If nPos Mod MaxLenFirstRow_ScrollNamesMsg <> 0 Then
                            st = st.Insert(nPos, Space(MaxLenFirstRow_ScrollNamesMsg - nPos Mod MaxLenFirstRow_ScrollNamesMsg))
                        End If
                    ElseIf (nPos = 0) Then
                        st = st.Insert(nPos, vbNullChar)
                        nPos += 1
                        If nPos Mod MaxLenFirstRow_ScrollNamesMsg <> 0 Then
                            st = st.Insert(nPos, Space(MaxLenFirstRow_ScrollNamesMsg - nPos Mod MaxLenFirstRow_ScrollNamesMsg))
                        End If
                    End If
                    nPos = st.IndexOf(vbCrLf)
                Loop While (nPos > 0)
            End If
            If st.Length < MaxLen_ScrollNamesMsg Then
                st += vbNullChar
                If st.Length < MaxLen_ScrollNamesMsg Then
                    st += (Space(MaxLen_ScrollNamesMsg - st.Length))
                End If
            Else
                st = Strings.Left(st, MaxLen_ScrollNamesMsg)
            End If
            strMsg = st
            If MaxLen_ScrollNamesMsg = 14 Then
                strRecord = CMD_SCROLLNAMES_14PT_MSG
            Else
                strRecord = CMD_SCROLLNAMES_8PT_MSG
            End If
            strBufferTx = STX + strRecord + strMsg + _
                          ETX
        End If

        Return strBufferTx
    End Function
    ''' <summary>
    ''' Same layout as the other two message builders with the find-name text and widths; a field
    ''' length of 14 selects the 14PT command.
    ''' </summary>
    Private Function ReadFindNameMsg() As String
        Dim strBufferTx As String
        Dim strRecord, strMsg As String

        strBufferTx = ""

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'nuova versione
            Dim nPos As Integer = FindNameMsgStr.IndexOf(vbCrLf)
            Dim st As String
            st = FindNameMsgStr
            If nPos >= 0 Then
                Do
                    st = st.Remove(nPos, 2)
                    If (nPos) Mod MaxLenFirstRow_FindNamesMsg <> 0 Then
                        st = st.Insert(nPos, vbNullChar)
                        nPos += 1
                        If nPos Mod MaxLenFirstRow_FindNamesMsg <> 0 Then
                            st = st.Insert(nPos, Space(MaxLenFirstRow_FindNamesMsg - nPos Mod MaxLenFirstRow_FindNamesMsg))
                        End If
                    ElseIf (nPos = 0) Then
                        st = st.Insert(nPos, vbNullChar)
                        nPos += 1
                        If nPos Mod MaxLenFirstRow_FindNamesMsg <> 0 Then
                            st = st.Insert(nPos, Space(MaxLenFirstRow_FindNamesMsg - nPos Mod MaxLenFirstRow_FindNamesMsg))
                        End If
                    End If
                    nPos = st.IndexOf(vbCrLf)
                Loop While (nPos > 0)
            End If
            If st.Length < MaxLen_FindNamesMsg Then
                st += vbNullChar
                If st.Length < MaxLen_FindNamesMsg Then
                    st += (Space(MaxLen_FindNamesMsg - st.Length))
                End If
            Else
                st = Strings.Left(st, MaxLen_FindNamesMsg)
            End If
            strMsg = st
            If MaxLen_FindNamesMsg = 14 Then
                strRecord = CMD_FINDNAME_14PT_MSG
            Else
                strRecord = CMD_FINDNAME_8PT_MSG
            End If
            strBufferTx = STX + strRecord + strMsg + _
                          ETX
        End If

        Return strBufferTx
    End Function

    ''' <summary>
    ''' Left-pads an address code with zeros to six characters, for example "42" to "000042"; longer
    ''' codes pass through unchanged and lengthen the frame.
    ''' </summary>
    Private Function AdjCodeInd(ByVal CodeInd As String) As String
        Dim nLen As Byte
        Dim i As Byte

        nLen = Len(CodeInd)

        If nLen < 6 Then
            For i = 1 To 6 - nLen
                CodeInd = "0" + CodeInd
            Next
        End If

        Return CodeInd
    End Function

    ''' <summary>
    ''' Pads an address code to six characters, with leading zeros for one Articolo value and
    ''' trailing spaces for any other; for example "AB" becomes "0000AB" or "AB    ".
    ''' </summary>
    Private Function AdjCodeIndAlfaNum(ByVal CodeInd As String) As String
        Dim nLen As Byte
        Dim i As Byte

        nLen = Len(CodeInd)

        If nLen < 6 Then
            For i = 1 To 6 - nLen
                If Articolo = PRODOTTO.dalneza Then
                    CodeInd = "0" + CodeInd
                Else
                    CodeInd = CodeInd + " "
                End If
            Next
        End If

        Return CodeInd
    End Function

    ''' <summary>
    ''' Left-pads a password with zeros to six characters, for example "123" to "000123"; longer
    ''' passwords are sent whole.
    ''' </summary>
    Private Function AdjPassword(ByVal Password As String) As String
        Dim nLen As Byte
        Dim i As Byte

        nLen = Len(Password)

        If nLen < 6 Then
            For i = 1 To 6 - nLen
                Password = "0" + Password
            Next
        End If

        Return Password
    End Function

    ''' <summary>
    ''' Pads to five characters, not six: "12" gives "00012", and a five-character code stays as it
    ''' is because the loop then runs from 1 to 0.
    ''' </summary>
    Private Function AdjCodeIndBridetia(ByVal CodeInd As String) As String
        Dim nLen As Byte
        Dim i As Byte

        nLen = Len(CodeInd)

        If nLen < 6 Then
            For i = 1 To 5 - nLen
                CodeInd = "0" + CodeInd
            Next
        End If

        Return CodeInd
    End Function

    ''' <summary>
    ''' Left-pads a code with zeros to four digits, for example "7" to "0007"; every name frame uses
    ''' it for its code field.
    ''' </summary>
    Private Function AdjCode(ByVal Code As String) As String
        Dim nLen As Byte
        Dim i As Byte

        nLen = Len(Code)

        If nLen < 4 Then
            For i = 1 To 4 - nLen
                Code = "0" + Code
            Next
        End If

        Return Code
    End Function

    ''' <summary>
    ''' Left-pads a plot to three digits for the TOP variant, for example "5" to "005".
    ''' </summary>
    Private Function AdjPlotSbTop(ByVal Plot As String) As String
        Dim nLen As Byte
        Dim i As Byte

        nLen = Len(Plot)

        If nLen < 3 Then
            For i = 1 To 3 - nLen
                Plot = "0" + Plot
            Next
        End If

        Return Plot
    End Function

    ''' <summary>
    ''' Left-pads a plot to two digits for the old-layout code suffix, for example "3" to "03".
    ''' </summary>
    Private Function AdjPlot(ByVal Plot As String) As String
        Dim nLen As Byte
        Dim i As Byte

        nLen = Len(Plot)

        If nLen < 2 Then
            For i = 1 To 2 - nLen
                Plot = "0" + Plot
            Next
        End If

        Return Plot
    End Function

    ''' <summary>
    ''' Upper-cases a name and fits it to exactly MaxCaratteri characters. With DoubleLine set and a
    ''' CRLF at position x of at most 11, the first line is padded to 10 characters and the CRLF
    ''' removed: "AB" + CRLF + "CD" has x = 3 and gives "AB", 8 spaces and "CD". A later CRLF, or
    ''' any CRLF with DoubleLine off, stays in the text and counts toward the length. Being Shared,
    ''' it needs no form instance.
    ''' </summary>
    Public Shared Function AdjName(ByVal Name As String) As String
        Dim x As Byte

        Name = Name.ToUpper

        If DoubleLine Then
            x = InStr(Name, vbCrLf)
            ' InStr returns 0 when there is no CRLF, which Nothing matches here; x = 11 means a
            ' 10-character first line and no padding spaces.
            If x = Nothing Or x > 11 Then
                AdjName = Name
            Else
                AdjName = Mid(Name, 1, x - 1) + _
                          Space(11 - x) + _
                          Mid(Name, x + 2)
            End If
        Else
            AdjName = Name
        End If

        If Len(AdjName) < MaxCaratteri Then
            AdjName = AdjName + _
                      Space(MaxCaratteri - Len(AdjName))
        Else
            AdjName = Strings.Left(AdjName, MaxCaratteri)
        End If
    End Function

    ''' <summary>
    ''' Writes a frame one character at a time, waiting after each for TxCompleted to set TxOK, with
    ''' RTS low during the write and raised 25 ms after the last character. The input buffer is
    ''' cleared first, so bytes received before this frame are not read as its reply. The wait loop
    ''' has no timeout and ends only when TxOK becomes True. An exception closes the port and sets
    ''' DialogResult to Abort, which closes a modally shown dialog.
    ''' </summary>
    Private Sub SendString(ByVal Record As String)
        Dim i As Byte
        Dim strCar As String

        Try
            CommPort.ClearInputBuffer()
            CommPort.Rts = Nothing
            For i = 1 To Len(Record)
                ' Cleared before each write so the loop waits for this character's completion
                ' event, not an earlier one.
                TxOK = Nothing
                strCar = Mid(Record, i, 1)  'Send one char
                CommPort.Write(strCar)
                Do  'Wait while Tx char has been comppleted
                Loop Until TxOK = True
            Next
            Threading.Thread.Sleep(25)
            CommPort.Rts = True
        Catch ex As Exception
            MsgBox(Text39(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
            CommPort.Close()
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End Try
    End Sub


    ''' <summary>
    ''' While the port is open this only sets EndTX, which the row senders check after each
    ''' acknowledged row; with the port closed it closes the dialog with Cancel, which is also how
    ''' the OK button works after success.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        If CommPort.IsOpen Then
            EndTX = True
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Completes the handshake in SendString by setting TxOK when the port reports a character
    ''' sent.
    ''' </summary>
    Public Sub CommPort_TxCompleted(ByVal COMPort As Rs232) Handles CommPort.TxCompleted
        TxOK = True
    End Sub

    ''' <summary>
    ''' Sends the same download request as CheckComm on the port DoEraseRubr opened, without the
    ''' lone ETX, and waits for the reply. It covers names and passwords only; True lets
    ''' btnDwld_Click send the records, and False has closed the port.
    ''' </summary>
    Private Function DoDownload() As Boolean
        Dim strBufferTx As String
        Dim strRecord, strInd As String

        strRecord = ""

        If GestNames Then
            strRecord = CMD_DWNL
        ElseIf GestPasswords Then
            strRecord = CMD_DWNL_PWD
        End If

        If MultiDownload Then  'memorizzati su piu porte
            strInd = Hex(Ind232)
            If Len(strInd) = 1 Then strInd = "0" + strInd
        Else                    'memorizzato sulla porta 1
            strInd = "00"
        End If

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            strInd = strInd + "0"
        Else

            If SysMode = CODICE_6DIGIT Then  'cmd caricamento rubrica con codice indirizzo
                strInd = "1" + strInd
            Else    'cmd caricamento rubrica senza codice indirizzo
                strInd = "0" + strInd
            End If

            strInd = strInd + "000"
        End If

        strBufferTx = STX + strRecord + strInd + ETX
        SendString(strBufferTx)

        If WaitAnswer() Then    'la periferica ha risposto ok
            DoDownload = True
        Else        'la periferica ha risposto in modo errato oppure in timeout
            DoDownload = Nothing
            Me.Label2.Text = Text39(Language)
            MsgBox(Text35(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
            CommPort.Close()
        End If
    End Function

    ''' <summary>
    ''' Reopens the port and clears the module's stored list. On the new-version SysType it first
    ''' sends an init command with a long timeout; an acknowledgement sets DoInitRubrica, which lets
    ''' EndEraseRubr skip its pause. If that fails, it either reports the failure for certain
    ''' Articolo values in address-code modes, or falls back to the method the other SysType always
    ''' uses: a command answered by a configuration reply read by WaitCfg, then name frames answered
    ''' one by one until an end frame arrives.
    ''' </summary>
    Private Function DoEraseRubr() As Boolean
        Dim strBufferTx As String
        Dim strInd, strRecord As String

        strRecord = ""

        ' The controls stay disabled while the erase runs; each failure path in this function
        ' re-enables only the cancel button.
        Me.ProgressBar1.Enabled = Nothing
        Me.ProgressBar1.Visible = Nothing
        Me.ProgressBar1.Minimum = Nothing
        Me.ProgressBar1.Value = Nothing
        Me.btnAnnulla.Enabled = Nothing
        Me.btnDwld.Enabled = Nothing


        Try
            CommPort.Open(COMPort, 9600, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)
            If Not CommPort.IsOpen Then
                DoEraseRubr = Nothing
                Me.Label2.Text = Text39(Language)
                Me.btnAnnulla.Enabled = True
                Me.btnDwld.Enabled = Nothing
                Exit Function
            End If
            CommPort.Rts = Nothing
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, System.Windows.Forms.Application.ProductName)
            CommPort.Close()
            DoEraseRubr = Nothing

            Me.btnAnnulla.Enabled = True
            Exit Function            'errore di comunicazione
        End Try

        ' Reset here so that only an acknowledged init command in this call sets it.
        DoInitRubrica = Nothing

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then  'nuova versione

            ' The init command gets a longer receive timeout for the listed Articolo values, 15000
            ' for one other value and 5000 otherwise.
            If Articolo = PRODOTTO.dalneza Or Articolo = PRODOTTO.canbera1 Or Articolo = PRODOTTO.novarese Or Articolo = PRODOTTO.bridetia Then
                CommPort.Timeout = 90000  'impostazione del timeout di ricezione
            ElseIf Articolo = PRODOTTO.business Then
                CommPort.Timeout = 15000  'business
            Else
                CommPort.Timeout = 5000  'impostazione del timeout di ricezione
            End If
            'inizializzazione rubrica pen
            If GestNames Then
                strRecord = CMD_INITRUBRIC  'cmd caricamento da pen drive appena azzerata
                'inizializzazione password pen
            ElseIf GestPasswords Then
                strRecord = CMD_INITPASSWORD  'cmd caricamento da pen drive appena azzerata
            End If

            If MultiDownload Then  'memorizzati su piu porte
                strInd = Hex(Ind232)
                If Len(strInd) = 1 Then strInd = "0" + strInd
            Else                    'memorizzato sulla porta 1
                strInd = "00"
            End If

            If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
                strInd = strInd + "0"
            Else
                strInd = "0" + strInd
                strInd = strInd + "000"
            End If

            If GestNames Then
                Me.Label2.Text = Text96(Language)
            ElseIf GestPasswords Then
                Me.Label2.Text = Text131(Language)
            End If

            strBufferTx = STX + strRecord + strInd + ETX

            SendString(strBufferTx)

            If WaitAnswer() Then  'la periferica ha risposto ok
                DoEraseRubr = True
                DoInitRubrica = True    'flag di inizializzazione rubrica
                ' Two Articolo values drop back to 5000 after the init; the others keep their long
                ' timeout for the rest of the session.
                If Articolo = PRODOTTO.dalneza Or Articolo = PRODOTTO.canbera1 Then
                    CommPort.Timeout = 5000  'impostazione del timeout di ricezione
                End If
            ElseIf (Articolo = PRODOTTO.business Or Articolo = PRODOTTO.dalneza Or Articolo = PRODOTTO.canbera1) _
                And (SysMode = CODICE_INDNome Or SysMode = CODICE_INDNoNome Or SysMode = CODICE_INDNomeAlfaNum Or SysMode = CODICE_INDNoNomeAlfaNum) Then
                ' For these Articolo values in address-code modes there is no fallback: the
                ' failure is reported and the erase stops.
                MsgBox(Text105(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                CommPort.Close()
                DoEraseRubr = Nothing
                Me.btnAnnulla.Enabled = True
            Else        'la periferica ha risposto in modo errato oppure in timeout

                CommPort.Timeout = 2000 'impostazione del timeout di ricezione
                ' Fallback: this older command is answered by a configuration reply, which WaitCfg
                ' reads, instead of by an acknowledgement.
                strRecord = CMD_UPLwthCANC  'cmd didownload (vecchio metodo con cancellazione della rubrica)

                If MultiDownload Then  'memorizzati su piu porte
                    strInd = Hex(Ind232)
                    If Len(strInd) = 1 Then strInd = "0" + strInd
                Else                    'memorizzato sulla porta 1
                    strInd = "00"
                End If

                If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
                    strInd = strInd + "0"
                Else
                    strInd = "0" + strInd
                    strInd = strInd + "000"
                End If

                Me.Label2.Text = Text96(Language)
                strBufferTx = STX + CMD_UPLwthCANC + strInd + ETX

                SendString(strBufferTx)

                ' WaitCfg can change SysType and SysMode to what the module reports and sets
                ' nByteRx, so the frames ReadDatasetRow builds later follow the module's
                ' configuration and the loop below reads frames of the matching length.
                If WaitCfg() Then
                    ' After the configuration and after each accepted name frame a SendString call
                    ' goes out before the next wait.
                    SendString("")
                    'cancellazione rubrica con il vecchio okmetodo
                    Do
                        ' A frame that is neither a name frame ending with the end code nor an end
                        ' frame stops the erase as a failure, and so does a timeout.
                        If Not WaitNameStringForErase() Then
                            SendString("")
                            Me.Label1.Text = Text39(Language)
                            MsgBox(Text39(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                            CommPort.Close()
                            DoEraseRubr = Nothing
                            Me.btnAnnulla.Enabled = True
                            Exit Function
                        End If
                        ' An end frame ends the loop; any other accepted frame is answered and the
                        ' next one awaited.
                        If Not DecodeNameStringForErase(CommPort.InputStreamString) Then Exit Do
                        SendString("")
                    Loop

                    ' DoInitRubrica stays False on this path, so EndEraseRubr pauses before the
                    ' new download request.
                    DoEraseRubr = True
                    Exit Function
                Else    'la periferica ha risposto in modo errato oppure in timeout

                    SendString("")
                    DoEraseRubr = Nothing
                    Me.Label1.Text = Text39(Language)
                    MsgBox(Text35(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                    CommPort.Close()
                    Me.btnAnnulla.Enabled = True
                End If
            End If

        Else
            'vecchia versione
            '---------------------------
            'metodo vecchio
            CommPort.Timeout = 2000 'impostazione del timeout di ricezione
            ' The other SysType always takes the older method, with the same steps as the fallback
            ' above.
            strRecord = CMD_UPLwthCANC  'cmd didownload (vecchio metodo con cancellazione della rubrica)

            If MultiDownload Then  'memorizzati su piu porte
                strInd = Hex(Ind232)
                If Len(strInd) = 1 Then strInd = "0" + strInd
            Else                    'memorizzato sulla porta 1
                strInd = "00"
            End If

            If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
                strInd = strInd + "0"
            Else
                strInd = "0" + strInd
                strInd = strInd + "000"
            End If

            Me.Label2.Text = Text96(Language)
            strBufferTx = STX + CMD_UPLwthCANC + strInd + ETX

            SendString(strBufferTx)

            If WaitCfg() Then
                SendString("")
                'cancellazione rubrica con il vecchio okmetodo
                Do
                    If Not WaitNameStringForErase() Then
                        SendString("")
                        Me.Label1.Text = Text34(Language)
                        MsgBox(Text34(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                        CommPort.Close()
                        DoEraseRubr = Nothing
                        Me.btnAnnulla.Enabled = True
                        Exit Function
                    End If
                    If Not DecodeNameStringForErase(CommPort.InputStreamString) Then Exit Do
                    SendString("")
                Loop

                DoEraseRubr = True
                Exit Function
            Else    'la periferica ha risposto in modo errato oppure in timeout

                SendString("")
                DoEraseRubr = Nothing
                Me.Label1.Text = Text34(Language)
                MsgBox(Text105(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
                CommPort.Close()
                Me.btnAnnulla.Enabled = True
            End If

        End If

    End Function

    ''' <summary>
    ''' Reads one frame of nByteRx bytes and accepts it when its second character is the name
    ''' command and its nByteRx-th character matches Chr(CMD_FINE), or when its second character is
    ''' the end command; And binds tighter than Or in that test. Only the first read that returns
    ''' data is judged, so a rejected frame or a timeout gives False.
    ''' </summary>
    Private Function WaitNameStringForErase() As Boolean
        timeoutPort = Nothing
        ' Clearing first discards whatever arrived before this wait.
        CommPort.ClearInputBuffer()

        'attesa della risposta
        While timeoutPort = Nothing

            System.Windows.Forms.Application.DoEvents()

            If CommPort.Read(nByteRx) <> -1 Then

                If Mid(CommPort.InputStreamString, 2, 1) = CMD_NOME And Mid(CommPort.InputStreamString, nByteRx, 1) = Chr(CMD_FINE) Or Mid(CommPort.InputStreamString, 2, 1) = CMD_FINE Then
                    WaitNameStringForErase = True
                Else
                    WaitNameStringForErase = Nothing
                End If

                Exit While

            End If
        End While

        timeoutPort = Nothing
    End Function

    ''' <summary>
    ''' Returns False for an end frame, which ends the loop in DoEraseRubr, and True for any other
    ''' frame.
    ''' </summary>
    Private Function DecodeNameStringForErase(ByVal Record As String) As Boolean
        If Mid(Record, 2, 1) = CMD_FINE Then
            DecodeNameStringForErase = Nothing
        Else
            DecodeNameStringForErase = True
        End If
    End Function

    ''' <summary>
    ''' Finishes the erase before the new download request. After an acknowledged init it only
    ''' clears the input buffer. Otherwise it writes PayLoad with the same RTS framing as SendString
    ''' but without waiting on TxOK, then sleeps five seconds, during which the form does not
    ''' respond, and leaves the receive timeout at 2000 for the waits that follow. An exception
    ''' sends ETX, closes the port and returns False.
    ''' </summary>
    Private Function EndEraseRubr() As Boolean
        Dim i As Byte
        Dim strCar As String

        Try
            If DoInitRubrica = True Then    'inizializzazione rubrica in pausa
                CommPort.ClearInputBuffer()
                EndEraseRubr = True
            Else
                CommPort.ClearInputBuffer()
                CommPort.Rts = Nothing
                Dim PayLoad As String = ""
                For i = 1 To Len(PayLoad)
                    strCar = Mid(PayLoad, i, 1)  'Send one char
                    CommPort.Write(strCar)
                Next
                Threading.Thread.Sleep(25)
                CommPort.Rts = True
                CommPort.Timeout = 10000 'impostazione del timeout di ricezione
                Threading.Thread.Sleep(5000)
                CommPort.Timeout = 2000 'impostazione del timeout di ricezione
                EndEraseRubr = True
            End If
        Catch ex As Exception
            SendString(ETX)  'invio del carattere di fine comunicazione
            Me.Label1.Text = Text39(Language)
            MsgBox(Text39(Language), MsgBoxStyle.Information, System.Windows.Forms.Application.ProductName)
            CommPort.Close()
            Me.btnAnnulla.Enabled = True
            EndEraseRubr = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Reads a five-byte configuration reply and sets SysType, SysMode and nByteRx from its second
    ''' byte, returning False for an unknown byte or a timeout. Each new-version mode has a plain
    ''' code and a TOP code, and every pair is split by comparing with Asc(CMD_ChSTAND_Top), a byte
    ''' below it meaning the plain type. Standard frames are 24 bytes, the other paired modes 30.
    ''' </summary>
    Private Function WaitCfg() As Boolean
        timeoutPort = Nothing
        CommPort.ClearInputBuffer()

        'attesa della risposta
        While timeoutPort = Nothing

            System.Windows.Forms.Application.DoEvents()

            If CommPort.Read(5) <> -1 Then  'attende di ricevere 5 caratteri

                If CommPort.InputStream(1) = Asc(CMD_ChSTAND) Or CommPort.InputStream(1) = Asc(CMD_ChSTAND_Top) Then

                    If CommPort.InputStream(1) < Asc(CMD_ChSTAND_Top) Then
                        SysType = SIMPLEBUS
                    Else
                        SysType = SIMPLEBUS_TOP
                    End If
                    SysMode = STANDARD
                    nByteRx = 24
                    WaitCfg = True

                ElseIf CommPort.InputStream(1) = Asc(CMD_ChCodIndNOME) Or CommPort.InputStream(1) = Asc(CMD_ChCodIndNOME_Top) Then

                    If CommPort.InputStream(1) < Asc(CMD_ChSTAND_Top) Then
                        SysType = SIMPLEBUS
                    Else
                        SysType = SIMPLEBUS_TOP
                    End If
                    SysMode = CODICE_INDNome
                    nByteRx = 30
                    WaitCfg = True

                ElseIf CommPort.InputStream(1) = Asc(CMD_ChCodIndNoNOME) Or CommPort.InputStream(1) = Asc(CMD_ChCodIndNoNOME_Top) Then

                    If CommPort.InputStream(1) < Asc(CMD_ChSTAND_Top) Then
                        SysType = SIMPLEBUS
                    Else
                        SysType = SIMPLEBUS_TOP
                    End If
                    SysMode = CODICE_INDNoNome
                    nByteRx = 30
                    WaitCfg = True

                ElseIf CommPort.InputStream(1) = Asc(CMD_ChCodIndAlfanumNOME) Or CommPort.InputStream(1) = Asc(CMD_ChCodIndAlfanumNOME_Top) Then

                    If CommPort.InputStream(1) < Asc(CMD_ChSTAND_Top) Then
                        SysType = SIMPLEBUS
                    Else
                        SysType = SIMPLEBUS_TOP
                    End If
                    SysMode = CODICE_INDNomeAlfaNum
                    nByteRx = 30
                    WaitCfg = True

                ElseIf CommPort.InputStream(1) = Asc(CMD_ChCodIndAlfanumNoNOME) Or CommPort.InputStream(1) = Asc(CMD_ChCodIndAlfanumNoNOME_Top) Then

                    If CommPort.InputStream(1) < Asc(CMD_ChSTAND_Top) Then
                        SysType = SIMPLEBUS
                    Else
                        SysType = SIMPLEBUS_TOP
                    End If
                    SysMode = CODICE_INDNoNomeAlfaNum
                    nByteRx = 30
                    WaitCfg = True

                ElseIf CommPort.InputStream(1) = Asc(CMD_ChCodIndImmotec) Or CommPort.InputStream(1) = Asc(CMD_ChCodIndImmotec_Top) Then

                    If CommPort.InputStream(1) < Asc(CMD_ChSTAND_Top) Then
                        SysType = SIMPLEBUS
                    Else
                        SysType = SIMPLEBUS_TOP
                    End If
                    SysMode = CODICE_INDNomeImmotec
                    nByteRx = 30
                    WaitCfg = True
                ElseIf CommPort.InputStream(1) = Asc(CMD_ChStandardImmotec) Or CommPort.InputStream(1) = Asc(CMD_ChStandardImmotec_Top) Then

                    If CommPort.InputStream(1) < Asc(CMD_ChSTAND_Top) Then
                        SysType = SIMPLEBUS
                    Else
                        SysType = SIMPLEBUS_TOP
                    End If
                    SysMode = CODICE_StandardImmotec
                    nByteRx = 30
                    WaitCfg = True

                ElseIf CommPort.InputStream(1) = Asc(CMD_Ch4DIGIT) Then
                    SysType = COMELBUS
                    SysMode = CODICE_4DIGIT
                    nByteRx = 27
                    WaitCfg = True

                ElseIf CommPort.InputStream(1) = Asc(CMD_Ch6DIGIT) Then
                    SysType = COMELBUS
                    SysMode = CODICE_6DIGIT
                    nByteRx = 27
                    WaitCfg = True
                Else
                    WaitCfg = Nothing
                End If
                Exit While
            End If
        End While
        timeoutPort = Nothing
    End Function

    ''' <summary>
    ''' Sets the title, the mode label and the button texts for the current mode from tables indexed
    ''' by Language; with no Gest flag set only the buttons and Label2 change.
    ''' </summary>
    Private Sub SelectLangText()
        If GestNames Then
            Me.Text = Text74(Language) + " - " + Text118(Language)
            Me.Label1.Text = Text93(Language)
        ElseIf GestPasswords Then
            Me.Text = Text74(Language) + " - " + Text119(Language)
            Me.Label1.Text = Text159(Language)
        ElseIf GestAdvanced Then
            Me.Text = Text74(Language) + " - " + Text120(Language)
            Me.Label1.Text = ""
        End If
        Me.btnAnnulla.Text = Text43(Language)
        Me.btnDwld.Text = Text87(Language)
        Me.Label2.Text = Text84(Language)
    End Sub
    ''' <summary>
    ''' Sets the language texts right after InitializeComponent, once the controls that
    ''' SelectLangText writes to exist.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent()
        SelectLangText()
        Me.btnDwld.Focus()

    End Sub

    Private Sub frmDwld_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
