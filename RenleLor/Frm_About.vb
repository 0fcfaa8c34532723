' Fills the About dialog when it loads, using the language-dependent texts from LangTxt and the
' product and edition settings. The window is centred, and its fonts are adjusted when the form's
' font height is outside 14 to 16. Clicking the picture or the label opens a web page in the
' default handler. The close button shuts the form.
Imports GB_Helper
Public Class frm_About

    Private Sub frm_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then _
            GBFunc.SchriftGroesseAnpassen(Me)

        LabelX2.Text = "Version " & Product.Version
        Me.Text = LangTxt(1433)
        btn_Close.Text = LangTxt(1103)

        Dim sEditionName$ = ""
        Dim Top% = 735
        ' An edition value not listed here leaves the edition panel empty.
        Select Case ProductSetting.EditionTyp
            Case EdiTp.Lite : sEditionName = "Lite Edition"
            Case EdiTp.Standard : sEditionName = "Standard Edition"
            Case EdiTp.Professional : sEditionName = "Professional Edition"
            Case EdiTp.Enterprise : sEditionName = "Enterprise Edition" : Top% = 725
            Case EdiTp.Ultimate : sEditionName = "Ultimate Edition" : Top% = 725
        End Select
        Panel_Liz_Edition.Text = sEditionName
        ' A value of 0 and Integer.MaxValue share one text, and 1 has its own. Any other count,
        ' such as 5, is shown between texts 1366 and 1367.
        Select Case ProductSetting.NetworkLizenz
            Case 0, Integer.MaxValue : Panel_Liz_Netzwerk.Text = LangTxt(1364)
            Case 1 : Panel_Liz_Netzwerk.Text = LangTxt(1365)
            Case Else
                Panel_Liz_Netzwerk.Text = LangTxt(1366) & " " & Format(ProductSetting.NetworkLizenz, "") & " " & LangTxt(1367)
        End Select

        Panel_ProgVersion.Text = "EvlaTro v3, Version " & Product.Version
        Label3.Text = LangTxt(606)

        With RichTextBox1
            ' The placeholders are replaced in the RTF markup after it is loaded, and the year
            ' comes from the current clock.
            .Rtf = LangTxt(546)
            .Rtf = Replace(.Rtf, "%Produktname%", Product.Name)
            .Rtf = Replace(.Rtf, "%Jahr%", Format(Now, "yyyy"))
            .Visible = True
        End With
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' If the link cannot be opened, the error is swallowed, so the click does nothing.
        Try
            Process.Start("http://www.vendor.example")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Try
            ' The language code is trimmed and lower-cased, so " DE " selects link 2131, and any
            ' other language selects 2132.
            If Trim(LCase(LangString)) = "de" Then
                Process.Start(GBInet.LinkDurchLinkID("2131"))
            Else
                Process.Start(GBInet.LinkDurchLinkID("2132"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
