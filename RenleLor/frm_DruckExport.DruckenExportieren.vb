' Builds a printable table report from the grid on this form, and exports that grid to files.
' ReportDruck copies every grid cell into a C1PrintDocument, keeping each cell's displayed colours
' and font. The page settings come from the shared Drucken object, after its empty margins, custom
' paper size and missing font are filled with defaults. The Excel and text buttons write Grid1
' directly through SaveExcel. The Word, RTF and PDF buttons go through SaveExportUmweg, which sets
' the shared ReportAlsDateiSpeichern and ReportExportDateiname values, opens the Druckvorschau
' form modally, and clears those values again.
Imports C1.Win.C1FlexGrid
Imports C1.C1Preview
Imports System.IO

Partial Public Class frm_DruckExport
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Target formats for SaveExportUmweg; each value picks the default extension and the dialog
    ''' filter there.
    ''' </summary>
    Public Enum FT As Int32
        docx = 1
        doc = 2
        rtf = 3
        pdf = 4
    End Enum

#Region "Report erstellen"

    ''' <summary>
    ''' Fills PDoc from scratch: Clear and StartDoc discard any earlier content, the table is added
    ''' to the body, and EndDoc followed by Generate lays out the pages. The table has one row and
    ''' one column for each grid row and column, fixed ones included.
    ''' </summary>
    Public Function ReportDruck(ByVal PDoc As C1.C1Preview.C1PrintDocument) As Boolean

        ReportDruck = False

        ' DoEvents lets the wait cursor appear before the table build begins.
        Me.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()

        ' A margin of 0 counts as unset; the defaults are written back into Drucken, so they stay
        ' there for later calls and are the values copied into the page settings below.
        If Drucken.LeftMargin.Value = 0 Then
            Drucken.LeftMargin = "15mm"   '15 mm
        End If

        If Drucken.RightMargin.Value = 0 Then
            Drucken.RightMargin = "10mm"  '10 mm
        End If

        If Drucken.TopMargin.Value = 0 Then
            Drucken.TopMargin = "10mm"    '10 mm
        End If

        If Drucken.BottomMargin.Value = 0 Then
            Drucken.BottomMargin = "10mm" '10 mm
        End If

        ' Custom paper is replaced by A4 before the paper kind is copied into the page settings.
        If Drucken.Paperkind = Printing.PaperKind.Custom Then
            Drucken.Paperkind = Printing.PaperKind.A4
        End If

        If Drucken.Font Is Nothing Then
            Drucken.Font = New Font("Segoe UI", 9)
        End If

        With PDoc
            .Clear()
            .StartDoc()

            With .PageLayout.PageSettings
                .BottomMargin = Drucken.BottomMargin
                .TopMargin = Drucken.TopMargin
                .LeftMargin = Drucken.LeftMargin
                .RightMargin = Drucken.RightMargin
                .Landscape = Drucken.Landscape
                .PaperKind = Drucken.Paperkind
            End With

            .Style.Font = New Font("Segoe UI", 9, FontStyle.Regular)

            '======================================================================
            'Erstelle Tabelle
            '======================================================================

            Dim rt As New RenderTable(Grid1.Rows.Count, Grid1.Cols.Count)

            With rt
                ' Grid lines are removed at table and cell level, so the cells look only as the
                ' colours and fonts copied below make them.
                .Style.GridLines.All = LineDef.Empty
                .Style.Font = Drucken.Font


                With .CellStyle
                    .GridLines.All = LineDef.Empty
                    .Font = Drucken.Font
                End With

                Dim CI As Int32

                ' Column widths are taken one to one from the grid columns.
                For CI = 0 To Grid1.Cols.Count - 1
                    With .Cols(CI)
                        .Width = Grid1.Cols(CI).Width
                    End With
                Next

                ' Marks the first table row as a header that is repeated on every page, which
                ' holds the grid's first row.
                .RowGroups(0, 1).Header = TableHeaderEnum.All

                Dim RI As Int32

                ' Cleared before the loop so that a cancel request left over from an earlier run
                ' does not stop this one.
                WP_Module1.SProgressCancel = False

                For RI = 0 To Grid1.Rows.Count - 1

                    For CI = 0 To Grid1.Cols.Count - 1
                        With .Cells(RI, CI)
                            ' Text, back colour, text colour and font come from the cell's
                            ' displayed style, so custom and conditional styles shown in the grid
                            ' carry over; word wrap lets long texts break onto further lines
                            ' within the column.
                            .Text = Grid1(RI, CI)
                            .Style.BackColor = Grid1.GetCellStyleDisplay(RI, CI).BackColor
                            .Style.TextColor = Grid1.GetCellStyleDisplay(RI, CI).ForeColor
                            .Style.Font = Grid1.GetCellStyleDisplay(RI, CI).Font
                            .Style.WordWrap = True
                        End With
                    Next CI

                    ' True only when RI is a multiple of 15: for RI = 30, 30 / 15 = 2.0 equals 30
                    ' \ 15 = 2, while for RI = 31, 2.07 differs from 2. Progress is scaled to 0 to
                    ' 50, e.g. row 30 of 120 gives CInt(12.5) = 12.
                    If RI / 15 = RI \ 15 Then
                        If PrtProgress IsNot Nothing Then
                            ' A failure to set the progress value is ignored, so the table build
                            ' goes on.
                            Try
                                PrtProgress.Value = CInt((RI / Grid1.Rows.Count) * 50)
                            Catch ex As Exception

                            End Try
                            ' Keeps the window painting and processes pending input once for every
                            ' 15 rows.
                            My.Application.DoEvents()
                        End If
                    End If

                    ' On cancel the flag is reset and the row loop ends; rows not reached stay in
                    ' the table with empty cells, since the table was sized for all grid rows up
                    ' front.
                    If SProgressCancel Then
                        SProgressCancel = False
                        Exit For
                    End If

                Next RI

            End With

            .Body.Children.Add(rt)

            '======================================================================
            ' das Dokument fertigstellen
            '======================================================================
            .EndDoc()
            ReportIsCreating = False

            .Generate()

        End With

        Me.Cursor = Cursors.Default

    End Function

#End Region 'Report erstellen

#Region "Drucken / Vorschau"
    ''' <summary>
    ''' DruckTyp is set on the shared Drucken object before the preview opens. This form stays
    ''' hidden while the modal preview runs and is closed once it returns; errors from disposing the
    ''' preview are ignored.
    ''' </summary>
    Private Sub btn_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Drucken.Click
        Drucken.DruckTyp = WP_Class1.PrtTpe.TabellenReport
        Dim f As Form = New Druckvorschau
        Me.Visible = False
        f.ShowDialog(Me)
        Try
            f.Dispose()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub
