''' <summary>
''' The print preview that frm_DruckExport opens: it has its owner build the report (ReportDruck), with
''' SimpleProgress as the progress window, then shows its pages to print them; when
''' ReportAlsDateiSpeichern is set it saves the report to ReportExportDateiname instead and closes.
''' </summary>
Public Class Druckvorschau
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Dokument As New C1.C1Preview.C1PrintDocument
    Private Seiten As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
    Private WithEvents btn_Drucken As New Button With {.Text = LangTxt(120), .AutoSize = True}
    Private WithEvents btn_Schliessen As New Button With {.Text = LangTxt(402), .AutoSize = True}

    Public Sub New()
        Text = LangTxt(1110)
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(900, 700)
        Dim Leiste As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        Leiste.Controls.AddRange(New Control() {btn_Drucken, btn_Schliessen})
        Controls.AddRange(New Control() {Seiten, Leiste})
        CancelButton = btn_Schliessen
    End Sub

    Private Sub Druckvorschau_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim Fortschritt As New SimpleProgress
        Fortschritt.Show(Me)
        PrtProgress = SProgBar
        ReportIsCreating = True
        Try
            CType(Owner, frm_DruckExport).ReportDruck(Dokument)
        Finally
            PrtProgress = Nothing
            Fortschritt.Close()
        End Try

        If ReportAlsDateiSpeichern Then
            Dokument.Export(ReportExportDateiname)
            Close()
            Return
        End If

        For i As Integer = 0 To Dokument.PageCount - 1
            Seiten.Controls.Add(New PictureBox With {.Image = Dokument.RenderPage(i), .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(12)})
        Next
    End Sub

    Private Sub btn_Drucken_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Drucken.Click
        Using Druck As New PrintDialog With {.Document = Dokument.CreatePrintDocument(), .UseEXDialog = True}
            If Druck.ShowDialog(Me) = DialogResult.OK Then Druck.Document.Print()
        End Using
    End Sub

    Private Sub btn_Schliessen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Schliessen.Click
        Close()
    End Sub

End Class
