''' <summary>
''' Warns before a file of a dangerous type (a program or script) is started. Yes starts it; the box
''' below turns the warning off for good (CUsettings.NoHintDangerFile, as in the options).
''' </summary>
Public Class frm_WarnungGefaehrliche_Datei
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents chk_NichtMehrWarnen As New CheckBox With {.Location = New Point(64, 96), .Width = 360, .Text = LangTxt(1553)}

    Public Sub New()
        Text = LangTxt(1551)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(440, 164)
        Dim btn_Ja As New Button With {.Location = New Point(268, 128), .Text = LangTxt(1554), .DialogResult = DialogResult.Yes}
        Dim btn_Nein As New Button With {.Location = New Point(352, 128), .Text = LangTxt(1555), .DialogResult = DialogResult.No}
        Controls.AddRange(New Control() {
            New PictureBox With {.Location = New Point(12, 12), .Size = New Size(32, 32), .Image = SystemIcons.Warning.ToBitmap},
            New Label With {.Location = New Point(64, 12), .Size = New Size(364, 80), .Text = LangTxt(1552)},
            chk_NichtMehrWarnen, btn_Ja, btn_Nein})
        AcceptButton = btn_Nein
        CancelButton = btn_Nein
    End Sub

    Private Sub frm_WarnungGefaehrliche_Datei_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If chk_NichtMehrWarnen.Checked Then
            CUsettings.NoHintDangerFile = True
            WP.Save_CU_Settings("")
        End If
    End Sub

End Class
