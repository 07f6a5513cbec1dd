''' <summary>
''' Lets the user sign in with the trimmed user and licence numbers and then download one version of
''' a BKP, eBKP-H or eBKP-T structure. btnAnmelden_Click calls Customer_Register and fills the list
''' box with tab-separated entries. btnGliederungDownloaden_Click splits the selected entry back
''' into its type and version to choose the download call. All handlers share the mPrineRio instance
''' created on Load, so they depend on Load having run first.
''' </summary>
Public Class frmDownload

    Private mPrineRio As clsPrineRio

    Private Sub FrmDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnAbmelden.Visible = False
        mPrineRio = New clsPrineRio
    End Sub

    Private Sub FrmDownload_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        mPrineRio = Nothing
    End Sub

    Private Sub btnAnmelden_Click(sender As Object, e As EventArgs) Handles btnAnmelden.Click

        Dim benutzernummer As String = tbxBenutzernummer.Text.Trim
        Dim lizenznummer As String = tbxLizenznummer.Text.Trim

        ' If registration fails, the list is not touched, so entries from an earlier successful
        ' sign-in stay selectable.
        If Not mPrineRio.Customer_Register(benutzernummer, lizenznummer) Then
            MsgBox(mPrineRio.ErrorText, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, mPrineRio.ErrorTitel)
            Return
        End If

        Dim bkpVersionen() As Integer = mPrineRio.BKPVersionen
        Dim ebkpHVersionen() As Integer = mPrineRio.EBKPVersionen(False)
        Dim ebkpTVersionen() As Integer = mPrineRio.EBKPVersionen(True)

        ' Clearing first keeps repeated sign-ins from duplicating rows.
        lbxGliederung.Items.Clear()

        ' A Nothing array adds no rows, so a type without versions simply does not appear.
        If bkpVersionen IsNot Nothing Then
            For i As Integer = 0 To bkpVersionen.Length - 1
                lbxGliederung.Items.Add("BKP" & vbTab & bkpVersionen(i).ToString)
            Next
        End If

        If ebkpHVersionen IsNot Nothing Then
            For i As Integer = 0 To ebkpHVersionen.Length - 1
                lbxGliederung.Items.Add("eBKP-H" & vbTab & ebkpHVersionen(i).ToString)
            Next
        End If

        If ebkpTVersionen IsNot Nothing Then
            For i As Integer = 0 To ebkpTVersionen.Length - 1
                lbxGliederung.Items.Add("eBKP-T" & vbTab & ebkpTVersionen(i).ToString)
            Next
        End If

    End Sub

    Private Sub btnAbmelden_Click(sender As Object, e As EventArgs) Handles btnAbmelden.Click

        Dim benutzernummer As String = tbxBenutzernummer.Text.Trim
        Dim lizenznummer As String = tbxLizenznummer.Text.Trim

        If Not mPrineRio.Customer_Unregister(benutzernummer, lizenznummer) Then
            MsgBox("Fehler beim Abmelden", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Return
        End If

        MsgBox("OK, Workstation abgemeldet", MsgBoxStyle.OkOnly)

    End Sub

    Private Sub btnGliederungDownloaden_Click(sender As Object, e As EventArgs) Handles btnGliederungDownloaden.Click

        ' Exactly one selected entry is required, otherwise nothing is downloaded.
        If Not lbxGliederung.SelectedItems.Count = 1 Then
            MsgBox("Bitte eine Gliederung auswählen.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Return
        End If

        ' The entry "eBKP-H" & vbTab & "3" splits into "eBKP-H" and "3", giving art "eBKP-H" and
        ' version 3, so this must match the format written at sign-in.
        Dim arr() As String = Split(lbxGliederung.SelectedItem.ToString, vbTab)
        Dim art As String = arr(0).Trim()
        Dim version As Integer = CInt(arr(1))

        ' An art that matches no case leaves this False, and the failure message is shown.
        Dim downloaded As Boolean = False

        Select Case art
            Case "BKP"
                downloaded = mPrineRio.BKP_Downloaden("de", version)
            Case "eBKP-H"
                downloaded = mPrineRio.EBKP_Downloaden("de", version, 51)
            Case "eBKP-T"
                downloaded = mPrineRio.EBKP_Downloaden("de", version, 52)
        End Select

        Dim msg As String = String.Format("Gliederung:  {0}, Version {1}", art, version.ToString)

        If downloaded Then
            MsgBox(msg & vbNewLine & vbNewLine & "Die Gliederung ist heruntergeladen.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Else
            MsgBox(msg & vbNewLine & vbNewLine & "Die Gliederung konnte nicht heruntergeladen werden.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End If

    End Sub

End Class
