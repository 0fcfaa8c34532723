Public Class Logo

    Private Sub Logo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        FntFakt = 14 / Me.FontHeight
        With Me
            .Width = 256
            .Height = 128
            .CenterToScreen()
            .TopMost = True
            .Label1.Text = Product.Name
            .Label2.Text = "© Copyright 1995-" & Format(Now(), "yyyy") & ", initialize..."
        End With
        My.Application.DoEvents()
    End Sub
End Class
