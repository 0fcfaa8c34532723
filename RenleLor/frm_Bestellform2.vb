''' <summary>
''' Form that first shows a local start page in its browser, then, on the first timer tick, loads
''' the page for a link ID.
''' </summary>
Public Class frm_Bestellform2

    Private Sub frm_Bestellform2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Font is adjusted only when its height falls outside 14 to 16.
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        End If

        Me.CenterToParent()
        WebBrowser1.Navigate(GB_Helper.SessionTemp & "Start.htm")
        tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' Disabling first makes the timer fire only once.
        tmr_Load.Enabled = False
        WebBrowser1.Navigate(GB_Helper.GBInet.LinkDurchLinkID("20091229"))
    End Sub

    Private Sub Form_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        ' Runs on every move of the form.
        WP_Module1.WP.FormEnsureVisible(Me)
    End Sub

End Class
