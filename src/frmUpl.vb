' Uploads a name list or a password list from a device over a serial port into the data tables
' dtName or dtPwd, starting from the upload button. The click handler calls CheckComm, which opens
' the port, sends a command frame and lets WaitCfg read the header that sets SysType, SysMode,
' nByteRx and the record count. RxDatasetRows or RxDatasetPwdRows then loops: each pass takes one
' STX…ETX frame from WaitNameString or WaitPasswordString, decodes it into a row and answers
' through SendString, until a frame carrying CMD_FINE arrives. EndUpload runs last.
' PublicVar.GestNames or PublicVar.GestPasswords selects the branch at every stage, and the shared
' flags PublicVar.timeoutPort and PublicVar.TxOK pace the reads and writes.
Imports System.Threading

Public Class frmUpl

   ''' <summary>
   ''' Record length that WaitCfg derives from the header's type letter and MaxCaratteri. For
   ''' example, it is 22 for a SIMPLEBUS STANDARD header when MaxCaratteri is 16 (6 + 16).
   ''' </summary>
   Public nByteRx As Byte
   ''' <summary>
   ''' Declared WithEvents so that CommPort_TxCompleted can handle its TxCompleted event. SendString
   ''' depends on that event to move from one character to the next.
   ''' </summary>
   Friend WithEvents CommPort As New Rs232

   Public Sub New()
      InitializeComponent()
      SelectLangText()
      btnUpl.Focus()
   End Sub

   ''' <summary>
   ''' Drives the whole transfer: CheckComm opens the port and reads the header, then the names or
   ''' passwords branch receives every record, and EndUpload finishes. The port is closed here only
   ''' on full success. The failure paths inside the called functions close the port and re-enable
   ''' the buttons themselves.
   ''' </summary>
   Private Sub btnUpl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpl.Click

      ' UpldSuccTerm is cleared first and ends True only when both the record loop and EndUpload
      ' succeed.
      UpldSuccTerm = False
      UplInCourse = True

      If CheckComm() Then

         ' GestNames is tested before GestPasswords, so if both flags are set only the names
         ' branch runs.
         If PublicVar.GestNames Then
            If RxDatasetRows() Then
               If EndUpload() Then
                  CommPort.Close()
                  ' The Cancel button was disabled by CheckComm at the start. It is enabled again
                  ' here so the user can close the form after the success message.
                  btnAnnulla.Enabled = True
                  Label1.Text = Text37(Language)
                  MsgBox(Text37(Language), MsgBoxStyle.Information, Application.ProductName)
                  Me.DialogResult = Windows.Forms.DialogResult.OK

                  XMLPath = "NotAValidPath"
                  UpldSuccTerm = True
               End If
            End If
         ElseIf PublicVar.GestPasswords Then
            If RxDatasetPwdRows() Then
               If EndUpload() Then
                  CommPort.Close()
                  btnAnnulla.Enabled = True
                  Label1.Text = Text37(Language)
                  MsgBox(Text37(Language), MsgBoxStyle.Information, Application.ProductName)
                  Me.DialogResult = Windows.Forms.DialogResult.OK

                  ' Same closing steps as the names branch, except that XMLPwdPath is reset
                  ' instead of XMLPath before UpldSuccTerm is raised.
                  XMLPwdPath = "NotAValidPath"
                  UpldSuccTerm = True
               End If
            End If
         End If

      End If

      ' UplInCourse is lowered however the upload ended, including when CheckComm or the record
      ' loop failed.
      UplInCourse = False

   End Sub

   ''' <summary>
   ''' Opens the port, sends the upload command frame and waits for the header. On success it
   ''' returns True with the port still open and the input buffer cleared, ready for the record
   ''' loop. On failure after the port is opened, the port is closed, Label1 shows Text34 and the
   ''' Cancel button is enabled again.
   ''' </summary>
   Private Function CheckComm() As Boolean

      Dim ch As String = ""
      Dim IndStr As String

      ' Both buttons are disabled first, so neither a second upload nor a cancel can start during
      ' the handshake. Each failure path below enables Cancel again.
      Me.btnAnnulla.Enabled = False
      btnUpl.Enabled = False

      ' The command letter depends on what is being uploaded and on UplMode. A UplMode that
      ' matches neither case leaves ch empty, and the frame is then sent with no command letter.
      If PublicVar.GestNames Then
         Select Case UplMode
            Case UPLwthoCANC 'normal Upload
               ch = CMD_UPL
            Case UPLwthCANC 'cancellativo
               ch = CMD_UPLwthCANC
         End Select

      ElseIf PublicVar.GestPasswords Then
         Select Case UplMode
            Case UPLwthoCANC 'normal Upload
               ch = CMD_UPL_PWD
            Case UPLwthCANC 'cancellativo
               ch = CMD_UPL_PWDwthCANC
         End Select
      Else
         ' With neither names nor passwords selected, the function returns False before touching
         ' the port.
         Exit Function
      End If

      ' The address field starts as a two-digit hex station number. For example, PublicVar.Ind232
      ' = 10 gives "A", padded to "0A". Without MultiDownload the field is "00".
      If PublicVar.MultiDownload Then
         IndStr = Hex(PublicVar.Ind232)
         If Len(IndStr) = 1 Then IndStr = "0" & IndStr
      Else
         IndStr = "00"
      End If

      ' The SysType tested here is the one left by an earlier header, because WaitCfg sets it only
      ' after this frame is answered. For the SIMPLEBUS types "0A" becomes "0A0"; for the others
      ' it becomes "00A000".
      If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
         IndStr = IndStr & "0"
      Else
         IndStr = "0" & IndStr & "000"
      End If

      Label1.Text = Text38(Language)
      ' Label1 shows Text38, then the code pauses 100 ms before opening the port.
      Thread.Sleep(100)

      ' Try to open the comm port
      Try
         ' The port is opened at 9600 baud, 8 data bits, no parity and one stop bit, with 4096
         ' passed as the last argument to Rs232.Open.
         CommPort.Open(COMPort, 9600, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)
         If CommPort.IsOpen = False Then
            CheckComm = False
            Label1.Text = Text34(Language)
            btnAnnulla.Enabled = True
            btnUpl.Enabled = False
            Exit Function
         End If
         ' RTS is held low once the port is open. SendString and EndUpload also lower it while
         ' writing and raise it 25 ms after the last byte.
         CommPort.Rts = False
      Catch ex As Exception
         ' An error occurred. Display the message to the user.
         MessageBox.Show(ex.Message, Application.ProductName)
         CommPort.Close()
         btnAnnulla.Enabled = True
         btnUpl.Enabled = False
         Label1.Text = Text34(Language)
         Return False
      End Try

      ' Art3340_3342 gets a Timeout of 10000 instead of 2000, in whatever units Rs232 uses for
      ' that property.
      If Articolo = Art3340_3342 Then
         CommPort.Timeout = 10000
      Else
         CommPort.Timeout = 2000
      End If

      ' For COMELBUS with MultiDownload, a lone ETX is sent and the code waits 1000 ms before
      ' sending the command frame.
      If SysType = COMELBUS And MultiDownload = True Then
         SendString(Chr(ETX))
         Thread.Sleep(1000)
      End If

      ' Clearing the input just before the command keeps stale bytes out of WaitCfg, which always
      ' parses from the first STX it has stored.
      CommPort.ClearInputBuffer()

      ' Command frame layout: STX, command letter, address field, ETX. For example, a SIMPLEBUS
      ' names upload with address "0A0" sends STX, CMD_UPL, "0A0", ETX.
      SendString(Chr(STX) & ch & IndStr & Chr(ETX))

      ' On a valid header the input is cleared and SendString("") is called. With an empty string
      ' no byte is written, so the call only pulses RTS low for about 25 ms. The same empty call
      ' follows every decoded record.
      If WaitCfg() Then
         CheckComm = True
         CommPort.ClearInputBuffer()
         SendString("")
      Else
         SendString("")
         CheckComm = False
         Me.Label1.Text = Text34(Language)
         ' RubricaVuota is True only when WaitCfg has already shown Text89 for a zero count, so
         ' the generic Text35 message is skipped in that case.
         If RubricaVuota = False Then
            MsgBox(Text35(Language), MsgBoxStyle.Information, Application.ProductName)
         End If
         CommPort.Close()
         btnAnnulla.Enabled = True
         ' On this path both buttons are enabled again, so the user can retry the upload.
         btnUpl.Enabled = True
      End If
   End Function

   ''' <summary>
   ''' Polls the port one byte at a time until a valid header arrives or PublicVar.timeoutPort
   ''' becomes True. On success it stores SysType, SysMode, nByteRx and nRecord (names) or
   ''' nRecordPwd (passwords) in the shared variables. The result stays False on timeout, on an
   ''' unknown header type and on a zero count; a zero count also sets RubricaVuota.
   ''' </summary>
   Private Function WaitCfg() As Boolean

      ' Each buffer has 101 slots (indices 0 to 100), but at most 100 received bytes are stored.
      Dim RxBuffer(100) As Integer
      Dim i As Integer
      Dim ris As Integer
      Dim TotalAck As Integer

      Dim frmBuffer(100) As Integer
      Dim FrmTotalAck As Integer

      ' Both shared flags are cleared on entry, and timeoutPort is cleared again on exit. This way
      ' an earlier wait or an earlier empty list does not affect this call.
      PublicVar.RubricaVuota = False
      PublicVar.timeoutPort = False

      i = 0
      TotalAck = 0

      FrmTotalAck = 0

      While PublicVar.timeoutPort = False

         ' DoEvents keeps the form responsive while polling. The buttons are disabled during this
         ' wait, so clicks cannot restart the upload.
         Application.DoEvents()

         ' Once 100 bytes are stored without a decision, each pass only calls CommPort.Read(10)
         ' and stores nothing. From then on the loop can end only through timeoutPort.
         If i < 100 Then
            If PublicVar.GestNames Then

               ' A byte is taken from CommPort.InputStream(0) only when Read(1) does not return
               ' -1. A pass with no new byte still repeats the scan below.
               If CommPort.Read(1) <> -1 Then
                  RxBuffer(i) = CInt(CommPort.InputStream(0))
                  i = i + 1
               End If

               ' The frame is copied again on every pass, starting from the first STX in RxBuffer.
               ' Bytes before that STX are ignored, and frmBuffer(0) is always that STX.
               For ris = 0 To i - 1
                  If RxBuffer(ris) = STX Then
                     TotalAck = 0
                     For FrmTotalAck = 0 To i - ris
                        frmBuffer(FrmTotalAck) = RxBuffer(ris + FrmTotalAck)
                        TotalAck = TotalAck + 1
                     Next
                     Exit For
                  End If
               Next

               ' A names header is five bytes: STX, type letter, count high byte, count low byte,
               ' ETX. It counts as complete once ETX sits at offset 4.
               If (frmBuffer(4) = ETX) Then

                  ' Each type letter sets SysType (SIMPLEBUS, SIMPLEBUS_TOP or COMELBUS), SysMode
                  ' and nByteRx. With MaxCaratteri at 16 the lengths are 22 for STANDARD, 28 for
                  ' the CODICE_IND modes, 30 for CODICE_INDNomeImmotec and 24 for
                  ' CODICE_StandardImmotec. The _Top letters add the extra terms shown in each
                  ' sum.
                  Select Case frmBuffer(1)

                     Case Asc(CMD_ChSTAND)
                        SysType = SIMPLEBUS
                        SysMode = STANDARD
                        nByteRx = 6 + MaxCaratteri
                        ' A count high byte of &HF3 is read as &H3. For example, high &HF3 with
                        ' low &H20 gives 3 * 256 + 32 = 800 records, while high &H01 with low &H2C
                        ' gives 300.
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        ' A zero count means an empty list: Text89 is shown, RubricaVuota is set
                        ' and the function returns False. CheckComm then reports the failure
                        ' without showing its own message.
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndNOME)
                        SysType = SIMPLEBUS
                        SysMode = CODICE_INDNome
                        nByteRx = 6 + MaxCaratteri + 6
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndNoNOME)
                        SysType = SIMPLEBUS
                        SysMode = CODICE_INDNoNome
                        nByteRx = 6 + MaxCaratteri + 6
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndAlfanumNOME)
                        SysType = SIMPLEBUS
                        SysMode = CODICE_INDNomeAlfaNum
                        nByteRx = 6 + MaxCaratteri + 6
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndAlfanumNoNOME)
                        SysType = SIMPLEBUS
                        SysMode = CODICE_INDNoNomeAlfaNum
                        nByteRx = 6 + MaxCaratteri + 6
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Text)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndImmotec)
                        SysType = SIMPLEBUS
                        SysMode = CODICE_INDNomeImmotec
                        ' For the two Immotec modes the header also resets MaxCaratteri, to 18 for
                        ' Art3360 and Art3451 and to 16 otherwise, before nByteRx is computed.
                        ' DecodeNameString later uses the same MaxCaratteri for its field
                        ' positions.
                        If Articolo = Art3360 Or Articolo = Art3451 Then
                           MaxCaratteri = 18
                        Else
                           MaxCaratteri = 16
                        End If
                        ' With MaxCaratteri at 18 this gives 6 + 18 + 2 + 1 + 5 = 32.
                        nByteRx = 6 + MaxCaratteri + 2 + 1 + 5
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If


                     Case Asc(CMD_ChStandardImmotec)
                        SysType = SIMPLEBUS
                        SysMode = CODICE_StandardImmotec
                        If Articolo = Art3360 Or Articolo = Art3451 Then
                           MaxCaratteri = 18
                        Else
                           MaxCaratteri = 16
                        End If
                        nByteRx = 6 + MaxCaratteri + 1 + 1
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChSTAND_Top)
                        SysType = SIMPLEBUS_TOP
                        SysMode = STANDARD
                        ' Top headers add 3 to the length of the matching SIMPLEBUS mode. For
                        ' example, 6 + 16 + 6 + 3 = 31 when MaxCaratteri is 16.
                        nByteRx = 6 + MaxCaratteri + 6 + 3
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndNOME_Top)
                        SysType = SIMPLEBUS_TOP
                        SysMode = CODICE_INDNome
                        nByteRx = 6 + MaxCaratteri + 6 + 3
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndNoNOME_Top)
                        SysType = SIMPLEBUS_TOP
                        SysMode = CODICE_INDNoNome
                        nByteRx = 6 + MaxCaratteri + 6 + 3
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndAlfanumNOME_Top)
                        SysType = SIMPLEBUS_TOP
                        SysMode = CODICE_INDNomeAlfaNum
                        nByteRx = 6 + MaxCaratteri + 6 + 3
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndAlfanumNoNOME_Top)
                        SysType = SIMPLEBUS_TOP
                        SysMode = CODICE_INDNoNomeAlfaNum
                        nByteRx = 6 + MaxCaratteri + 6 + 3
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChCodIndImmotec_Top)
                        SysType = SIMPLEBUS_TOP
                        SysMode = CODICE_INDNomeImmotec
                        If Articolo = Art3360 Or Articolo = Art3451 Then
                           MaxCaratteri = 18
                        Else
                           MaxCaratteri = 16
                        End If
                        nByteRx = 6 + MaxCaratteri + 2 + 1 + 5 + 3
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_ChStandardImmotec_Top)
                        SysType = SIMPLEBUS_TOP
                        SysMode = CODICE_StandardImmotec
                        If Articolo = Art3360 Or Articolo = Art3451 Then
                           MaxCaratteri = 18
                        Else
                           MaxCaratteri = 16
                        End If
                        ' With MaxCaratteri at 16 this gives 6 + 16 + 1 + 1 + 6 + 3 = 33.
                        nByteRx = 6 + MaxCaratteri + 1 + 1 + 6 + 3
                        If frmBuffer(2) = &HF3 Then frmBuffer(2) = &H3
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If


                     ' COMELBUS headers use a fixed length of 27. Unlike the SIMPLEBUS cases, they
                     ' apply no &HF3 substitution to the count high byte.
                     Case Asc(CMD_Ch4DIGIT)
                        SysType = COMELBUS
                        SysMode = CODICE_4DIGIT
                        nByteRx = 27
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     Case Asc(CMD_Ch6DIGIT)
                        SysType = COMELBUS
                        SysMode = CODICE_6DIGIT
                        nByteRx = 27
                        nRecord = frmBuffer(2) * 256 + frmBuffer(3)
                        If nRecord > 0 Then
                           WaitCfg = True
                           Exit While
                        Else
                           MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                           WaitCfg = False
                           RubricaVuota = True
                           Exit While
                        End If

                     ' An unrecognised type letter leaves the result False without leaving the
                     ' loop. Every later pass finds the same first STX and the same header, so the
                     ' wait then lasts until timeoutPort.
                     Case Else
                        WaitCfg = False

                  End Select
               End If

            ElseIf PublicVar.GestPasswords Then
               'Controlla il numero di record
               If CommPort.Read(1) <> -1 Then
                  ' For passwords the header is four bytes: STX, count high byte, count low byte,
                  ' ETX, with ETX at offset 3.
                  RxBuffer(i) = CInt(CommPort.InputStream(0))
                  i = i + 1
               End If

               For ris = 0 To i - 1
                  If RxBuffer(ris) = STX Then
                     TotalAck = 0
                     For FrmTotalAck = 0 To i - ris
                        frmBuffer(FrmTotalAck) = RxBuffer(ris + FrmTotalAck)
                        TotalAck = TotalAck + 1
                     Next
                     Exit For
                  End If
               Next

               If (frmBuffer(3) = ETX) Then
                  ' After the copy, offset 0 always holds STX, so this inner test fails only on
                  ' the ETX side. When it fails, the loop ends with False.
                  If frmBuffer(0) = STX And frmBuffer(3) = ETX Then

                     ' Password records have a fixed length of 9. The count goes to nRecordPwd,
                     ' using the same &HF3 high-byte rule as for names.
                     nByteRx = 9
                     If frmBuffer(1) = &HF3 Then frmBuffer(1) = &H3
                     nRecordPwd = frmBuffer(1) * 256 + frmBuffer(2)
                     If nRecordPwd > 0 Then
                        WaitCfg = True
                        Exit While
                     Else
                        MsgBox(Text89(Language), MsgBoxStyle.Information, Application.ProductName)
                        WaitCfg = False
                        RubricaVuota = True
                        Exit While
                     End If
                  Else
                     WaitCfg = False
                     Exit While
                  End If
               Else
                  ' Until ETX reaches offset 3 the result stays False and polling continues.
                  WaitCfg = False
               End If
            End If
         Else
            CommPort.Read(10)
         End If
      End While

      ' After a valid header, a new frmDataView gets its grid table style and column properties
      ' set for names or for passwords, with False passed to the column setter.
      If WaitCfg = True Then
         Dim z As New frmDataView

         If PublicVar.GestNames Then
            z.FormatGridTableStyle()
            z.SetColumnProperty(False)
         ElseIf PublicVar.GestPasswords Then
            z.FormatPwdGridTableStyle()
            z.SetColumnPwdProperty(False)
         End If
      End If

      PublicVar.timeoutPort = False

   End Function

   ''' <summary>
   ''' Waits for one record frame, from the first STX up to and including the first ETX after it,
   ''' and copies it into the caller's byte array. It returns True when the second byte is CMD_NOME
   ''' or CMD_FINE, or when the byte at offset 32 is CMD_FINE. It returns False for any other
   ''' complete frame and on timeout.
   ''' </summary>
   Private Function WaitNameString(ByRef frmBuffer() As Byte) As Boolean

      Dim RxBuffer(100) As Integer
      Dim FrameBuffer(100) As Integer
      Dim i As Integer
      Dim ris As Integer

      Dim TotalAck As Integer
      Dim FrmTotalAck As Integer

      PublicVar.timeoutPort = False

      i = 0
      TotalAck = 0

      FrmTotalAck = 0

      While PublicVar.timeoutPort = False

         Application.DoEvents()

         If i < 100 Then
            If CommPort.Read(1) <> -1 Then
               RxBuffer(i) = CInt(CommPort.InputStream(0))
               i = i + 1
            End If

            For ris = 0 To i - 1
               If RxBuffer(ris) = STX Then
                  TotalAck = 0
                  ' Unlike in WaitCfg, the GoTo stops the copy at the first ETX, so TotalAck is
                  ' the frame length including STX and ETX. For example, STX, CMD_NOME, 20 data
                  ' bytes and ETX give 23.
                  For FrmTotalAck = 0 To i - ris
                     FrameBuffer(FrmTotalAck) = RxBuffer(ris + FrmTotalAck)
                     TotalAck = TotalAck + 1
                     If RxBuffer(ris + FrmTotalAck) = ETX Then
                        GoTo endloop
                     End If
                  Next
                  Exit For
               End If
            Next

