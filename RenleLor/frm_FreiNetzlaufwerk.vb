Imports DevComponents.DotNetBar
Public Class frm_FreiNetzlaufwerk
    Private Sub frm_FreiNetzlaufwerk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.CenterToParent()
        Me.CancelButton = btn_Abbrechen

        ' Cleared so an earlier dialog's path is not handed back.
        ArchivierenFreiUNC = ""

        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)

        btn_OK.Text = GB_Helper.LangTxt(1)
        btn_Abbrechen.Text = GB_Helper.LangTxt(2)
        Me.Text = GB_Helper.LangTxt(1025)
        LabelX2.Text = GB_Helper.LangTxt(1026)

        tmr_Load.Enabled = True

    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextBoxX1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxX1.TextChanged

        ' Split on "\" gives "\\PC\Musik" as "", "", "PC", "Musik", so UBound 3 is the least input
        ' with both computer and share.
        Dim Teile() As String = Split(TextBoxX1.Text, "\")

        If UBound(Teile) >= 3 Then 'beabsichtigt  ist \\PC\C-Programme\, also UBound >= 3, weitere  \ ins Verzeichnis erlaubt
            btn_OK.Enabled = True
            Me.AcceptButton = btn_OK
        Else
            btn_OK.Enabled = False
        End If

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Dim Teile() As String = Split(TextBoxX1.Text, "\")

        If UBound(Teile) >= 3 Then 'beabsichtigt  ist \\PC\C-Programme\, also UBound >= 3, weitere  \ ins Verzeichnis erlaubt

            ' Only parts 2 and 3 are kept, so "\\pc\Musik\Alben" becomes "\\pc\Musik\"; deeper
            ' folders are dropped.
            ArchivierenFreiUNC = "\\" & Teile(2) & "\" & Teile(3) & "\"


            ' Inputs stay disabled during the check because DoEvents below would otherwise let a
            ' second click or Cancel run.
            Me.Cursor = Cursors.WaitCursor
            btn_Abbrechen.Enabled = False
            btn_OK.Enabled = False
            TextBoxX1.Enabled = False

            ' Directory.Exists can block on an unreachable share, so the wait cursor must paint
            ' first.
            My.Application.DoEvents() 'Mausicon zum Leben erwecken

            If IO.Directory.Exists(ArchivierenFreiUNC) = True Then

                Me.Cursor = Cursors.Default
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Else
                Me.Cursor = Cursors.Default
                GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(1027) & " <b>" & ArchivierenFreiUNC & "</b> " & GB_Helper.LangTxt(1028), GB_Helper.LangTxt(1029), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)

                btn_Abbrechen.Enabled = True
                Me.CancelButton = btn_Abbrechen
                btn_OK.Enabled = True
                TextBoxX1.Enabled = True
                Me.AcceptButton = btn_OK
                TextBoxX1.SelectAll()
                TextBoxX1.Focus()
            End If

        Else
            Beep()

        End If
    End Sub

    ''' <summary>
    ''' Focus is set after Load because the form is not yet shown there.
    ''' </summary>
    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        Try
            TextBoxX1.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_FreiNetzlaufwerk_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        WP_Module1.WP.FormEnsureVisible(Me)
    End Sub
End Class
