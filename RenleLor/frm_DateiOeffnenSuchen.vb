''' <summary>
''' Dialog that looks for the path in DateiOeffnenSuchen_OrdnerDateiname on the root of every ready
''' drive. When it finds the file, it stores the full path in DateiOeffnenSuchen_Result and closes
''' with OK. Load sets the texts and starts the timer, so each search runs in a timer tick. The
''' refresh button restarts the timer for another pass. The first pass skips A: and B:, and the form
''' stays far off-screen until a first pass finds nothing.
''' </summary>
Public Class frm_DateiOeffnenSuchen
    Private ErstSuche As Boolean

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FontHeight < 14 Or FontHeight > 16 Then GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        ' Starts at five working-area widths and three heights away; it is only centered after a
        ' failed first search.
        Me.Location = New Point(5 * Screen.PrimaryScreen.WorkingArea.Width, 3 * Screen.PrimaryScreen.WorkingArea.Height)

        Me.Text = GB_Helper.LangTxt(1435)  '  "Datei nicht gefunden..."

        btn_Abbrechen.Text = GB_Helper.LangTxt(2)  ' &Abbrechen
        btn_OK.Text = GB_Helper.LangTxt(1436)  ' Aktualisieren

        Me.ErstSuche = True
        LabelX1.Text = GB_Helper.LangTxt(1437) & _
                       " <b>" & DateiOeffnenSuchen_OrdnerDateiname & "</b> " & _
                       GB_Helper.LangTxt(1438)
        Timer1.Enabled = True

    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        btn_OK.Enabled = False
        btn_Abbrechen.Enabled = False
        Dim d As System.IO.DriveInfo
        Dim L1 As String
        For Each d In My.Computer.FileSystem.Drives
            L1 = UCase(Strings.Left(d.RootDirectory.FullName.ToString, 2))
            ' Clearing L1 excludes drives A: and B: on the first pass only; refresh passes include
            ' them.
            If (L1 = "A:" Or L1 = "B:") And Me.ErstSuche Then L1 = ""

            If L1 <> "" AndAlso d.IsReady Then
                Dim ok As Boolean = False
                Try
                    ' L1 holds only the drive letter and colon, so a stored path such as
                    ' "\Daten\x.dat" becomes "C:\Daten\x.dat". An error from Exists counts as not
                    ' found.
                    ok = System.IO.File.Exists(L1 & DateiOeffnenSuchen_OrdnerDateiname)
                Catch ex As Exception
                End Try

                If ok Then
                    DateiOeffnenSuchen_Result = L1 & DateiOeffnenSuchen_OrdnerDateiname
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                    Exit Sub
                End If
            End If
        Next
        btn_OK.Enabled = True
        If Me.ErstSuche Then
            Me.ErstSuche = False
            CenterToParent()
        End If
        btn_Abbrechen.Enabled = True
        ' The Escape key only maps to cancel once a search pass has finished.
        CancelButton = btn_Abbrechen
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        btn_OK.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub frm_DateiOeffnenSuchen_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        WP.FormEnsureVisible(Me)
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        WP.HilfeOeffnen("DateiOeffnen_Nicht_Gefunden")
    End Sub
End Class
