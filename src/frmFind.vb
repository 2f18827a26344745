' A search dialog that looks up the typed text in the shared dtName table and reports the matching
' row index through SelRecord. Up to three columns are tried in a fixed order: name (0), then code
' (1), then the optional column (2), each only when its box is ticked. The first hit ends the
' search. On success the form closes with OK. On a miss it stays open with SelRecord set to -1.
Option Explicit On 

Public Class frmFind

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

        SelectLangText()

        ' The third search column is only offered when SysMode is non-zero; otherwise its
        ' visibility is left as designed.
        If SysMode <> 0 Then
            ChkBoxCampoCodInd.Visible = True
        End If

    End Sub

    Private Sub BtnTrova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTrova.Click
        Dim I As Integer = -1
        Dim Fnd As Boolean = False

        ' The text is uppercased before comparing, and the comparison is exact, so "abc" matches
        ' only a stored "ABC".
        If ChkBoxCampoNome.Checked Then

            TxtBox1.Text = TxtBox1.Text.ToUpper

            ' Only the first nRecord rows are scanned, so nRecord must not exceed the row count of
            ' dtName.
            For I = 0 To nRecord - 1
                If TxtBox1.Text = dtName.Rows(I).Item(0) Then
                    Fnd = True
                    Exit For
                End If
            Next
        End If

        ' Checking Not Fnd makes an earlier column win. A name match in row 3 stops here even if a
        ' code matches in row 1.
        If ChkBoxCampoCod.Checked And Not Fnd Then

            TxtBox1.Text = TxtBox1.Text.ToUpper

            For I = 0 To nRecord - 1
                If TxtBox1.Text = dtName.Rows(I).Item(1) Then
                    Fnd = True
                    Exit For
                End If
            Next
        End If

        If ChkBoxCampoCodInd.Checked And Not Fnd Then

            TxtBox1.Text = TxtBox1.Text.ToUpper

            For I = 0 To nRecord - 1
                If TxtBox1.Text = dtName.Rows(I).Item(2) Then
                    Fnd = True
                    Exit For
                End If
            Next
        End If

        If Not Fnd Then
            MsgBox(Text50(Language), MsgBoxStyle.Information, Application.ProductName)
            SelRecord = -1
            Exit Sub
        End If

        SelRecord = I
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBox1.TextChanged
        ' Keeps Find disabled while the box is empty.
        If TxtBox1.Text <> "" Then
            BtnTrova.Enabled = True
        Else
            BtnTrova.Enabled = False
        End If
    End Sub

    Private Sub ChkBoxCampoNome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBoxCampoNome.CheckedChanged

    End Sub

    Private Sub SelectLangText()
        Label1.Text = Text45(Language)
        BtnTrova.Text = Text75(Language)
        BtnEsci.Text = Text70(Language)
        GroupBox1.Text = Text46(Language)
        ChkBoxCampoCodInd.Text = Text7(Language)
        ChkBoxCampoCod.Text = Text47(Language)
        ChkBoxCampoNome.Text = Text48(Language)
        Me.Text = Text49(Language)
    End Sub
End Class
