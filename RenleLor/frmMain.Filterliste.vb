' Builds and runs the file-filter panel of the main form. It fills one list with the file
' extensions registered in the Windows registry and another with filters grouped as predefined or
' user-defined, where each filter keeps its extensions in its Tag as a pipe-separated string
' without dots. User filters are stored in CUsettings.EigeneFilter as strings of the form
' id¦name¦extensions and are written back through WP.Save_CU_Settings after each add, edit or
' delete. Creating and editing slide in a separate panel through Switch_to_FilterEdit and
' Switch_to_FilterView, and the shared flag istNeuerFilter decides whether OK adds or updates, so
' it must be set before the panel opens. The ribbon and navigation handlers at the end only pass
' their clicks on to other methods.
Imports System.Collections.ObjectModel

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    '###########################################################################################################
    '########### NAV BAR ###########

    Private Sub FilterlisteErstellen()
        ' The wait cursor and DoEvents let the cursor change appear before the registry scan in
        ' GetExtensions, which can take a moment.
        Me.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()

        ' The extension list is filled only once, so later calls keep its items and their check
        ' states.
        If Lvw_VerfuegbareExtensions.Items.Count = 0 Then
            Dim myList = GetExtensions()
            With Lvw_VerfuegbareExtensions
                .BeginUpdate()
                .Items.Clear()
                Dim I As Integer
                For I = 0 To myList.Count - 1

                    ' GetExtensions can return an empty name for a key made only of dots, for
                    ' example ".." is stripped to "". Such entries are skipped here.
                    If myList(I).Name <> "" Then

                        Dim oLVitem As New ListViewItem
                        With oLVitem

                            .Checked = False
                            ' Name holds the extension without its dot. Filter strings store this
                            ' form, and the edit handler matches against Name, while Text only
                            ' shows the dot.
                            .Name = myList(I).Name
                            .Text = "." & myList(I).Name
                            .SubItems.Add(myList(I).Description)
                            .ToolTipText = myList(I).Name & " - " & myList(I).Description
                        End With
                        Lvw_VerfuegbareExtensions.Items.Add(oLVitem)
                    End If

                Next
                .EndUpdate()
            End With
        End If

        ' The filter list is also built only once: the fixed entries come first, then the stored
        ' user filters.
        If Lvw_DateiFilter.Items.Count = 0 Then

            With Lvw_DateiFilter
                .BeginUpdate()
                .Groups.Clear()

                Dim Gruppe01 As New ListViewGroup
                With Gruppe01
                    .Name = "Vordefiniert"
                    .Header = LangTxt(875)  ' Vordefiniert
                    .HeaderAlignment = HorizontalAlignment.Left
                End With
                .Groups.Add(Gruppe01)

                Dim Gruppe02 As New ListViewGroup
                With Gruppe02
                    ' The group name "Eigene" is looked up by string in the selection, edit,
                    ' delete and OK handlers. Renaming it breaks all of them.
                    .Name = "Eigene"
                    .Header = LangTxt(876)  ' Eigene
                    .HeaderAlignment = HorizontalAlignment.Left
                End With
                .Groups.Add(Gruppe02)

                Dim Eintrag01 As New ListViewItem
                With Eintrag01
                    .Group = Gruppe01
                    .Text = LangTxt(877)  ' Audio
                    ' The Tag uses the same pipe-separated, dot-free format that the OK handler
                    ' writes for user filters. An extension may appear in several filters, as bat
                    ' and cmd do under both texts and programs.
                    .Tag = "aac|ape|flac|monkey|mp3|ogg|wav|wma|mp4|m4a"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag01)

                Dim Eintrag02 As New ListViewItem
                With Eintrag02
                    .Group = Gruppe01
                    .Text = LangTxt(878)  ' Video
                    .Tag = "mpg|avi|wmv|mov"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag02)

                Dim Eintrag03 As New ListViewItem
                With Eintrag03
                    .Group = Gruppe01
                    .Text = LangTxt(879)  ' Bilder
                    .Tag = "psd|pcx|tif|tga|jpg|png|bmp|gif"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag03)

                Dim Eintrag04 As New ListViewItem
                With Eintrag04
                    .Group = Gruppe01
                    .Text = LangTxt(880)  ' Tabellen
                    .Tag = "xls|xlsx|csv"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag04)

                Dim Eintrag05 As New ListViewItem
                With Eintrag05
                    .Group = Gruppe01
                    .Text = LangTxt(881) ' Dokumente
                    .Tag = "doc|docx|rtf"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag05)

                Dim Eintrag06 As New ListViewItem
                With Eintrag06
                    .Group = Gruppe01
                    .Text = LangTxt(882)  ' Portable Document Files
                    .Tag = "pdf"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag06)

                Dim Eintrag07 As New ListViewItem
                With Eintrag07
                    .Group = Gruppe01
                    .Text = LangTxt(883)  ' Texte
                    .Tag = "txt|ini|reg|log|bat|cmd|inf"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag07)

                Dim Eintrag08 As New ListViewItem
                With Eintrag08
                    .Group = Gruppe01
                    .Text = LangTxt(884) ' Programme
                    .Tag = "exe|com|bat|cmd"
                End With
                Lvw_DateiFilter.Items.Add(Eintrag08)

                ' Eigene Filter
                If CUsettings.EigeneFilter Is Nothing Then CUsettings.EigeneFilter = New ArrayList
                Dim I As Integer
                For I = 0 To CUsettings.EigeneFilter.Count - 1
                    ' Stored entries are split on the broken bar ¦ because the extension part
                    ' itself uses |. For example, "abc¦Musik¦mp3|ogg" gives Ar(0)="abc",
                    ' Ar(1)="Musik" and Ar(2)="mp3|ogg".
                    Dim Ar() = Split(CUsettings.EigeneFilter(I), "¦")
                    ' Entries with fewer than three parts are skipped without notice. Any parts
                    ' after the third are ignored.
                    If UBound(Ar) >= 2 Then

                        Dim Newitem = New ListViewItem()
                        With Newitem
                            .Group = Gruppe02
                            .Name = Ar(0)           ' Name
                            .Text = Ar(1)           ' Description
                            .Tag = Ar(2)            ' | - getrennt: Extensions
                        End With
                        Lvw_DateiFilter.Items.Add(Newitem)
                    End If
                Next
                .EndUpdate()
            End With
        End If

        ' Tooltips are rebuilt after every build. Switch_to_FilterView also calls this when it
        ' returns to the list.
        CreateToolTipps_Auf_Filter()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Scans the subkeys of HKEY_CLASSES_ROOT and keeps those whose name starts with a dot, which
    ''' is how file extensions are registered there. The description is the default value of the
    ''' type key named by the extension key's own default value.
    ''' </summary>
    Public Function GetExtensions() As Collection(Of Extension)
        Dim myList As New Collection(Of Extension)
        For Each strCurrentExtensionKeyName As String In My.Computer.Registry.ClassesRoot.GetSubKeyNames
            If strCurrentExtensionKeyName.Substring(0, 1) = "." Then
                Dim oneExtension As New Extension
                oneExtension.Name = strCurrentExtensionKeyName
                ' bei Dateien ohne Endung kann man irgendwie mehrere roots drin haben.
                '---> Daher nur den einen root makieren.
                If Len(oneExtension.Name) > 1 Then
                    ' Strips every leading dot, so ".mp3" becomes "mp3" and "..x" becomes "x". A
                    ' lone "." is kept because of the length check above.
                    Do While Microsoft.VisualBasic.Left(oneExtension.Name, 1) = "."
                        oneExtension.Name = Microsoft.VisualBasic.Right(oneExtension.Name, Len(oneExtension.Name) - 1)
                    Loop
                End If
                ' If the extension key has no default value, OpenSubKey(Nothing) throws. If the
                ' named type key is missing, typeKey is Nothing and GetValue throws. Both errors
                ' are swallowed and leave Description unset.
                Try
                    Using extKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey(strCurrentExtensionKeyName)
                        Using typeKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.ClassesRoot.OpenSubKey(extKey.GetValue(""))
                            oneExtension.Description = typeKey.GetValue("")
                        End Using
                    End Using
                Catch
                End Try
                ' In VB, comparing a string to Nothing is also true for "", so both a missing and
                ' an empty description become "None".
                If oneExtension.Description = Nothing Then
                    oneExtension.Description = "None"
                End If
                myList.Add(oneExtension)
            End If
        Next
        Return myList
    End Function

    ' Passt die ColumnWidth der listView an, so dass diese möglichst 100% des Platzes belegt.
    '      1. ColumnWidth mit 30% : 70% auf die üblichen 2 Spalten anpassen.
    Private Sub Lvw_VerfuegbareExtensions_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Lvw_VerfuegbareExtensions.SizeChanged
        With Lvw_VerfuegbareExtensions
            .BeginUpdate()

            ' The usable width is the control width minus the scrollbar and 8 pixels, split 30/70.
            ' For example, a width of 517 with a 17-pixel scrollbar gives 492, so the columns get
            ' 147.6 → 148 and 344.4 → 344 after conversion to Integer.
            Dim intBreite As Integer = .Width - SystemInformation.VerticalScrollBarWidth - 8
            .Columns.Item(0).Width = 0.3 * intBreite
            .Columns.Item(1).Width = 0.7 * intBreite

            .EndUpdate()
        End With
    End Sub

    Private Sub Lvw_DateiFilter_ItemChecked(sender As Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles Lvw_DateiFilter.ItemChecked
        ' Checking a filter does not filter again at once. When filtering is switched on, it only
        ' reveals and pulses the refresh button, whose click applies the filters.
        If LoadComplete And AllowChanges Then
            If btn_DateiFilterAnAus.Checked Then
                btn_RefreshFilter.Visible = True
                btn_RefreshFilter.Pulse(3)
            End If
        End If
    End Sub

    Private Sub Lvw_DateiFilter_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Lvw_DateiFilter.SelectedIndexChanged
        WP.LvwHighlight(Lvw_DateiFilter)
        Dim blBearbeiten As Boolean = False
        ' Edit and delete are enabled only when exactly one item is selected and it belongs to the
        ' "Eigene" group, so predefined filters can't be changed or removed.
        If Lvw_DateiFilter.SelectedItems.Count = 1 Then
            If Lvw_DateiFilter.SelectedItems(0).Group.Name = Lvw_DateiFilter.Groups("Eigene").Name Then
                blBearbeiten = True
            End If
        End If
        btn_FilterEdit.Enabled = blBearbeiten
        btn_FilterLoeschen.Enabled = blBearbeiten

    End Sub

    Private Sub Lvw_DateiFilter_SizeChanged(sender As Object, e As System.EventArgs) Handles Lvw_DateiFilter.SizeChanged
        ' Passt die ColumnWidth der listView an, so dass diese möglichst 100% des Platzes belegt.
        With Lvw_DateiFilter
            .BeginUpdate()
            ' The single column takes the whole width, less the scrollbar and the same 8-pixel
            ' margin.
            .Columns.Item(0).Width = Lvw_DateiFilter.Width - SystemInformation.VerticalScrollBarWidth - 8
            .EndUpdate()
        End With
    End Sub

    Private Sub btn_RefreshFilter_Click(sender As Object, e As System.EventArgs) Handles btn_RefreshFilter.Click
        btn_RefreshFilter.Visible = False
        ' The button is hidden again before the filters are applied to all root folders.
        AlleRootFolderFiltern()

    End Sub

    Private Sub Switch_to_FilterEdit()
        ' Switch Dateifilter View / Edit
        Dim oBounds As Rectangle = Lvw_DateiFilter.Bounds
        ' Docking is turned off so that Left can be moved by hand. The current bounds are
        ' reapplied so nothing jumps.
        Lvw_DateiFilter.Dock = DockStyle.None
        Lvw_DateiFilter.Bounds = oBounds

        Panel_FilterBearbeiten.Dock = DockStyle.None
        ' The edit panel starts one list-width to the right, just outside the visible area.
        Panel_FilterBearbeiten.Bounds = New Rectangle(oBounds.Width, oBounds.Top, oBounds.Width, oBounds.Height)

        Panel_FilterBearbeiten.Visible = True
        Dim controlStep, setX As Integer
        ' Both controls move left in tenths of the width. For a width of 300, the step is -30 and
        ' setX runs 0, -30, … -300, which is eleven positions. DoEvents repaints each one.
        controlStep = (-1 * oBounds.Width) / 10
        For setX = 0 To -1 * oBounds.Width Step controlStep
            Lvw_DateiFilter.Left = setX
            Panel_FilterBearbeiten.Left = oBounds.Width + setX
            My.Application.DoEvents()
        Next

        ' The rest of the form stays disabled while editing. Switch_to_FilterView turns these
        ' controls back on.
        RibbonControlMain.Enabled = False
        RibbonBar8.Enabled = False
        Panel_Datentraeger.Enabled = False
        Panel_DateienOrdner.Enabled = False
        Panel_Vorschau.Enabled = False
        NavBtn_Kategorien.Enabled = False
        NavBtn_Suchen.Enabled = False
        Lvw_DateiFilter.Visible = False
        Panel_FilterBearbeiten.Visible = True

        ' A new filter has nothing stored yet, so the delete button inside the panel is hidden.
        btn_FilterLoeschen2.Visible = Not istNeuerFilter

        If istNeuerFilter Then
            'Filtername generieren 
            txt_Filtername.Text = LangTxt(885) ' "Neuer Dateifilter"
            ' A new filter has no ID yet. The OK handler creates a GUID for it and does not read
            ' this Tag.
            txt_Filtername.Tag = "" 'Keine eindeutige ID vorhanden

            ' Alle Filter löschen
            With Lvw_VerfuegbareExtensions
                .BeginUpdate()
                ' Clears all checks so a new filter starts empty. The edit path sets its checks
                ' before calling this method.
                For Each Eintrag As ListViewItem In .Items

                    Eintrag.Checked = False
                Next
                .EndUpdate()
            End With
        End If

        txt_Filtername.SelectAll()
        ' Once the animation ends, the panel is docked again so it resizes with the form.
        Panel_FilterBearbeiten.Dock = DockStyle.Fill
        My.Application.DoEvents()
        Try
            txt_Filtername.Focus()
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Reverses the slide: the list starts one width to the left and moves right while the panel
    ''' moves out the same distance. It also turns the UI back on and resets istNeuerFilter.
    ''' </summary>
    Private Sub Switch_to_FilterView()
        ' Switch Dateifilter View / Edit
        Dim oBounds As Rectangle = Panel_FilterBearbeiten.Bounds
        Panel_FilterBearbeiten.Dock = DockStyle.None
        Panel_FilterBearbeiten.Bounds = oBounds

        Lvw_DateiFilter.Dock = DockStyle.None
        Lvw_DateiFilter.Bounds = New Rectangle(-1 * oBounds.Width, oBounds.Top, oBounds.Width, oBounds.Height)

        Lvw_DateiFilter.Visible = True
        Dim controlStep, setX As Integer
        controlStep = (oBounds.Width) / 10
        For setX = 0 To oBounds.Width Step controlStep
            Panel_FilterBearbeiten.Left = setX
            Lvw_DateiFilter.Left = -1 * oBounds.Width + setX
            My.Application.DoEvents()
        Next

        RibbonControlMain.Enabled = True
        RibbonBar8.Enabled = True
        Panel_Datentraeger.Enabled = True
        Panel_DateienOrdner.Enabled = True
        Panel_Vorschau.Enabled = True
        NavBtn_Kategorien.Enabled = True
        NavBtn_Suchen.Enabled = True
        istNeuerFilter = False

        Lvw_DateiFilter.Visible = True
        btn_RefreshFilter.Visible = False
        Panel_FilterBearbeiten.Visible = False
        btn_FilterLoeschen2.Visible = True

        ' The list is docked again only after the animation, for the same reason as in
        ' Switch_to_FilterEdit.
        Lvw_DateiFilter.Dock = DockStyle.Fill

        CreateToolTipps_Auf_Filter()
    End Sub

    Private Sub btn_FilterNeu_Click(sender As System.Object, e As System.EventArgs) Handles btn_FilterNeu.Click
        ' The flag must be set before Switch_to_FilterEdit, which reads it to clear the checks and
        ' hide the delete button.
        istNeuerFilter = True
        btn_RefreshFilter.Visible = False
        Switch_to_FilterEdit()
    End Sub

    Private Sub btn_FilterEditCancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_FilterEditCancel.Click
        btn_RefreshFilter.Visible = False
        Switch_to_FilterView()
        istNeuerFilter = False

    End Sub

    Private Sub btn_FilterEdit_Click(sender As System.Object, e As System.EventArgs) Handles btn_FilterEdit.Click
        ' Prüft - Starten Bearbeitungsmodus von Suchfiltern

        ' Ausgabe eines geklickten Filters - Befüllen der TextBoxen mit Name und Endungen
        Dim blBearbeiten As Boolean = False
        ' Repeats the selection check from SelectedIndexChanged and leaves unless one user filter
        ' is selected.
        If Lvw_DateiFilter.SelectedItems.Count = 1 Then
            If Lvw_DateiFilter.SelectedItems(0).Group.Name = Lvw_DateiFilter.Groups("Eigene").Name Then
                blBearbeiten = True
            End If
        End If
        btn_FilterEdit.Enabled = blBearbeiten
        btn_FilterLoeschen.Enabled = blBearbeiten

        If Not blBearbeiten Then Exit Sub

        istNeuerFilter = False

        ' Splits the stored extensions and drops empty parts. For example, "mp3||ogg" yields mp3
        ' and ogg.
        Dim ar = Split(CStr(Lvw_DateiFilter.SelectedItems(0).Tag), "|")

        Dim oLVitem = Lvw_DateiFilter.SelectedItems(0)

        txt_Filtername.Text = oLVitem.Text
        txt_Filtername.Tag = oLVitem.Name

        ' Auswahl des Filters vorbereiten

        '   Ar ist ne array
        '   ListViewEx holen
        '   Markieren der Einträge mit der richtigen extension

        Dim ArExtensions As New ArrayList
        Dim I As Integer
        For I = 0 To UBound(ar)
            If ar(I) <> "" Then ArExtensions.Add(ar(I))
        Next

        Dim Eintrag As ListViewItem
        For Each Eintrag In Lvw_VerfuegbareExtensions.Items
            ' Items are matched by their dot-free Name. An extension in the filter with no item in
            ' the available list stays unchecked and is not written back on OK.
            If ArExtensions.Contains(Eintrag.Name) Then
                Eintrag.Checked = True
            Else
                Eintrag.Checked = False
            End If
        Next

        ' istNeuerFilter is False here, so Switch_to_FilterEdit keeps the checks just set.
        Switch_to_FilterEdit()
    End Sub

    Private Sub btn_FilterLoeschen_Click(sender As System.Object, e As System.EventArgs) Handles btn_FilterLoeschen.Click
        ' Löschen eines ausgewählten Filters
        Dim blBearbeiten As Boolean = False
        ' Same guard as in edit. The delete button in the edit panel reaches this code through
        ' btn_FilterLoeschen2_Click.
        If Lvw_DateiFilter.SelectedItems.Count = 1 Then
            If Lvw_DateiFilter.SelectedItems(0).Group.Name = Lvw_DateiFilter.Groups("Eigene").Name Then
                blBearbeiten = True
            End If
        End If
        btn_FilterEdit.Enabled = blBearbeiten
        btn_FilterLoeschen.Enabled = blBearbeiten

        If blBearbeiten = False Then Exit Sub

        FilterLoeschen()

        ' After a delete started from the edit panel, the view switches back to the list.
        If Panel_FilterBearbeiten.Visible = True Then Switch_to_FilterView()
    End Sub

    Private Sub btn_FilterLoeschen2_Click(sender As System.Object, e As System.EventArgs) Handles btn_FilterLoeschen2.Click
        btn_FilterLoeschen_Click(sender, e)
    End Sub

    Private Sub FilterLoeschen()
        ' Nothing is removed unless the user answers Yes in the confirmation box.
        If GBFunc.GBmsg(LangTxt(886) & " <b>" & Lvw_DateiFilter.SelectedItems(0).Text & "</b> " & LangTxt(887), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) = MsgBoxResult.Yes Then

            Dim Item = Lvw_DateiFilter.SelectedItems(0)
            ' Rebuilds the stored string from the item, for example "id¦Musik¦mp3|ogg".
            ' ArrayList.Remove drops the first entry equal to it. If none matches exactly, the
            ' settings stay unchanged while the item still leaves the view.
            Dim Ausdruck As String = Item.Name & "¦" & Item.Text & "¦" & Item.Tag

            CUsettings.EigeneFilter.Remove(Ausdruck)

            WP.Save_CU_Settings("")
            Dim Eintrag As ListViewItem = Lvw_DateiFilter.SelectedItems(0)

            Lvw_DateiFilter.Items.Remove(Eintrag)


        End If

    End Sub

    Private Sub btn_FilterEditOK_Click(sender As System.Object, e As System.EventArgs) Handles btn_FilterEditOK.Click
        ' The lowercase GUID is used as the filter's Name only when a new filter is added. Editing
        ' keeps the existing Name.
        Dim NewID = LCase(Guid.NewGuid.ToString)
        Dim NewFiltername = Trim(txt_Filtername.Text)
        Dim ExtString As String = ""
        Dim I As Integer

        ' Joins the checked extensions in list order. For example, checked mp3 and ogg give
        ' "mp3|ogg".
        For I = 0 To Lvw_VerfuegbareExtensions.Items.Count - 1
            If Lvw_VerfuegbareExtensions.Items(I).Checked Then
                If ExtString = "" Then
                    ExtString = Lvw_VerfuegbareExtensions.Items(I).Name
                Else
                    ExtString = ExtString & "|" & Lvw_VerfuegbareExtensions.Items(I).Name
                End If
            End If
        Next

        ' An empty extension set or an empty name shows a message and stays in edit mode, with
        ' nothing saved.
        If ExtString = "" Then
            GBFunc.GBmsg(LangTxt(888), LangTxt(889), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)
            Exit Sub
        End If

        If NewFiltername = "" Then
            GBFunc.GBmsg(LangTxt(890), LangTxt(891), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)
            Exit Sub
        End If

        ' A new filter is added to the settings and to the "Eigene" group, then selected and
        ' scrolled into view.
        If istNeuerFilter Then ' NEUER FILTER, Daher ADD
            ' Filter zu Liste hinzufügen  
            CUsettings.EigeneFilter.Add(NewID & "¦" & NewFiltername & "¦" & ExtString)

            ' Filter zur Ansicht hinzufügen
            Dim itemfilter As New ListViewItem
            With itemfilter
                .Name = NewID
                .Text = NewFiltername
                .Tag = ExtString
                .Group = Lvw_DateiFilter.Groups("Eigene")
            End With
            With Lvw_DateiFilter
                .Items.Add(itemfilter)
                .SelectedItems.Clear()
                itemfilter.Selected = True
                itemfilter.EnsureVisible()

            End With
        Else ' FILTER BEARBEITEN
            ' Vorhandenen Filter korrigieren 
            Dim Eintrag As ListViewItem = Lvw_DateiFilter.SelectedItems(0)

            With Eintrag
                .Text = NewFiltername
                .Tag = ExtString
            End With
            ' Instead of replacing one entry, the whole settings list is rebuilt from the items of
            ' the "Eigene" group in group order, each written as Name¦Text¦Tag.
            CUsettings.EigeneFilter = New ArrayList
            For Each aeintrag As ListViewItem In Lvw_DateiFilter.Groups("Eigene").Items
                CUsettings.EigeneFilter.Add(aeintrag.Name & "¦" & aeintrag.Text & "¦" & aeintrag.Tag)
            Next
        End If

        ' Both the add and the edit paths are written to the settings here.
        WP.Save_CU_Settings("")
        Lvw_DateiFilter.Refresh()
        istNeuerFilter = False
        Switch_to_FilterView()

    End Sub


    '###########################################################################################################
    '########### RIBBON #########################################################################################

    Private Sub btn_Drucken_Click(sender As System.Object, e As System.EventArgs) Handles btn_Drucken.Click
        ' The print/export dialog is shown modally and disposed once it closes. Any error from
        ' Dispose is ignored.
        frm_DruckExport.ShowDialog(Me)

        Try
            frm_DruckExport.Dispose()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btn_Drucken2_Click(sender As System.Object, e As System.EventArgs) Handles btn_Drucken2.Click
        btn_Drucken_Click(sender, e)
    End Sub


#Region "Diverse..."

    Private Sub frmMain_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        ' Keeps the form on screen after it moves, but not during loading or shutdown.
        If LoadComplete And Not isShuttingDown Then WP.FormEnsureVisible(Me)
    End Sub


    Private Sub btn_OpenFile_Click(sender As System.Object, e As System.EventArgs) Handles btn_OpenFile.Click
        ' The open-file button passes True, while both go-to buttons pass False to the same
        ' method.
        Gehezu_Suchergebnis(True)
    End Sub

    Private Sub btn_Gehezu1_Click(sender As System.Object, e As System.EventArgs) Handles btn_Gehezu1.Click
        Gehezu_Suchergebnis(False)
    End Sub

    Private Sub btn_Gehezu2_Click(sender As System.Object, e As System.EventArgs) Handles btn_Gehezu2.Click
        Gehezu_Suchergebnis(False)
    End Sub

    Private Sub btn_OrdnerOeffnen_Click(sender As System.Object, e As System.EventArgs) Handles btn_OrdnerOeffnen.Click
        ' Both the open-folder and open-file buttons reuse the grid's double-click handler.
        Grid_Dateiliste_DoubleClick(sender, e)
    End Sub

    Private Sub btn_DateiOeffnen_Click(sender As System.Object, e As System.EventArgs) Handles btn_DateiOeffnen.Click
        Grid_Dateiliste_DoubleClick(sender, e)
    End Sub


#End Region

End Class
