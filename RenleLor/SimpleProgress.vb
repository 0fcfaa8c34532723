''' <summary>
''' Shows a topmost wait dialog whose progress bar and cancel button are exposed through the shared
''' SProgBar and SprogCancel, set on load and cleared on closing. The cancel button sets the shared
''' SProgressCancel flag. A timer reveals the bar once its value exceeds zero and disables
''' cancelling above 97.
''' </summary>
Public Class SimpleProgress

    Private Sub SimpleProgress_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing these stops the shared references from pointing at this form's controls after
        ' it closes.
        SProgBar = Nothing
        SprogCancel = Nothing
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToParent()
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        Me.Text = GB_Helper.LangTxt(1400)
        btn_Abbrechen.Text = GB_Helper.LangTxt(2)
        Label1.Text = GB_Helper.LangTxt(1401)
        Me.BackColor = Color.WhiteSmoke
        Me.TopMost = True
        GB_Runder_Progresswait1.isRunning = True
        ' Reset on every load, or a cancel from an earlier showing would stay set.
        SProgressCancel = False
        SProgBar = ProgressBar1
        SprogCancel = btn_Abbrechen
        btn_Abbrechen.Enabled = True
        Timer1.Enabled = True
    End Sub
    Private Sub btn_Abbrechen_Click(sender As Object, e As EventArgs) Handles btn_Abbrechen.Click
        SProgressCancel = True
        btn_Abbrechen.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ProgressBar1.Visible = False AndAlso ProgressBar1.Value > 0 Then ProgressBar1.Visible = True
        If ProgressBar1.Value > 97 AndAlso btn_Abbrechen.Enabled = True Then
            ' DoEvents lets the disabled button repaint at once.
            btn_Abbrechen.Enabled = False : My.Application.DoEvents()
        End If
    End Sub
End Class