#End Region 'Drucken / Vorschau

#Region "Excel - Export"

    Private Sub btn_Save_XLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save_XLS.Click
        SaveExcel(True)
    End Sub

    Private Sub btn_Save_XLSX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save_XLSX.Click
        SaveExcel(False)
    End Sub

    Private Sub btn_Save_TXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save_TXT.Click
        SaveExcel(False, True)
    End Sub

    ''' <summary>
    ''' FmtAlt picks the older .xls format over .xlsx; AlsText writes tab-separated text and is
    ''' checked first, so it overrides FmtAlt. Fixed cells are included and values are written as
    ''' displayed, so headers and formatted values appear in the file as on screen.
    ''' </summary>
    Private Sub SaveExcel(Optional ByVal FmtAlt As Boolean = False, _
                          Optional ByVal AlsText As Boolean = False)

        With SaveFileDialog1
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = False

            If AlsText Then
                .DefaultExt = "txt"
                .Filter = LangTxt(1153) & "|*.txt"
            Else
                If FmtAlt Then
                    .DefaultExt = "xls"
                    .Filter = LangTxt(1154) & "|*.xls"

                Else
                    .DefaultExt = "xlsx"
                    .Filter = LangTxt(1155) & "|*.xlsx"

                End If
            End If

            .FileName = ""
            .OverwritePrompt = True
            .Title = LangTxt(1156)

            ' An empty stored folder falls back to the user's personal folder; any error setting
            ' the dialog's start folder is ignored.
            If CUsettings.DruckenExport.ExportPath = "" Then
                CUsettings.DruckenExport.ExportPath = Folders.Current_User.Personal
            End If

            Try
                .InitialDirectory = CUsettings.DruckenExport.ExportPath
            Catch ex As Exception

            End Try

            If .ShowDialog(Me) = DialogResult.OK Then

                Dim FName As String = .FileName

                Me.Cursor = Cursors.WaitCursor
                My.Application.DoEvents()

                ' Appends the extension when the name does not already end with it, compared
                ' case-insensitively: "Liste.XLSX" stays as is, "Liste" becomes "Liste.xlsx".
                If LCase(Strings.Right(FName, Len(.DefaultExt))) <> LCase(.DefaultExt) Then
                    FName &= "." & .DefaultExt
                End If

                ' The folder and the inverted open-after-export choice are stored and saved before
                ' the file is written, so they are kept even if the export fails.
                CUsettings.DruckenExport.ExportPath = GBFF.FolderNameFromFilename(FName)
                CUsettings.DruckenExport.NotOpenExport = Not chk_OpenExported.Checked
                WP.Save_CU_Settings("")

                Try
                    ' Overwriting was already confirmed in the dialog; the old file is removed
                    ' first, and a failed delete is ignored and the save below is still attempted.
                    File.Delete(FName)
                Catch ex As Exception

                End Try


                If AlsText Then
                    ' Text export uses Unicode encoding with tabs between columns.
                    Grid1.SaveGrid(FName, FileFormatEnum.TextTab, FileFlags.IncludeFixedCells Or FileFlags.AsDisplayed, System.Text.Encoding.Unicode)
                Else
                    If FmtAlt Then
                        Grid1.SaveExcel(FName, "Report", FileFlags.IncludeFixedCells Or FileFlags.AsDisplayed)
                    Else
                        Grid1.SaveExcel(FName, "Report", FileFlags.IncludeFixedCells Or FileFlags.AsDisplayed Or FileFlags.OpenXml)
                    End If
                End If

                ' Opens the file with the program registered for its extension; errors, e.g. when
                ' no such program exists, are ignored.
                If Not CUsettings.DruckenExport.NotOpenExport Then
                    Try
                        Process.Start(FName)
                    Catch ex As Exception

                    End Try
                End If

                Me.Cursor = Cursors.Default

            End If

        End With

    End Sub

#End Region 'Excel - Export

#Region "Export über 'drucken umweg'"

    ''' <summary>
    ''' Exports through the print preview. The chosen file name is handed over in the shared
    ''' ReportAlsDateiSpeichern and ReportExportDateiname values. These are set only while the modal
    ''' Druckvorschau runs and are reset right after it returns, so a later plain print sees them
    ''' cleared.
    ''' </summary>
    Private Sub SaveExportUmweg(ByVal FileType As FT)

        With SaveFileDialog1
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = False

            Select Case FileType
                Case FT.docx
                    .DefaultExt = "docx"
                    .Filter = LangTxt(1157) & "|*.docx"

                Case FT.doc
                    .DefaultExt = "doc"
                    .Filter = LangTxt(1158) & "|*.doc"

                Case FT.rtf
                    .DefaultExt = "rtf"
                    .Filter = LangTxt(1159) & "|*.rtf"

                Case FT.pdf
                    .DefaultExt = "pdf"
                    .Filter = LangTxt(1160) & "|*.pdf"

            End Select

            .FileName = ""
            .OverwritePrompt = True
            .Title = LangTxt(1156)

            If CUsettings.DruckenExport.ExportPath = "" Then
                CUsettings.DruckenExport.ExportPath = Folders.Current_User.Personal
            End If

            Try
                .InitialDirectory = CUsettings.DruckenExport.ExportPath
            Catch ex As Exception

            End Try

            If .ShowDialog(Me) = DialogResult.OK Then

                Dim FName As String = .FileName

                ' Same extension check as in SaveExcel: for FT.pdf, "Liste" becomes "Liste.pdf".
                If LCase(Strings.Right(FName, Len(.DefaultExt))) <> LCase(.DefaultExt) Then
                    FName &= "." & .DefaultExt
                End If

                CUsettings.DruckenExport.ExportPath = GBFF.FolderNameFromFilename(FName)
                CUsettings.DruckenExport.NotOpenExport = Not chk_OpenExported.Checked
                WP.Save_CU_Settings("")

                Try
                    File.Delete(FName)
                Catch ex As Exception

                End Try

                ReportAlsDateiSpeichern = True
                ReportExportDateiname = FName

                Drucken.DruckTyp = WP_Class1.PrtTpe.TabellenReport

                Dim FDruckvorschau As Form = New Druckvorschau
                FDruckvorschau.ShowDialog(Me)
                Try
                    FDruckvorschau.Dispose()
                Catch ex As Exception

                End Try

                ReportAlsDateiSpeichern = False
                ReportExportDateiname = ""

                If Not CUsettings.DruckenExport.NotOpenExport Then
                    ' The file is opened only if it now exists, since this method does not write
                    ' it itself and nothing may have been written during the preview.
                    If File.Exists(FName) Then
                        Try
                            Process.Start(FName)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If

        End With

    End Sub

    Private Sub btn_SaveU_docx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveU_docx.Click
        SaveExportUmweg(FT.docx)
    End Sub

    Private Sub btn_SaveU_doc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveU_doc.Click
        SaveExportUmweg(FT.doc)
    End Sub

    Private Sub btn_SaveU_rtf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveU_rtf.Click
        SaveExportUmweg(FT.rtf)
    End Sub

    Private Sub btn_SaveU_pdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveU_pdf.Click
        SaveExportUmweg(FT.pdf)
    End Sub

#End Region 'Export über 'drucken umweg'

#Region "Navigation / Refresh"
    Private Sub btn_RefreshReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefreshReport.Click
        VorschauErstellen()
    End Sub

    Private Sub frm_DruckExport_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        WP.FormEnsureVisible(Me)
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click

        WP.HilfeOeffnen("Drucken_und_Export")

    End Sub
#End Region 'Navigation / Refresh

#Region "Language"
    ''' <summary>
    ''' Sets every caption from LangTxt by index. Checkboxes for the same field reuse one index
    ''' across groups, e.g. 1117 for both chkU_Bezeichnung and chkD_Bezeichnung.
    ''' </summary>
    Private Sub setLangTexte()
        Me.Text = LangTxt(1110)
        LabelX7.Text = LangTxt(1110)
        LabelX8.Text = LangTxt(1111)

        btn_ErstellenAbbrechen.Text = LangTxt(2)

        navBtn_Uebersicht.Text = LangTxt(1112)
        navBtn_Datentraeger.Text = LangTxt(1113)
        navBtn_AudioCDs.Text = LangTxt(1114)
        navBtn_Dateiliste.Text = LangTxt(1115)

        LabelX1.Text = LangTxt(1116)
        LabelX2.Text = LangTxt(1116)
        LabelX6.Text = LangTxt(1116)

        chkU_Bezeichnung.Text = LangTxt(1117)
        chkU_Typ.Text = LangTxt(1118)
        chkU_Kategorie.Text = LangTxt(1119)
        chkU_Nummer.Text = LangTxt(1120)
        chkU_AufbewOrt.Text = LangTxt(1121)
        chkU_Notiz.Text = LangTxt(1122)
        chkU_Datum.Text = LangTxt(1123)

        chkD_Bezeichnung.Text = LangTxt(1117)
        chkD_Typ.Text = LangTxt(1118)
        chkD_Kategorie.Text = LangTxt(1119)
        chkD_Nummer.Text = LangTxt(1120)
        chkD_AufbewOrt.Text = LangTxt(1121)
        chkD_Notiz.Text = LangTxt(1122)
        chkD_Datum.Text = LangTxt(1123)

        chkD_Ordnerstruktur.Text = LangTxt(1124)
        chkD_OrdnerDateien.Text = LangTxt(1125)
        chkD_Dateiname.Text = LangTxt(1126)
        chkD_Groesse.Text = LangTxt(1127)
        chkD_Dateidatum.Text = LangTxt(1128)
        chkD_Attribute.Text = LangTxt(1129)
        chkD_Dauer.Text = LangTxt(1130)
        chkD_ID3.Text = LangTxt(1131)
        chkD_Abmessungen.Text = LangTxt(1132)

        chkA_Album.Text = LangTxt(1133)
        chkA_AlbumInterpret.Text = LangTxt(1134)
        chkA_Kategorie.Text = LangTxt(1119)
        chkA_Genre.Text = LangTxt(1135)
        chkA_Jahr.Text = LangTxt(1136)
        chkA_AufBewOrt.Text = LangTxt(1137)
        chkA_Notiz.Text = LangTxt(1138)
        chkA_Nummer.Text = LangTxt(1139)
        chkA_Datum.Text = LangTxt(1140)
        chkA_TitelListe.Text = LangTxt(1141)

        LabelX9.Text = LangTxt(1142)
        btn_RefreshReport.Text = LangTxt(1535)

        LabelX4.Text = LangTxt(1536)

        lbl_Xls97Hinweis.Text = LangTxt(1537)

        ExpandablePanel1.TitleText = LangTxt(1538)
        btn_Drucken.Text = LangTxt(1539)

        ExpandablePanel2.TitleText = LangTxt(1540)

        btn_Save_XLSX.Text = LangTxt(1541)
        btn_Save_XLS.Text = LangTxt(1542)
        btn_Save_TXT.Text = LangTxt(1543)


        ExpandablePanel3.TitleText = LangTxt(1544)

        btn_SaveU_docx.Text = LangTxt(1545)
        btn_SaveU_doc.Text = LangTxt(1546)
        btn_SaveU_rtf.Text = LangTxt(1547)
        btn_SaveU_pdf.Text = LangTxt(1548)

        chk_OpenExported.Text = LangTxt(1549)

        ' Recalculates the navigation pane layout after its button captions have changed.
        NavigationPane1.RecalcLayout()
    End Sub
#End Region 'Language

End Class
