Partial Public Class WP_Class1

    ''' <summary>
    ''' The user's settings start from the basic ones: the main window as designed, centred on the
    ''' screen, with its panes in their designed sizes; then the limits of CuSetinGrenzen. Speichern
    ''' stores them at once.
    ''' </summary>
    Sub SetzeGrundeinstellungen(ByVal Speichern As Boolean)
        With frmMain
            Dim Bereich As Rectangle = Screen.PrimaryScreen.WorkingArea
            Dim Groesse As New Size(Math.Min(.Width, Bereich.Width), Math.Min(.Height, Bereich.Height))
            CUsettings.FMain.Bounds = New Rectangle(Bereich.X + (Bereich.Width - Groesse.Width) \ 2, Bereich.Y + (Bereich.Height - Groesse.Height) \ 2, Groesse.Width, Groesse.Height)
            CUsettings.FMain.NavBarWidth = .NavigationPane1.Width
            CUsettings.FMain.NavBarHeight = .NavigationPane1.NavigationBarHeight
            CUsettings.FMain.DatentraegerWidth = .Panel_Datentraeger.Width
            CUsettings.FMain.DriveinfoHeight = .Panel2.Height
        End With
        CuSetinGrenzen()
        If Speichern Then Save_CU_Settings("")
    End Sub

End Class
