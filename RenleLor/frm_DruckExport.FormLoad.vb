Partial Public Class frm_DruckExport

    ''' <summary>
    ''' Opens the window as the last closing left it: size, table type, Word export panel, the columns chosen for
    ''' each table (once that table was built, which is when they were saved) and whether an export opens after
    ''' saving. tmr_Load then fills the category lists and builds the table.
    ''' </summary>
    Private Sub frm_DruckExport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then GBFunc.SchriftGroesseAnpassen(Me)
        setLangTexte()

        With CUsettings.DruckenExport
            If .Bounds.Width > 30 Then Me.Bounds = .Bounds
            If .Maximized Then Me.WindowState = FormWindowState.Maximized
            Select Case .Bereich
                Case 1 : navBtn_Datentraeger.Checked = True
                Case 2 : navBtn_AudioCDs.Checked = True
                Case 3 : navBtn_Dateiliste.Checked = True
                Case Else : navBtn_Uebersicht.Checked = True
            End Select
            ExpandablePanel3.Expanded = .ExportWordExpanded

            If .Uebersicht.LastKate <> "" Then
                chkU_Typ.Checked = .Uebersicht.Typ : chkU_Kategorie.Checked = .Uebersicht.Kate
                chkU_Nummer.Checked = .Uebersicht.Nr : chkU_AufbewOrt.Checked = .Uebersicht.ABW
                chkU_Notiz.Checked = .Uebersicht.Notiz : chkU_Datum.Checked = .Uebersicht.ArchivDatum
            End If
            If .Datentraeger.LastKate <> "" Then
                chkD_Typ.Checked = .Datentraeger.Typ : chkD_Kategorie.Checked = .Datentraeger.Kate
                chkD_Nummer.Checked = .Datentraeger.Nr : chkD_AufbewOrt.Checked = .Datentraeger.ABW
                chkD_Notiz.Checked = .Datentraeger.Notiz : chkD_Datum.Checked = .Datentraeger.ArchivDatum
                chkD_Ordnerstruktur.Checked = .Datentraeger.Ordner : chkD_OrdnerDateien.Checked = .Datentraeger.Dateien
                chkD_Groesse.Checked = .Datentraeger.Groesse : chkD_Dateidatum.Checked = .Datentraeger.DateiDatum
                chkD_Attribute.Checked = .Datentraeger.Attr : chkD_Dauer.Checked = .Datentraeger.Dauer
                chkD_ID3.Checked = .Datentraeger.ID3 : chkD_Abmessungen.Checked = .Datentraeger.Abmessungen
            End If
            If .MusikCDs.LastKate <> "" Then
                chkA_AlbumInterpret.Checked = .MusikCDs.AlbumInterpret : chkA_Kategorie.Checked = .MusikCDs.Kategorie
                chkA_Genre.Checked = .MusikCDs.Genre : chkA_Jahr.Checked = .MusikCDs.Jahr
                chkA_AufBewOrt.Checked = .MusikCDs.ABW : chkA_Notiz.Checked = .MusikCDs.Notiz
                chkA_Nummer.Checked = .MusikCDs.Nr : chkA_Datum.Checked = .MusikCDs.ArchivDatum
                chkA_TitelListe.Checked = .MusikCDs.Titelliste
            End If
            chk_OpenExported.Checked = Not .NotOpenExport
        End With

        tmr_Load.Enabled = True
    End Sub

End Class