endloop:
            ' Until a complete STX…ETX frame is present nothing is decided, and polling continues
            ' with the next byte.
            If TotalAck > 0 Then
               If FrameBuffer(TotalAck - 1) = ETX Then
                  If Chr(FrameBuffer(1)) = CMD_NOME Or Chr(FrameBuffer(1)) = CMD_FINE Or Chr(FrameBuffer(32)) = CMD_FINE Then

                     WaitNameString = True

                     ' Only the first TotalAck bytes of the caller's array are overwritten; the
                     ' bytes after them keep whatever they held. DecodeNameString reads up to the
                     ' first zero byte.
                     For ris = 0 To TotalAck - 1
                        frmBuffer(ris) = CByte(FrameBuffer(ris))
                     Next

                     Exit While
                  Else
                     ' A complete frame of any other type ends the wait with False, which
                     ' RxDatasetRows treats as a failed upload.
                     WaitNameString = False
                     Exit While
                  End If
               End If
            End If
         Else
            ' As in WaitCfg, once 100 bytes are stored the loop only drains the port until
            ' timeoutPort ends it.
            CommPort.Read(10)
         End If
      End While
      PublicVar.timeoutPort = False
   End Function

   ''' <summary>
   ''' Uses the same framing as WaitNameString, but returns the frame as a string of Chr values and
   ''' accepts CMD_PWD in place of CMD_NOME.
   ''' </summary>
   Private Function WaitPasswordString(ByRef frmBuffer As String) As Boolean
      Dim RxBuffer(100) As Integer
      Dim FrameBuffer(100) As Integer
      Dim i As Integer
      Dim ris As Integer

      Dim TotalAck As Integer
      Dim FrmTotalAck As Integer

      PublicVar.timeoutPort = False

      i = 0
      TotalAck = 0

      FrmTotalAck = 0

      ' The ByRef string is cleared first, so on timeout or rejection the caller gets an empty
      ' string back.
      frmBuffer = ""

      While PublicVar.timeoutPort = False

         Application.DoEvents()

         If i < 100 Then
            If CommPort.Read(1) <> -1 Then
               RxBuffer(i) = CInt(CommPort.InputStream(0))
               i = i + 1
            End If

            For ris = 0 To i - 1
               If RxBuffer(ris) = STX Then
                  TotalAck = 0
                  For FrmTotalAck = 0 To i - ris
                     FrameBuffer(FrmTotalAck) = RxBuffer(ris + FrmTotalAck)
                     TotalAck = TotalAck + 1
                     If RxBuffer(ris + FrmTotalAck) = ETX Then
                        GoTo endloop1
                     End If
                  Next
                  Exit For
               End If
            Next

