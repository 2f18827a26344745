' Asks whether to save the current list before going on, and reports the outcome to the caller
' through the shared ExitFlag. It acts on the names dataset or the passwords dataset, depending on
' GestNames and GestPasswords. Yes writes to the known path, or shows SaveFileDlg2 when no usable
' path exists or a new dataset needs a file. The dialog's FileOk handler does the actual write to
' the chosen file. No marks the in-memory changes as accepted without writing. Cancel leaves
' ExitFlag False.
Option Explicit On 

Imports System.Windows.Forms
Imports System.IO

Public Class frmReqToSave

    Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

        ExitFlag = False

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If GestNames Then
            ' A list with no file yet is not written here. A path too long or unsupported is
            ' replaced by the marker, so the condition below asks for a file.
            Try
                If XMLPath <> "NotAValidPath" Then dsName.WriteXml(XMLPath)
            Catch pathEx As PathTooLongException
                XMLPath = "NotAValidPath"
            Catch notSupEx As NotSupportedException
                XMLPath = "NotAValidPath"
            End Try

            ' When dsChanged and AddDataset are both set and the path is usable, the data has
            ' already been written to XMLPath above and the dialog still asks for a file.
            If XMLPath = "NotAValidPath" Or (dsChanged And AddDataset) Then
                Try
                    With SaveFileDlg2
                        .Filter = "File XML (*.xml)|*.xml"
                        .Title = Text81(Language)
                        .RestoreDirectory = True
                        .ShowHelp = False
                        .ValidateNames = True
                        ' ExitFlag follows the dialog result. Cancelling the file dialog leaves it
                        ' False, so the caller does not go on even though this form returns Yes.
                        If SaveFileDlg2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ExitFlag = True
                        Else
                            ExitFlag = False
                        End If
                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
                End Try
            Else
                ' AcceptChanges clears the pending-change state after the write, so the dataset no
                ' longer reports unsaved edits.
                dsName.AcceptChanges()
                ExitFlag = True
            End If
        ElseIf GestPasswords Then
            Try
                If XMLPwdPath <> "NotAValidPath" Then dsPwd.WriteXml(XMLPwdPath)
            Catch pathEx As PathTooLongException
                XMLPwdPath = "NotAValidPath"
            Catch notSupEx As NotSupportedException
                XMLPwdPath = "NotAValidPath"
            End Try

            ' Unlike the names branch, the passwords branch asks for a file whenever AddDataset is
            ' set, regardless of whether anything changed.
            If XMLPwdPath = "NotAValidPath" Or AddDataset Then
                Try
                    With SaveFileDlg2
                        .Filter = "File XML (*.xml)|*.xml"
                        .Title = Text128(Language)
                        .RestoreDirectory = True
                        .ShowHelp = False
                        .ValidateNames = True
                        If SaveFileDlg2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ExitFlag = True
                        Else
                            ExitFlag = False
                        End If
                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
                End Try
            Else
                dsPwd.AcceptChanges()
                ExitFlag = True
            End If
        End If
        ' Yes is returned whichever path was taken; ExitFlag carries whether saving actually
        ' finished.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        If GestNames Then
            ' AcceptChanges commits the edits in memory only, so nothing is written and they are
            ' no longer seen as unsaved.
            dsName.AcceptChanges()
        ElseIf GestPasswords Then
            dsPwd.AcceptChanges()
        End If
        ExitFlag = True
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ExitFlag = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Raised when the user confirms a file name, before ShowDialog returns OK. It stores the new
    ''' path so later saves reuse it, writes the dataset and accepts its changes.
    ''' </summary>
    Private Sub SaveFileDlg2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDlg2.FileOk
        If GestNames Then
            XMLPath = SaveFileDlg2.FileName
            dsName.WriteXml(XMLPath)
            dsName.AcceptChanges()
        ElseIf GestPasswords Then
            XMLPwdPath = SaveFileDlg2.FileName
            dsPwd.WriteXml(XMLPwdPath)
            dsPwd.AcceptChanges()
        End If
        ExitFlag = True
    End Sub

    Private Sub SelectLangText()
        If GestNames Then
            LabelNameFiles.Text = FileName
        ElseIf GestPasswords Then
            LabelNameFiles.Text = FileNamePwd
        End If

        ' SaveFileForUpl selects a different prompt text. The label above shows the file name of
        ' the active mode.
        If SaveFileForUpl Then
            Label1.Text = Text95(Language)
        Else
            Label1.Text = Text51(Language)
        End If

        btnNo.Text = Text52(Language)
        btnAnnulla.Text = Text43(Language)
    End Sub

    Private Sub frmReqToSave_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        SelectLangText()

        ' Resetting on every activation means ExitFlag is False until one of the buttons decides
        ' otherwise.
        ExitFlag = False

    End Sub
End Class
