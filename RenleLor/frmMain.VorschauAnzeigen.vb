' Shows a preview of the single selected row of the file list. The selection-change handler runs
' only after LoadComplete, clears the info label, and either calls VorschauAnzeigen or falls back
' to ZeigeKeineVorschau. VorschauAnzeigen maps the row's file type to a cached preview file in a
' per-volume folder under CacheOrdner. If that file is missing, it calls WP.Entpacke_AusExtended
' and checks again. It then loads the file into the matching tab, and falls back to
' ZeigeKeineVorschau on any failure.
Option Strict Off
Option Explicit On

Imports System.IO
Imports TXTextControl

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    Private Sub VorschauAnzeigen()
        ' With zero or several rows selected, or with preview switched off, this method does
        ' nothing at all; clearing the preview is left to the caller.
        If Grid_Dateiliste.Rows.Selected.Count = 1 Then
            If Not btn_KeineVorschau.Checked Then 'Keine Vorschau
                '---Dateiinformationen anzeigen
                Dim DateiZaehlen As Integer = -1
                Try
                    ' Val yields 0 for non-numeric text, so the value stays -1 only when reading
                    ' the cell throws. Only a count of exactly 1 leads to a preview.
                    DateiZaehlen = Val(Grid_Dateiliste.GetUserData(Grid_Dateiliste.Row, getColNoFromName("NAME_5")))
                Catch ex As Exception
                    'Keine Gültige Dateinummer
                End Try
                If DateiZaehlen = 1 Then
                    ' The preview name is the NAME_0 value plus a dot plus the cached extension,
                    ' e.g. "abc" with type "png" gives "abc.jpg". For an unlisted type only the
                    ' trailing dot remains, and the later Select has no case for it.
                    Dim DateiPath As String = Grid_Dateiliste.GetUserData(Grid_Dateiliste.Row, getColNoFromName("NAME_0")) + "."
                    Select Case Grid_Dateiliste.GetUserData(Grid_Dateiliste.Row, getColNoFromName("NAME_2"))
                        Case "xls", "xlsx", "csv"
                            DateiPath &= "xlsx"
                        Case "psd", "pcx", "tif", "tga", "jpg", "png", "bmp", "gif"
                            DateiPath &= "jpg"
                        ' Text-like sources, and also pdf, are previewed from a cached .txt file.
                        Case "txt", "ini", "reg", "css", "inf", "xml", "php", "config", "vb", "sln", "vbproj", "resx", "cs", "csproj", "log", "bat", "cmd", "bas", "manifest", "vbp", "cls", "frm", "asa", "nfo", "pdf", "htm", "html", "asp"
                            DateiPath &= "txt"
                        Case "doc", "docx", "rtf"
                            DateiPath &= "docx"
                        ' Audio types are also previewed from a cached .txt file, which is why
                        ' they appear in the text case of the loading Select below.
                        Case "aac", "ape", "flac", "monkey", "mp3", "ogg", "wav", "wma", "mp4", "m4a"
                            DateiPath &= "txt"
                    End Select

                    ' The panel's Tag names the cache subfolder, giving CacheOrdner & "Media\" &
                    ' Tag & "\" & name, so CacheOrdner must end with a backslash.
                    Dim myDT As String = Panel_Datentraegerbezeichnung.Tag
                    If Not System.IO.File.Exists(CacheOrdner & "Media\" & myDT & "\" & DateiPath) Then WP.Entpacke_AusExtended(myDT, DateiPath, 3)
                    If System.IO.File.Exists(CacheOrdner & "Media\" & myDT & "\" & DateiPath) Then
                        Dim FehlerBeimLesen As Boolean = False
                        'Textdateien
                        Try
                            Select Case Grid_Dateiliste.GetUserData(Grid_Dateiliste.Row, getColNoFromName("NAME_2"))
                                Case "xls", "xlsx", "csv"
                                    Grid_Preview.LoadExcel(CacheOrdner & "Media\" & myDT & "\" & DateiPath, C1.Win.C1FlexGrid.FileFlags.AsDisplayed Or C1.Win.C1FlexGrid.FileFlags.OpenXml)
                                    TabControl_Preview.SelectedTab = TabItem_Xls
                                Case "psd", "pcx", "tif", "tga", "jpg", "png", "bmp", "gif"
                                    PictureBox_Preview.Load(CacheOrdner & "Media\" & myDT & "\" & DateiPath)
                                    TabControl_Preview.SelectedTab = TabItem_pic
                                Case "txt", "ini", "reg", "css", "inf", "xml", "php", "config", "vb", "sln", "vbproj", "resx", "cs", "csproj", "log", "bat", "cmd", "bas", "manifest", "vbp", "cls", "frm", "asa", "nfo", "pdf", "aac", "ape", "flac", "monkey", "mp3", "ogg", "wav", "wma", "mp4", "htm", "html", "asp", "m4a"
                                    ' Encoding.Unicode is the default, so a cache file without a
                                    ' byte order mark is read as UTF-16 little-endian.
                                    TextBox_Preview.Text = System.IO.File.ReadAllText(CacheOrdner & "Media\" & myDT & "\" & DateiPath, System.Text.Encoding.Unicode)
                                    TabControl_Preview.SelectedTab = TabItem_Txt
                                Case "doc", "docx", "rtf"
                                    ' The tab is switched and the control emptied before loading,
                                    ' and DoEvents lets the tab and wait cursor paint before a
                                    ' possibly slow load.
                                    TabControl_Preview.SelectedTab = TabItem_doc
                                    Me.TextControl_Preview.ResetContents()
                                    Me.TextControl_Preview.Text = ""
                                    Me.Cursor = Cursors.WaitCursor
                                    My.Application.DoEvents()
                                    TextControl_Preview.Load(CacheOrdner & "Media\" & myDT & "\" & DateiPath, StreamType.WordprocessingML)
                                    Me.Cursor = Cursors.Default
                            End Select
                        Catch ex As Exception
                            'NICHT ALLE FORMATE KÖNNEN ALS TEXTDATEI GELESEN WERDEN - AUFZÄHLUNG HIER NICHT VOLLSTÄNDIG
                            FehlerBeimLesen = True
                            Me.Cursor = Cursors.Default
                        End Try
                        ' The label is hidden even when reading failed, just before the fallback
                        ' is called.
                        lbl_InfoKeineVorschau.Visible = False
                        If FehlerBeimLesen Then
                            ZeigeKeineVorschau()
                        End If
                        'Fokus auf die Liste, um gleich das Löschen abtesten zu können
                        Try
                            Grid_Dateiliste.Focus()
                        Catch ex As Exception
                        End Try
                    Else
                        ZeigeKeineVorschau()
                    End If
                Else
                    ZeigeKeineVorschau()
                End If
            End If
        End If
    End Sub

    Private Sub Grid_Dateiliste_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Dateiliste.SelChange
        ' LoadComplete keeps selection changes during form setup from starting previews.
        If LoadComplete Then
            If Grid_Dateiliste.Rows.Selected.Count = 1 Then
                lbl_DateilisteInfo.Text = ""

                'Info anzeigen, Vorschau-Inhalt laden
                Try
                    ' The value is read and discarded; any exception is swallowed.
                    Grid_Dateiliste.GetData(Grid_Dateiliste.Row, getColNoFromName("NAME_5"))
                Catch ex As Exception

                End Try
                ' VorschauAnzeigen repeats this check, but only this branch actively clears the
                ' preview when it is switched off.
                If Not btn_KeineVorschau.Checked Then
                    VorschauAnzeigen()
                Else
                    ZeigeKeineVorschau()
                End If
            Else
                ZeigeKeineVorschau()
            End If
        End If
    End Sub

End Class