endloop1:
            If TotalAck > 0 Then
               If FrameBuffer(TotalAck - 1) = ETX Then

                  If Chr(FrameBuffer(1)) = CMD_PWD Or Chr(FrameBuffer(1)) = CMD_FINE Or Chr(FrameBuffer(32)) = CMD_FINE Then
                     WaitPasswordString = True

                     For ris = 0 To TotalAck - 1
                        ' Chr maps each byte through the system ANSI code page, whereas
                        ' DecodeNameString builds its text with ChrW.
                        frmBuffer = frmBuffer & Chr(FrameBuffer(ris))
                     Next

                     Exit While
                  Else
                     WaitPasswordString = False
                     Exit While
                  End If
               End If
            End If
         Else
            CommPort.Read(10)
         End If
      End While
      PublicVar.timeoutPort = False
   End Function

   ''' <summary>
   ''' Finishes the transfer. With Tosend empty no byte is written, so a normal run clears the input
   ''' buffer, holds RTS low for about 25 ms, raises it and returns True. An exception takes the
   ''' same close-and-report path as a failed record.
   ''' </summary>
   Private Function EndUpload() As Boolean
      Dim k As Byte
      Dim s As String
      Dim Tosend As String = ""

      Try
         CommPort.ClearInputBuffer()
         CommPort.Rts = False
         For k = 1 To Len(Tosend)
            s = Mid(Tosend, k, 1)
            CommPort.Write(s)
         Next
         Thread.Sleep(25)
         CommPort.Rts = True
         Return True
      Catch ex As Exception
         SendString("")
         Label1.Text = Text34(Language)
         MsgBox(Text34(Language), MsgBoxStyle.Information, Application.ProductName)
         CommPort.Close()
         btnAnnulla.Enabled = True
         btnUpl.Enabled = True
         Return False
      End Try
   End Function

   ''' <summary>
   ''' Receives name records until the end frame. Each frame is decoded into dtName and answered
   ''' with an empty SendString, while the progress bar runs from 1 toward the header's nRecord. It
   ''' returns True only on the CMD_FINE frame. Any other decode result besides 0, a rejected frame
   ''' or a timeout closes the port, shows Text34 and enables both buttons again.
   ''' </summary>
   Private Function RxDatasetRows() As Boolean

      Dim n As Short = 1
      ' This 101-byte buffer is reused for every record frame.
      Dim NameString(100) As Byte 'This is the array of bytes used for icomming datas

      ProgressBar1.Enabled = True
      ' Minimum is set before Maximum, and WaitCfg guarantees that nRecord is at least 1 when this
      ' runs.
      ProgressBar1.Minimum = 1
      ProgressBar1.Maximum = PublicVar.nRecord
      ProgressBar1.Visible = True

      Do While WaitNameString(NameString) = True

         ' DecodeNameString returns 1 for the end frame, 0 for a stored row, 2 for an unknown
         ' SysMode and 3 when no row was added for any other reason.
         Select Case (DecodeNameString(NameString))
            Case 1
               Return True
            Case 0
               ' The input is cleared before the empty SendString, so the next WaitNameString
               ' starts from fresh bytes. n counts the stored rows for the progress bar.
               CommPort.ClearInputBuffer()
               SendString("")
               ProgressBar1.Value = n
               n = n + 1
            Case Else
               SendString("")
               Label1.Text = Text34(Language)
               MsgBox(Text34(Language), MsgBoxStyle.Information, Application.ProductName)
               CommPort.Close()
               btnAnnulla.Enabled = True
               btnUpl.Enabled = True
               Return False
         End Select
      Loop

      ' Reached when WaitNameString returns False, either on a timeout or on a frame of an
      ' unexpected type.
      SendString("")
      Label1.Text = Text34(Language)
      MsgBox(Text34(Language), MsgBoxStyle.Information, Application.ProductName)
      CommPort.Close()
      btnAnnulla.Enabled = True
      btnUpl.Enabled = True
      Return False
   End Function

   ''' <summary>
   ''' Turns one raw name frame into a dtName row, choosing the field layout from the SysType and
   ''' SysMode set by WaitCfg. It returns 1 for the CMD_FINE end frame, 0 when the row is added, 2
   ''' for an unknown SysMode and 3 when adding fails. The result starts at 3, so a SysType that
   ''' matches no case also yields 3 and no row.
   ''' </summary>
   Private Function DecodeNameString(ByRef frmBuffer() As Byte) As Integer
      Dim dr2 As DataRow = dtName.NewRow()
      Dim CaratteriAlfabeto As String = ""
      Dim Record As String = ""
      Dim n As Short = 0

      DecodeNameString = 3

      ' The frame becomes text with ChrW, one character per byte, stopping at the first zero byte.
      ' Each Mid$ position is therefore the frame offset plus one: position 1 is STX and position
      ' 2 is the type letter.
      For Each B As Byte In frmBuffer
         If B = 0 Then Exit For
         Record = Record & (ChrW(B))
      Next

      If Mid$(Record, 2, 1) = CMD_FINE Then
         Return 1
      Else
         Select Case PublicVar.SysType
            ' SIMPLEBUS layout: Codice is at positions 3–5, the name starts at 6 and runs for
            ' MaxCaratteri characters, and CodiceInd follows the name. With MaxCaratteri at 16 the
            ' name is 6–21 and CodiceInd is 22–27.
            Case SIMPLEBUS 'STAND
               Select Case PublicVar.SysMode
                  Case STANDARD 'STAND
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     DecodeNameString = 0
                  Case CODICE_INDNome 'CODICIND NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     DecodeNameString = 0
                  Case CODICE_INDNoNome 'CODICIND No NOME
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     DecodeNameString = 0
                  Case CODICE_INDNomeAlfaNum 'CODICIND NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     DecodeNameString = 0
                  Case CODICE_INDNoNomeAlfaNum 'CODICIND No NOME
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     DecodeNameString = 0
                  ' In this mode the single BridetiaKey character sits two positions after the
                  ' name, followed by five CodiceInd characters. With MaxCaratteri at 18 that is
                  ' position 26, then 27–31.
                  Case CODICE_INDNomeImmotec 'Immotec Key NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("BridetiaKey") = Mid$(Record, 6 + MaxCaratteri + 2, 1)
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri + 2 + 1, 5)
                     DecodeNameString = 0
                  ' BridetiaKey sits one position after the name, for example at position 23 when
                  ' MaxCaratteri is 16.
                  Case CODICE_StandardImmotec 'StandardImmotec Key NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("BridetiaKey") = Mid$(Record, 6 + MaxCaratteri + 1, 1)
                     DecodeNameString = 0
                  Case Else
                     DecodeNameString = 2
               End Select
            ' SIMPLEBUS_TOP adds a three-digit Plot after the fields of the matching SIMPLEBUS
            ' mode. In STANDARD with MaxCaratteri at 16, Plot is read at positions 28–30, six
            ' positions past the name, even though no CodiceInd is stored.
            Case SIMPLEBUS_TOP 'Top
               Select Case PublicVar.SysMode
                  Case STANDARD 'STAND
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("Plot") = CInt(Mid$(Record, 6 + MaxCaratteri + 6, 3))
                     DecodeNameString = 0
                  Case CODICE_INDNome 'CODICIND NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     dr2("Plot") = CInt(Mid$(Record, 6 + MaxCaratteri + 6, 3))
                     DecodeNameString = 0
                  Case CODICE_INDNoNome 'CODICIND No NOME
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     dr2("Plot") = CInt(Mid$(Record, 6 + MaxCaratteri + 6, 3))
                     DecodeNameString = 0
                  Case CODICE_INDNomeAlfaNum 'CODICIND NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     dr2("Plot") = CInt(Mid$(Record, 6 + MaxCaratteri + 6, 3))
                     DecodeNameString = 0
                  Case CODICE_INDNoNomeAlfaNum 'CODICIND No NOME
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri, 6)
                     dr2("Plot") = CInt(Mid$(Record, 6 + MaxCaratteri + 6, 3))
                     DecodeNameString = 0
                  Case CODICE_INDNomeImmotec 'Immotec Key NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("BridetiaKey") = Mid$(Record, 6 + MaxCaratteri + 2, 1)
                     dr2("CodiceInd") = Mid$(Record, 6 + MaxCaratteri + 2 + 1, 5)
                     dr2("Plot") = CInt(Mid$(Record, 6 + MaxCaratteri + 2 + 1 + 5, 3))
                     DecodeNameString = 0
                  Case CODICE_StandardImmotec 'StandardImmotec Key NOME
                     dr2("Utente") = Trim(Mid$(Record, 6, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 3))
                     dr2("BridetiaKey") = Mid$(Record, 6 + MaxCaratteri + 1, 1)
                     ' Plot is read at 6 + MaxCaratteri + 8, for example positions 30–32 when
                     ' MaxCaratteri is 16.
                     dr2("Plot") = CInt(Mid$(Record, 6 + MaxCaratteri + 1 + 1 + 6, 3))
                     DecodeNameString = 0
                  Case Else
                     DecodeNameString = 2
               End Select
            ' COMELBUS layout: a four-character Codice at positions 3–6, a two-digit Plot at 7–8
            ' in CODICE_6DIGIT only, and the name from position 9.
            Case COMELBUS 'Horizon
               Select Case PublicVar.SysMode
                  Case CODICE_4DIGIT 'STAND
                     dr2("Utente") = Trim(Mid$(Record, 9, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 4))
                     DecodeNameString = 0
                  Case CODICE_6DIGIT 'CODICIND NOME
                     dr2("Utente") = Trim(Mid$(Record, 9, MaxCaratteri))
                     dr2("Codice") = CInt(Mid$(Record, 3, 4))
                     dr2("Plot") = CInt(Mid$(Record, 7, 2))
                     DecodeNameString = 0
                  Case Else
                     DecodeNameString = 2
               End Select
         End Select

         ' The character replacement applies only to modes that store a name; the NoNome modes
         ' leave Utente unset.
         If PublicVar.SysMode <> CODICE_INDNoNome And PublicVar.SysMode <> CODICE_INDNoNomeAlfaNum Then
            ' Each character of the trimmed name is matched against the raw frame byte at the same
            ' index, counted from where the name starts: offset 8 for COMELBUS and offset 5
            ' otherwise.
            For n = 0 To Len(dr2("Utente")) - 1

               Select Case PublicVar.SysType
                  Case COMELBUS
                     ' The replacement table depends on SysType and, outside COMELBUS, on
                     ' Articolo. A byte missing from the table yields the "null" sentinel, and the
                     ' character is kept as it is.
                     Select Case frmBuffer(8 + n)
                        Case &HE1
                           CaratteriAlfabeto = ChrW(&HDF)
                        Case &H99
                           CaratteriAlfabeto = ChrW(&HD6)
                        Case &H9D
                           CaratteriAlfabeto = ChrW(&HD8)
                        Case &H9A
                           CaratteriAlfabeto = ChrW(&HDC)
                        Case &HB6
                           CaratteriAlfabeto = ChrW(&HC2)
                        Case &H8E
                           CaratteriAlfabeto = ChrW(&HC4)
                        Case &H8F
                           CaratteriAlfabeto = ChrW(&HC5)
                        Case &H27
                           CaratteriAlfabeto = ChrW(&H27)
                        Case &H5F
                           CaratteriAlfabeto = ChrW(&H5F)
                        Case &H2D
                           CaratteriAlfabeto = ChrW(&H2D)
                        Case &H2A
                           CaratteriAlfabeto = ChrW(&H2A)
                        Case &H2E
                           CaratteriAlfabeto = ChrW(&H2E)
                        Case &H7C
                           CaratteriAlfabeto = ChrW(&H7C)
                        Case Else
                           CaratteriAlfabeto = "null"
                     End Select
                  Case Else
                     If Articolo = Art3360 Then
                        Select Case frmBuffer(5 + n)
                           Case &HA1
                              CaratteriAlfabeto = ChrW(&H143)
                           Case &HA2
                              CaratteriAlfabeto = ChrW(&H141)
                           Case &HA3
                              CaratteriAlfabeto = ChrW(&H104)
                           Case &HA4
                              CaratteriAlfabeto = ChrW(&H106)
                           Case &HA5
                              CaratteriAlfabeto = ChrW(&H118)
                           Case &HAA
                              CaratteriAlfabeto = ChrW(&H11A)
                           Case &HAD
                              CaratteriAlfabeto = ChrW(&H10C)
                           Case &HAE
                              CaratteriAlfabeto = ChrW(&H158)
                           Case &HA0
                              CaratteriAlfabeto = ChrW(&H179)
                           Case &HA6
                              CaratteriAlfabeto = ChrW(&H15A)
                           Case &HA7
                              CaratteriAlfabeto = ChrW(&H17B)
                           Case &HA8
                              CaratteriAlfabeto = ChrW(&H11E)
                           Case &HAB
                              CaratteriAlfabeto = ChrW(&H15E)
                           Case &HAC
                              CaratteriAlfabeto = ChrW(&H130)
                           Case &H17
                              CaratteriAlfabeto = ChrW(&H5D0) 'alef
                           Case &H18
                              CaratteriAlfabeto = ChrW(&H5D1) 'bet
                           Case &H19
                              CaratteriAlfabeto = ChrW(&H5D2) 'gimel
                           Case &H1A
                              CaratteriAlfabeto = ChrW(&H5D3) 'dalet
                           Case &H1B
                              CaratteriAlfabeto = ChrW(&H5D4) 'he
                           Case &H1C
                              CaratteriAlfabeto = ChrW(&H5D5) 'vav
                           Case &H1D
                              CaratteriAlfabeto = ChrW(&H5D6) 'zain
                           Case &H1E
                              CaratteriAlfabeto = ChrW(&H5D7) 'hed
                           Case &H1F
                              CaratteriAlfabeto = ChrW(&H5D8) 'tet
                           Case &H7B
                              CaratteriAlfabeto = ChrW(&H5D9) 'yod
                           Case &H7C
                              CaratteriAlfabeto = ChrW(&H5DA) 'kaf sofit
                           Case &H7D
                              CaratteriAlfabeto = ChrW(&H5DB) 'kaf
                           Case &H7E
                              CaratteriAlfabeto = ChrW(&H5DC) 'lamed
                           Case &H7F
                              CaratteriAlfabeto = ChrW(&H5DD) 'mem sofit
                           Case &H80
                              CaratteriAlfabeto = ChrW(&H5DE) 'mem
                           Case &H81
                              CaratteriAlfabeto = ChrW(&H5DF) 'nun sofit
                           Case &H82
                              CaratteriAlfabeto = ChrW(&H5E0) 'nun
                           Case &H83
                              CaratteriAlfabeto = ChrW(&H5E1) 'samechet
                           Case &H84
                              CaratteriAlfabeto = ChrW(&H5E2) 'ayn
                           Case &H85
                              CaratteriAlfabeto = ChrW(&H5E3) 'pe sofit
                           Case &H86
                              CaratteriAlfabeto = ChrW(&H5E4) 'pe
                           Case &H87
                              CaratteriAlfabeto = ChrW(&H5E5) 'tza sofit
                           Case &H88
                              CaratteriAlfabeto = ChrW(&H5E6) 'tza
                           Case &H89
                              CaratteriAlfabeto = ChrW(&H5E7) 'kuf
                           Case &H8B
                              CaratteriAlfabeto = ChrW(&H5E8) 'reish
                           Case &H8C
                              CaratteriAlfabeto = ChrW(&H5E9) 'shin
                           Case &H8D
                              CaratteriAlfabeto = ChrW(&H5EA) 'tau
                           Case Else
                              CaratteriAlfabeto = "null"
                        End Select
                     ElseIf Articolo = Art3451 Then
                        Select Case frmBuffer(5 + n)
                           Case &HA1
                              CaratteriAlfabeto = ChrW(&H143)
                           Case &HA2
                              CaratteriAlfabeto = ChrW(&H141)
                           Case &HA3
                              CaratteriAlfabeto = ChrW(&H104)
                           Case &HA4
                              CaratteriAlfabeto = ChrW(&H106)
                           Case &HA5
                              CaratteriAlfabeto = ChrW(&H118)
                           Case &HAA
                              CaratteriAlfabeto = ChrW(&H11A)
                           Case &HAD
                              CaratteriAlfabeto = ChrW(&H10C)
                           Case &HAE
                              CaratteriAlfabeto = ChrW(&H158)
                           Case &HA0
                              CaratteriAlfabeto = ChrW(&H179)
                           Case &HA6
                              CaratteriAlfabeto = ChrW(&H15A)
                           Case &HA7
                              CaratteriAlfabeto = ChrW(&H17B)
                           Case &HA8
                              CaratteriAlfabeto = ChrW(&H11E)
                           Case &HAB
                              CaratteriAlfabeto = ChrW(&H15E)
                           Case &HAC
                              CaratteriAlfabeto = ChrW(&H130)
                           Case Else
                              CaratteriAlfabeto = "null"
                        End Select
                     ElseIf Articolo = Art3070_B Or Articolo = Art3072_B Then
                        Select Case frmBuffer(5 + n)
                           Case &H8E
                              CaratteriAlfabeto = ChrW(&HC4)
                           Case &H8F
                              CaratteriAlfabeto = ChrW(&HC5)
                           Case &HE0
                              CaratteriAlfabeto = ChrW(&HDF)
                           Case &H99
                              CaratteriAlfabeto = ChrW(&HD6)
                           Case &HAE
                              CaratteriAlfabeto = ChrW(&HD8)
                           Case &H9A
                              CaratteriAlfabeto = ChrW(&HDC)
                           Case &H92
                              CaratteriAlfabeto = ChrW(&HC6)
                           Case Else
                              CaratteriAlfabeto = "null"
                        End Select
                     Else
                        Select Case frmBuffer(5 + n)
                           Case &HE1
                              CaratteriAlfabeto = ChrW(&HDF)
                           Case &H99
                              CaratteriAlfabeto = ChrW(&HD6)
                           Case &H9D
                              CaratteriAlfabeto = ChrW(&HD8)
                           Case &H9A
                              CaratteriAlfabeto = ChrW(&HDC)
                           Case &HB6
                              CaratteriAlfabeto = ChrW(&HC2)
                           Case &H8E
                              CaratteriAlfabeto = ChrW(&HC4)
                           Case &H8F
                              CaratteriAlfabeto = ChrW(&HC5)
                           Case Else
                              CaratteriAlfabeto = "null"
                        End Select
                     End If
               End Select

               ' The character at index n is replaced by splicing. For example, n = 2 on "ABCD"
               ' keeps "AB", inserts the replacement, then appends from position 4, giving "AB" &
               ' replacement & "D".
               If CaratteriAlfabeto <> "null" Then
                  dr2("Utente") = Mid$(dr2("Utente"), 1, n) & CaratteriAlfabeto & _
                                  Mid$(dr2("Utente"), n + 2)
               End If
            Next
         End If
      End If

      ' The row is added only when a layout matched. If Rows.Add throws, the message is shown and
      ' the result becomes 3, which RxDatasetRows treats as a failure.
      If DecodeNameString = 0 Then
         Try
            dtName.Rows.Add(dr2)
         Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
            DecodeNameString = 3
         End Try
         Label1.Text = Text36(Language) + dr2("Utente")
      Else
         Label1.Text = Text36(Language) & "ERR"
      End If

   End Function

   ''' <summary>
   ''' Password counterpart of RxDatasetRows: the progress bar is bounded by nRecordPwd and each
   ''' frame is decoded into dtPwd. The return value and the failure handling follow the same rules.
   ''' </summary>
   Private Function RxDatasetPwdRows() As Boolean

      Dim n As Short = 1
      Dim pwdString As String = ""

      ProgressBar1.Enabled = True
      ProgressBar1.Minimum = 1
      ProgressBar1.Maximum = PublicVar.nRecordPwd
      ProgressBar1.Visible = True

      ' pwdString is refilled by each WaitPasswordString call, which clears it first.
      Do While WaitPasswordString(pwdString) = True

         Select Case (DecodePasswordString(pwdString))
            Case 1
               Return True
            Case 0
               CommPort.ClearInputBuffer()
               SendString("")
               ProgressBar1.Value = n
               n = n + 1
            Case Else
               SendString("")
               Label1.Text = Text34(Language)
               MsgBox(Text34(Language), MsgBoxStyle.Information, Application.ProductName)
               CommPort.Close()
               btnAnnulla.Enabled = True
               btnUpl.Enabled = True
               Return False
         End Select
      Loop

      SendString("")
      Label1.Text = Text34(Language)
      MsgBox(Text34(Language), MsgBoxStyle.Information, Application.ProductName)
      CommPort.Close()
      btnAnnulla.Enabled = True
      btnUpl.Enabled = True
      Return False
   End Function

   ''' <summary>
   ''' Returns 1 when position 2 holds CMD_FINE. It returns 0 when the six characters at positions
   ''' 3–8, trimmed, are stored as Codice in a new dtPwd row, and 3 when setting or adding that row
   ''' throws.
   ''' </summary>
   Private Function DecodePasswordString(ByVal Record As String) As Integer

      Dim drPwd As DataRow = dtPwd.NewRow()

      If Mid$(Record, 2, 1) = CMD_FINE Then
         DecodePasswordString = 1
      Else
         Try
            drPwd("Codice") = Trim(Mid$(Record, 3, 6))
            DecodePasswordString = 0
            dtPwd.Rows.Add(drPwd)
         Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
            DecodePasswordString = 3
         End Try

         Label1.Text = Text132(Language) + drPwd("Codice")
      End If
   End Function

   ''' <summary>
   ''' Writes Record one character at a time. Before each write it clears PublicVar.TxOK, then spins
   ''' until CommPort_TxCompleted sets it, so each character is written only after the previous one
   ''' has been reported sent. RTS stays low for the whole write and is raised 25 ms after the last
   ''' character. An empty Record only clears the input buffer and pulses RTS.
   ''' </summary>
   Private Sub SendString(ByVal Record As String)
      ' Because the counter is a Byte, Record must be at most 255 characters. The frames sent from
      ' this form are much shorter.
      Dim i As Byte
      Dim ris As String

      Try
         CommPort.ClearInputBuffer()
         CommPort.Rts = False
         For i = 1 To Len(Record)
            PublicVar.TxOK = False
            ris = Mid(Record, i, 1)
            CommPort.Write(ris)
            Do
            Loop Until PublicVar.TxOK
         Next
         Thread.Sleep(25)
         CommPort.Rts = True
      Catch ex As Exception
         ' On an exception the port is closed, Text34 is shown and both buttons are enabled again.
         ' The caller is not told, because this is a Sub.
         SendString("")
         MsgBox(Text34(Language), MsgBoxStyle.Information, Application.ProductName)
         CommPort.Close()
         btnAnnulla.Enabled = True
         btnUpl.Enabled = True
      End Try
   End Sub

   ''' <summary>
   ''' Only sets DialogResult to Cancel. During an upload CheckComm disables this button, and the
   ''' failure paths enable it again.
   ''' </summary>
   Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
   End Sub

   ''' <summary>
   ''' Setting PublicVar.TxOK releases the spin in SendString after each character is sent.
   ''' </summary>
   Public Sub CommPort_TxCompleted(ByVal COMPort As Rs232) Handles CommPort.TxCompleted
      PublicVar.TxOK = True
   End Sub

   ''' <summary>
   ''' The texts come from arrays indexed by Language. The caption names either the names list or
   ''' the passwords list, and it keeps its designer value when neither flag is set.
   ''' </summary>
   Private Sub SelectLangText()
      btnAnnulla.Text = Text43(Language)
      btnUpl.Text = Text28(Language)
      If PublicVar.GestNames Then
         Me.Text = Text90(Language) & " - " & Text118(Language)
      ElseIf PublicVar.GestPasswords Then
         Me.Text = Text90(Language) & " - " & Text119(Language)
      End If
      Me.Label1.Text = Text83(Language)
   End Sub
End Class
