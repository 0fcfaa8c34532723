' Handles the file-list grid's column layout and word wrap, turns the preview controls on or off,
' forwards duplicate ribbon and menu buttons to shared handlers, checks a minimum program
' revision, and filters the media tree by file extension. The filter toggle's CheckedChanged
' handler either runs AlleRootFolderFiltern or reloads the tree unfiltered. Both filter routines
' take their extensions from getFilterSet, open the OleDb database belonging to a root node, count
' matching DiskFiles rows per child folder and hide folders with no match. The handlers share the
' LoadComplete, AllowChanges and isShuttingDown guards, and layout changes are persisted through
' CUsettings.SpaltenSet and WP.Save_CU_Settings.
Imports RenleLor.GB_Functions
Imports RenleLor.GB_Helper
Imports RenleLor.GB_Classes
Imports RenleLor.CDDB_Classes

Imports RenleLor.WP_Module1
Imports RenleLor.GB_Helper.GBStarter

Imports System.Math
Imports DevComponents.Editors
Imports System.Data.OleDb

Imports DBase_Module1
Imports RenleLor.GB_Enums
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Charts
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.AdvTree


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Declares Used By Version 2"

#End Region


    ''' <summary>
    ''' Restores the default file-list layout: all seven columns visible in index order, word wrap
    ''' off everywhere, sizes recalculated, then the resulting widths are written back to the
    ''' settings and saved.
    ''' </summary>
    Private Sub btn_ResetColView_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_ResetColView.Click

        With Grid_Dateiliste

            .BeginUpdate()

            ' Clearing AllowChanges makes guarded handlers such as btn_RowWordWrap_Click ignore
            ' events raised while the layout is rewritten; it is set back to True only after the
            ' settings arrays are filled.
            AllowChanges = False

            'Alle Änderungen rückgängig machen
            CUsettings.SpaltenSet.SpaltenOrder = "0|1|2|3|4|5|6"

            ' Columns are moved in ascending target order so each lands at its own index; this
            ' matches the order string "0|1|2|3|4|5|6" stored just above.
            .Cols("NAME_0").Visible = True : .Cols("NAME_0").Move(0)
            .Cols("NAME_1").Visible = True : .Cols("NAME_1").Move(1)
            .Cols("NAME_2").Visible = True : .Cols("NAME_2").Move(2)
            .Cols("NAME_3").Visible = True : .Cols("NAME_3").Move(3)
            .Cols("NAME_4").Visible = True : .Cols("NAME_4").Move(4)
            .Cols("NAME_5").Visible = True : .Cols("NAME_5").Move(5)
            .Cols("NAME_6").Visible = True : .Cols("NAME_6").Move(6)

            btn_RowWordWrap.Checked = False
            ' The column check buttons btn_SP0 to btn_SP6 are kept in step with the seven columns
            ' just made visible.
            btn_SP0.Checked = True : btn_SP1.Checked = True : btn_SP2.Checked = True : btn_SP3.Checked = True : btn_SP4.Checked = True : btn_SP5.Checked = True : btn_SP6.Checked = True
            CUsettings.SpaltenSet.RowWordWrap = False
            btn_RowWordWrap.Checked = CUsettings.SpaltenSet.RowWordWrap
            ' Every cell style gets the same wrap flag, so rows render alike whichever style they
            ' use.
            GridCS_Alternate.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Compressed.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Encrypted.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Hidden.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Normal.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_System.WordWrap = CUsettings.SpaltenSet.RowWordWrap

            .AutoSizeCols()
            .AutoSizeRows()

            .EndUpdate()

            ' Widths are read after EndUpdate so the stored values are the autosized ones;
            ' Hidden(i) = 0 records each column as shown.
            Dim i As Integer
            For i = 0 To 6
                CUsettings.SpaltenSet.Breite(i) = .Cols(i).Width
                CUsettings.SpaltenSet.Hidden(i) = 0
            Next

            AllowChanges = True

        End With

        WP.Save_CU_Settings("")

    End Sub

    Private Sub Grid_Dateiliste_VisibleChanged(sender As Object, e As EventArgs) Handles Grid_Dateiliste.VisibleChanged
        EnableDisableMediaSelection()
    End Sub

    ''' <summary>
    ''' Enables the preview and column controls only when the grid is visible, has more than one row
    ''' and exactly one tree node is selected. Otherwise it hides the preview, lets the file panel
    ''' fill the space and clears the info label. Any exception is swallowed, so a half-applied
    ''' state is possible.
    ''' </summary>
    Private Sub EnableDisableMediaSelection()

        Try
            ' VB And does not short-circuit, so all three conditions are evaluated every time.
            If Grid_Dateiliste.Visible = True And Grid_Dateiliste.Rows.Count > 1 And Tree_Datentraeger.SelectedNodes.Count = 1 Then
                btn_KeineVorschau.Enabled = True
                btn_Untereinander.Enabled = True
                btn_Nebeneinander.Enabled = True
                mnu_Spalten.Enabled = True
                btn_RowWordWrap2.Enabled = True

                ' Re-runs the handler of each checked layout button to reapply the preview
                ' arrangement; they get Nothing for sender and e, so they must not depend on those
                ' arguments.
                If btn_KeineVorschau.Checked = True Then Call btn_KeineVorschau_CheckedChanged(Nothing, Nothing)
                If btn_Nebeneinander.Checked = True Then Call btn_Nebeneinander_CheckedChanged(Nothing, Nothing)
                If btn_Untereinander.Checked = True Then Call btn_Untereinander_CheckedChanged(Nothing, Nothing)
            Else
                btn_KeineVorschau.Enabled = False
                btn_Untereinander.Enabled = False
                btn_Nebeneinander.Enabled = False
                mnu_Spalten.Enabled = False
                btn_RowWordWrap2.Enabled = False
                ExpandableSplitter_DateienVorschau.Visible = False
                Panel_Vorschau.Visible = False
                Panel_DateienOrdner.Dock = DockStyle.Fill
                lbl_DateilisteInfo.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

#Region "Spalteneigenschaften"

    ''' <summary>
    ''' Toggles row word wrap in the settings, mirrors it to both wrap buttons and all cell styles,
    ''' resizes rows and saves. It does nothing before loading is complete or while AllowChanges is
    ''' False.
    ''' </summary>
    Private Sub btn_RowWordWrap_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_RowWordWrap.Click

        If LoadComplete = False Then Exit Sub
        If AllowChanges = False Then Exit Sub

        With Grid_Dateiliste

            .BeginUpdate()
            CUsettings.SpaltenSet.RowWordWrap = Not CUsettings.SpaltenSet.RowWordWrap
            btn_RowWordWrap.Checked = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Alternate.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Compressed.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Encrypted.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Hidden.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_Normal.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            GridCS_System.WordWrap = CUsettings.SpaltenSet.RowWordWrap
            .AutoSizeRows()
            .EndUpdate()

            WP.Save_CU_Settings("")

            ' The second wrap button is synced from the first, so either button shows the same
            ' state.
            btn_RowWordWrap2.Checked = btn_RowWordWrap.Checked

        End With
    End Sub

    Private Sub btn_RowWordWrap2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_RowWordWrap2.Click
        Call btn_RowWordWrap_Click(sender, e)
    End Sub

    ''' <summary>
    ''' One click autosizes the columns of both the file grid and the audio track grid.
    ''' </summary>
    Private Sub btn_AutoSizeCols_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_AutoSizeCols.Click
        With Grid_Dateiliste
            .BeginUpdate()
            .AutoSizeCols()
            .EndUpdate()
        End With
        With Grid_AudioTracks
            .BeginUpdate()
            .AutoSizeCols()
            .EndUpdate()
        End With
    End Sub

    Private Sub btn_AutoSizeCols2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_AutoSizeCols2.Click
        Call btn_AutoSizeCols_Click(sender, e)
    End Sub


#End Region

    ''' <summary>
    ''' The numbered duplicate buttons below only forward to the main handler, passing Nothing for
    ''' both arguments.
    ''' </summary>
    Private Sub btn_Archivieren2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Archivieren2.Click
        Call btn_Archivieren_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_ErweiterteSuche2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_ErweiterteSuche2.Click
        Call btn_ErweiterteSuche_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Backup2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Backup2.Click
        Call btn_Backup_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Updateservice_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Updateservice.Click
        GBInet.LiveUpdate(True)
    End Sub

    Private Sub btn_Archivieren3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Archivieren3.Click
        Call btn_Archivieren_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_ErweiterteSuche3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_ErweiterteSuche3.Click
        Call btn_ErweiterteSuche_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Backup3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Backup3.Click
        Call btn_Backup_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Updateservice2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Updateservice2.Click
        Call btn_Updateservice_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Hilfethemen_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Hilfethemen.Click
        WP.HilfeOeffnen("")
    End Sub

    Private Sub btn_Hilfethemen2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Hilfethemen2.Click
        Call btn_Hilfethemen_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Backup4_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Backup4.Click
        Call btn_Backup_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Restore2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Restore2.Click
        Call btn_Restore_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_Restore3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Restore3.Click
        Call btn_Restore_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Returns False while the minimum revision is unknown or higher than this build's revision,
    ''' and shows a message in both cases. While mindRevChecked is False, the first two calls
    ''' (counted in KeinInetHinweisCount) show the no-connection notice and return False. From the
    ''' third call on, the code tries the connection again and falls through to the revision test.
    ''' Example: mindRev 120 against build revision 115 gives False and starts the live update. When
    ''' the test passes, True is returned whether or not mindRevChecked has become True.
    ''' </summary>
    Public Function VersionOK() As Boolean

        Dim DLTRes As Boolean = True

        If mindRevChecked = False And KeinInetHinweisCount < 2 Then
            KeinInetHinweisCount += 1
            Me.Cursor = Cursors.Default
            DLTRes = False
            ' Waits up to 10000 for the connection check before the critical message is shown.
            GBInet.isInternetConnected(10000)
            Dim result As MsgBoxResult = GBFunc.GBmsg(LangTxt(869), LangTxt(870), MsgboxImage.Critical, GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
        Else
            If mindRevChecked = False Then GBInet.isInternetConnected(10000)
            Me.Cursor = Cursors.Default
            If mindRev > My.Application.Info.Version.Revision Then
                DLTRes = False
                Dim result As MsgBoxResult = GBFunc.GBmsg(LangTxt(871), LangTxt(872), MsgboxImage.Critical, GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                GBInet.LiveUpdate(True)
            End If
        End If

        Return DLTRes

    End Function


#Region "Datei Filter"


#Region "Dateiendungen Filtern (nach Anklicken von Filtergruppe)"


    ''' <summary>
    ''' Flipping the main button's Checked raises its CheckedChanged handler, which does the real
    ''' work, so both toggle buttons share one code path.
    ''' </summary>
    Private Sub btn_DateiFilterAnAus2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_DateiFilterAnAus2.Click

        If LoadComplete = False Then Exit Sub
        If AllowChanges = False Then Exit Sub
        If isShuttingDown = True Then Exit Sub

        btn_DateiFilterAnAus.Checked = Not btn_DateiFilterAnAus.Checked

    End Sub

    Private Sub btn_DateiFilterAnAus_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_DateiFilterAnAus.Click

        If LoadComplete = False Then Exit Sub
        If AllowChanges = False Then Exit Sub
        If isShuttingDown = True Then Exit Sub

        btn_DateiFilterAnAus.Checked = Not btn_DateiFilterAnAus.Checked

    End Sub

    ''' <summary>
    ''' Mirrors the state to the second button, shows or hides the filter ribbon bar and forces a
    ''' relayout. When checked it filters every loaded root; when unchecked it reloads the media
    ''' list with False.
    ''' </summary>
    Private Sub btn_DateiFilterAnAus_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_DateiFilterAnAus.CheckedChanged

        If LoadComplete = False Then Exit Sub
        If AllowChanges = False Then Exit Sub
        If isShuttingDown = True Then Exit Sub

        btn_DateiFilterAnAus2.Checked = btn_DateiFilterAnAus.Checked
        RibbonBar_Filter.Visible = btn_DateiFilterAnAus.Checked
        RibbonPanel1.Refresh()
        RibbonControlMain.RecalcLayout()

        If btn_DateiFilterAnAus.Checked = True Then
            btn_DateiFilterAnAus.Text = LangTxt(873)
            Call AlleRootFolderFiltern()
        Else
            btn_DateiFilterAnAus.Text = LangTxt(874)
            Call Datentraegerliste_Laden(False)
        End If

    End Sub

    ''' <summary>
    ''' For each root node whose children are already loaded, opens that medium's database and hides
    ''' every child folder that has no file matching the checked extensions. The tree selection is
    ''' captured first and restored at the end.
    ''' </summary>
    Public Sub AlleRootFolderFiltern()

        Dim oldSelForAll As String
        Dim FilterSet() As String
        Dim Node As DevComponents.AdvTree.Node
        Dim Command As OleDbCommand
        Dim Connection As OleDbConnection
        Dim DBName As String
        Dim DBFilename As String
        Dim i As Integer
        Dim SQL As String
        Dim Reader As OleDbDataReader
        Dim count As Double
        Dim pfad As String
        Dim node2 As DevComponents.AdvTree.Node
        Dim FreshBegin As Boolean = False

        ' FreshBegin records whether this call started the outer update suspension, so only that
        ' call ends it; the BeginUpdate below is paired separately with the EndUpdate at the end
        ' or on the early exit.
        If Tree_Datentraeger.IsUpdateSuspended = False Then FreshBegin = True : Tree_Datentraeger.BeginUpdate()

        Cursor = Cursors.WaitCursor
        My.Application.DoEvents()

        Dim SelNode As DevComponents.AdvTree.Node = Nothing
        Try
            SelNode = Tree_Datentraeger.SelectedNode
        Catch ex As Exception

        End Try

        Tree_Datentraeger.BeginUpdate()

        ' After a thread error the markers are removed and, if a node was selected, only that
        ' selection is restored; no filtering takes place.
        If LastWasThreadErr = False Then
            Call DatentraegerMarkierungenEntfernen()
        Else
            LastWasThreadErr = False
            Call DatentraegerMarkierungenEntfernen()
            If IsNothing(SelNode) = False Then
                Tree_Datentraeger.EndUpdate()
                Cursor = Cursors.Default
                If FreshBegin = True Then Tree_Datentraeger.EndUpdate()
                Tree_Datentraeger.SelectedNode = SelNode
                Exit Sub
            End If
        End If

        ' Example: getFilterSet returns "|mp3|jpg|", Split gives "", "mp3", "jpg" and "", and the
        ' empty entries are skipped, so the clause becomes "(Extens=? OR Extens=?)".
        oldSelForAll = getFilterSet()
        FilterSet = Split(oldSelForAll, "|")

        oldSelForAll = ""
        For i = 0 To UBound(FilterSet)
            FilterSet(i) = LCase(Trim(FilterSet(i)))
            If FilterSet(i) <> "" Then
                If oldSelForAll = "" Then
                    oldSelForAll = "Extens=?"
                Else
                    oldSelForAll &= " OR Extens=?"
                End If
            End If
        Next
        oldSelForAll = "(" & oldSelForAll & ")"

        For Each Node In Tree_Datentraeger.Nodes

            ' A first child named "LADEN" marks a root whose folders have not been loaded yet; it
            ' is skipped.
            If Node.Nodes.Count > 0 AndAlso Node.Nodes(0).Name <> "LADEN" Then

                DBName = Node.Name
                SQL = Files_oConnConStr
                ' The database file is the database folder plus the root node's name plus
                ' ".dscdb", substituted for %DB% in the connection string template.
                DBFilename = GlobalSettings.Ordner_Datenbank & DBName & ".dscdb"
                SQL = Replace(SQL, "%DB%", DBFilename)
                Connection = New OleDbConnection(SQL)

                Command = New OleDbCommand
                Command.Connection = Connection
                ' OleDb binds ? placeholders by position, so parameters are added in the same
                ' order and with the same skip rule as the placeholders; the names do not matter.
                ' They are added once per connection and reused for every folder query, because
                ' only CommandText changes.
                For i = 0 To UBound(FilterSet)
                    If FilterSet(i) <> "" Then Command.Parameters.AddWithValue("@Extens" & i, FilterSet(i))
                Next

                Reader = Nothing
                Connection.Open()

                For Each node2 In Node.Nodes

                    ' A child's name is the root name followed by its relative path; replacing the
                    ' root name with "\" gives a rooted path, e.g. "RMusic" under root "R" becomes
                    ' "\Music" and then "\Music\". The trailing backslash keeps LIKE '\Music\%'
                    ' from also matching "\Music2\".
                    pfad = Replace(node2.Name, DBName, "\")
                    If Len(pfad) = 0 Then
                        pfad = "\"
                    ElseIf Len(pfad) > 1 AndAlso Strings.Right(pfad, 1) <> "\" Then
                        pfad = pfad & "\"
                    End If

                    ' The folder path is inserted into the LIKE literal after passing through
                    ' Remove_Sonderzeichen, while the extensions go in as bound parameters.
                    Command.CommandText = "SELECT COUNT(DiskID) FROM DiskFiles WHERE Ordner LIKE '" & Remove_Sonderzeichen(pfad, True, 0, False) & "%' AND " & oldSelForAll

                    count = 0
                    ' A failed query leaves count at 0, which hides the folder. Close has its own
                    ' Try so a failed or missing reader does not stop the loop.
                    Try
                        Reader = Command.ExecuteReader()
                        Reader.Read()
                        count = Val(Reader(0))
                    Catch ex As Exception

                    End Try
                    Try
                        Reader.Close()
                    Catch ex As Exception

                    End Try
                    If count = 0 Then
                        node2.Visible = False
                    Else
                        node2.Visible = True
                    End If

                Next

                Connection.Close()
                Connection.Dispose()

            End If

        Next

        ' Ends the inner suspension, then the outer one only if this call began it, and puts the
        ' saved selection back.
        Tree_Datentraeger.EndUpdate()
        Cursor = Cursors.Default

        If FreshBegin = True Then Tree_Datentraeger.EndUpdate()
        If IsNothing(SelNode) = False Then Tree_Datentraeger.SelectedNode = SelNode

    End Sub

    ''' <summary>
    ''' Filters the child folders of a single root node, using the same counting query as
    ''' AlleRootFolderFiltern. All children are hidden first and then shown again one by one as
    ''' their counts come back.
    ''' </summary>
    Private Sub NodeFiltern(ByVal Node As DevComponents.AdvTree.Node)

        Dim Command As OleDbCommand
        Dim Connection As OleDbConnection
        Dim DBFilename As String
        Dim pfad As String
        Dim oldSelForAll As String
        Dim FilterSet() As String
        Dim count As Double
        Dim ZeilenNummer As Integer
        Dim Reader As OleDbDataReader
        Dim Filename As String
        Dim node2 As DevComponents.AdvTree.Node
        Dim i As Integer
        Dim FreshBegin As Boolean = False

        If Tree_Datentraeger.IsUpdateSuspended = False Then FreshBegin = True : Tree_Datentraeger.BeginUpdate()

        For Each node2 In Node.Nodes
            node2.Visible = False
        Next

        ' When this call owns the suspension, it briefly ends it and pumps messages so the hidden
        ' state is painted before the queries run.
        If FreshBegin = True Then Tree_Datentraeger.EndUpdate() : My.Application.DoEvents() : Tree_Datentraeger.BeginUpdate()

        Cursor = Cursors.WaitCursor
        My.Application.DoEvents()

        oldSelForAll = getFilterSet()
        FilterSet = Split(oldSelForAll, "|")

        oldSelForAll = ""
        For i = 0 To UBound(FilterSet)

            FilterSet(i) = LCase(Trim(FilterSet(i)))
            If FilterSet(i) <> "" Then
                If oldSelForAll = "" Then
                    oldSelForAll = "Extens=?"
                Else
                    oldSelForAll &= " OR Extens=?"
                End If
            End If

        Next
        oldSelForAll = "(" & oldSelForAll & ")"

        ' The database name is the node name up to and including its first "}", so a node named
        ' "{abc}\Folder" opens "{abc}.dscdb".
        ZeilenNummer = InStr(Node.Name, "}")
        Filename = Strings.Left(Node.Name, ZeilenNummer)
        pfad = Replace(Node.Name, Filename, "\")

        If Strings.Right(pfad, 1) <> "\" Then
            pfad = pfad & "\"
        End If

        DBFilename = GlobalSettings.Ordner_Datenbank & Filename & ".dscdb"
        Connection = New OleDbConnection(Replace(Files_oConnConStr, "%DB%", DBFilename))

        Command = New OleDbCommand
        Command.Connection = Connection
        For i = 0 To UBound(FilterSet)
            If FilterSet(i) <> "" Then Command.Parameters.AddWithValue("@Extens" & i, FilterSet(i))
        Next

        Reader = Nothing
        Connection.Open()

        For Each node2 In Node.Nodes

            ' Each child's path is derived from its own name by the same rules as in
            ' AlleRootFolderFiltern, including the trailing backslash.
            pfad = Replace(node2.Name, Filename, "\")
            If Len(pfad) = 0 Then
                pfad = "\"
            ElseIf Len(pfad) > 1 AndAlso Strings.Right(pfad, 1) <> "\" Then
                pfad = pfad & "\"
            End If

            Command.CommandText = "SELECT COUNT(DiskID) FROM DiskFiles WHERE Ordner LIKE '" & Remove_Sonderzeichen(pfad, True, 0, False) & "%' AND " & oldSelForAll

            count = 0
            Try
                Reader = Command.ExecuteReader()
                Reader.Read()
                count = Val(Reader(0))
            Catch ex As Exception

            End Try
            Try
                Reader.Close()
            Catch ex As Exception

            End Try

            If count = 0 Then
                node2.Visible = False
            Else
                node2.Visible = True
            End If

        Next

        Connection.Close()
        Connection.Dispose()

        If FreshBegin = True Then Tree_Datentraeger.EndUpdate()
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Joins the Tag of every checked item, first in the "Vordefiniert" group and then in "Eigene",
    ''' each preceded by "|", and closes with a final "|". Example: checked tags "mp3" and "wav"
    ''' give "|mp3|wav|"; with nothing checked the result is "|". A Tag that holds several
    ''' pipe-separated extensions still splits correctly in the callers.
    ''' </summary>
    Private Function getFilterSet() As String

        Dim FilterSet As String
        Dim item As ListViewItem

        FilterSet = ""
        For Each item In Lvw_DateiFilter.Groups("Vordefiniert").Items
            If item.Checked = True Then FilterSet += "|" + item.Tag
        Next
        For Each item In Lvw_DateiFilter.Groups("Eigene").Items
            If item.Checked = True Then FilterSet += "|" + item.Tag
        Next
        FilterSet += "|"

        Return FilterSet

    End Function

#End Region

#End Region


End Class
