''' <summary>
''' Asks for a zip archive's password, prefilled from the shared Archivieren_ZippDatei and
''' Archivieren_ZippKennwort values, and writes the entered text back to Archivieren_ZippKennwort on
''' OK. Cancelling sets Archivieren_ZippPasswordCanceled and returns DialogResult.Cancel. After
''' loading, tmr_Load enables input, selects the text and starts tmr_Autoclose. That timer counts
''' CountDown down on each tick, shows the remaining count and cancels the dialog at zero, while
''' typing restarts the count.
''' </summary>
Public Class frm_ZippPwd
    ''' <summary>
    ''' Starts at 31 so the first autoclose tick brings it to 30 and the count is shown at once.
    ''' </summary>
    Dim CountDown As Integer = 31

    Private Sub frm_ZippPwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CenterToParent()

        'Schriftgröße der Controls anpassen (an die des Hauptfensters...) 
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then Call GBFunc.SchriftGroesseAnpassen(Me)

        Me.LabelX2.Text = Archivieren_ZippDatei
        Me.TextBox1.Text = Archivieren_ZippKennwort
        Me.LabelX4.Text = ""

        'Multilanguage...
        Me.Text = LangTxt(1038)
        btn_OK.Text = LangTxt(1)
        btn_Abbrechen.Text = LangTxt(2)
        LabelX1.Text = LangTxt(1039)
        LabelX3.Text = LangTxt(1040)

        ' The text box and buttons are enabled, and the default buttons set, only in the timer's
        ' first tick.
        tmr_Load.Enabled = True
    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Archivieren_ZippPasswordCanceled = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Archivieren_ZippKennwort = Me.TextBox1.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        TextBox1.Enabled = True
        btn_Abbrechen.Enabled = True
        btn_OK.Enabled = True

        Me.AcceptButton = btn_OK
        Me.CancelButton = btn_Abbrechen

        Try
            TextBox1.SelectAll()
        Catch ex As Exception

        End Try
        Try
            TextBox1.Focus()
        Catch ex As Exception

        End Try
        Me.tmr_Autoclose.Enabled = True
    End Sub

    Private Sub tmr_Autoclose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Autoclose.Tick
        CountDown -= 1
        ' Values above 30 occur only after a text change set 35, and they leave the label empty.
        If CountDown <= 30 Then
            If CountDown <= 0 Then
                tmr_Autoclose.Enabled = False
                ' Goes through the cancel button's handler, so the canceled flag is set too.
                Call btn_Abbrechen_Click(Nothing, Nothing)
                Exit Sub
            End If
            LabelX4.Text = LangTxt(1041) + " " + Format(CountDown, "") + " " + LangTxt(1042)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' With 35, the next four ticks (34 to 31) show nothing and the fifth shows 30.
        CountDown = 35
        LabelX4.Text = ""
    End Sub

    Private Sub frm_ZippPwd_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        Call WP.FormEnsureVisible(Me)
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        Call WP.HilfeOeffnen("Zipp_Kennwort")
    End Sub

End Class
