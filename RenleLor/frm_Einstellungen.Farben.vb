Partial Public Class frm_Einstellungen

    ''' <summary>
    ''' Fills a colour picker with the names of the known colours, the system colours only when asked.
    ''' The names are what Color.FromName reads back from the settings.
    ''' </summary>
    Private Sub BuildColorDropdown(ByVal Auswahl As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal MitSystemfarben As Boolean)
        Auswahl.Items.Clear()
        For Each Farbe As KnownColor In [Enum].GetValues(GetType(KnownColor))
            If MitSystemfarben Or Not Color.FromKnownColor(Farbe).IsSystemColor Then Auswahl.Items.Add(Farbe.ToString)
        Next
    End Sub

End Class
