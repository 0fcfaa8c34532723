' Handles the main form's editing actions: renaming and deleting categories, selecting all disks,
' moving disks between categories through a context menu built on the fly, and saving notes typed
' into the file grid. Notes go to a separate database file for each disk, found from the database
' folder and the disk ID held in the panel's Tag. The grid's BeforeSort and AfterSort handlers
' work as a pair. BeforeSort rewrites the name, size and date cells into sortable text, and
' AfterSort turns them back into readable text. A double-click and the Enter key share one path,
' which edits the note, opens a folder in the disk tree, or opens the file.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Saves only when the edit was not cancelled and the text really changed; the row to update is
    ''' the one whose ID equals the name of the cell's parent node.
    ''' </summary>
    Private Sub Tree_Kategorien_AfterCellEdit(ByVal sender As Object, ByVal e As CellEditEventArgs) Handles Tree_Kategorien.AfterCellEdit
        If e.Cancel = False And e.Cell.Text <> e.NewText Then
            Dim connOdbc As New OleDb.OleDbConnection(oConnConStr)
            Dim cmdOdbc As New OleDb.OleDbCommand
            cmdOdbc.Connection = connOdbc
            cmdOdbc.CommandText = "UPDATE Kategorien SET Bezeichnung=? WHERE KategorieID=?"
            ' OleDb binds "?" placeholders by position, not by name, so the name must be added
            ' before the ID to match the order in the SQL.
            cmdOdbc.Parameters.AddWithValue("@Bezeichnung", Remove_Sonderzeichen(e.NewText, True, 250, False))
            cmdOdbc.Parameters.AddWithValue("@KategorieID", e.Cell.Parent.Name)
            connOdbc.Open()
            cmdOdbc.ExecuteNonQuery()
            connOdbc.Close()
            connOdbc.Dispose()
            With e.Cell
                ' The cell is locked again only after a real change is saved; a cancelled or
                ' unchanged edit leaves Editable as it was.
                .Editable = False
            End With
        End If
    End Sub

    Private Sub btn_Kategorie_Loeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Kategorie_Loeschen.Click
        If GBFunc.GBmsg(LangTxt(845) & Tree_Kategorien.SelectedNode.Text & LangTxt(846), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) = Microsoft.VisualBasic.MsgBoxResult.Yes Then 'LG "Wolltest du die Kategorie '" & Tree_Kategorien.SelectedNode.Text & "' inkl. aller darin befindlichen Datenträger wirklich löschen?"
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the database work blocks the UI thread.
            Application.DoEvents()
            ' Disk tree drawing stays suspended until the category node is removed, so the
            ' deletions below are not redrawn one by one.
            Tree_Datentraeger.BeginUpdate()
            Dim DiskListe As New ArrayList
            '1. alle DTs der Kate. löschen
            Dim connOdbc As New OleDb.OleDbConnection(oConnConStr)
            Dim cmdOdbc As New OleDb.OleDbCommand
            cmdOdbc.Connection = connOdbc
            Dim readerOdbc As OleDb.OleDbDataReader = Nothing
            Dim tmpDiskID As String
            cmdOdbc.CommandText = "SELECT DiskID FROM DiskList WHERE KateID=?"
            cmdOdbc.Parameters.AddWithValue("@KateID", Tree_Kategorien.SelectedNode.Name)
            connOdbc.Open()
            readerOdbc = cmdOdbc.ExecuteReader
            Do While readerOdbc.Read
                tmpDiskID = readerOdbc.GetString(readerOdbc.GetOrdinal("DiskID"))
                ' Empty IDs are skipped; when no disk is found, DatentraegerLoeschen is not called
                ' at all.
                If tmpDiskID <> "" Then DiskListe.Add(tmpDiskID)
            Loop
            readerOdbc.Close()
            connOdbc.Close()
            connOdbc.Dispose()
            If DiskListe.Count > 0 Then
                DatentraegerLoeschen(DiskListe)
            End If
            'Kate löschen
            Dim Kat_ID As String = Tree_Kategorien.SelectedNode.Name
            GBDB.Execute("DELETE * FROM Kategorien WHERE KategorieID='" & Kat_ID & "'")
            ' The tree node is removed only after its database row is deleted; selecting index 0
            ' then gives the tree a defined selection again.
            Tree_Kategorien.Nodes.Remove(Tree_Kategorien.SelectedNode)
            Tree_Kategorien.SelectedIndex = 0
            Tree_Datentraeger.EndUpdate()
        End If
    End Sub

    Private Sub btn_AlleDatentraegerMarkieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AlleDatentraegerMarkieren.Click
        With Tree_Datentraeger
            .BeginUpdate()
            ' OrdnerNichtLaden is true while the nodes are added and false again once the update
            ' ends, so any code that checks it sees the flag set during the selection.
            OrdnerNichtLaden = True
            .SelectedNodes.Clear()
            Dim node As Node
            ' Only top-level nodes are selected; child nodes of each disk are not added.
            For Each node In .Nodes
                .SelectedNodes.Add(node)
            Next
            .EndUpdate()
            OrdnerNichtLaden = False
        End With
    End Sub
    Private Sub mnu_DTLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_DTLoeschen.Click
        ' The context menu entry reuses the button handler, so both run the same delete logic.
        Call btn_DTLoeschen_Click(sender, e)
    End Sub

    Private Sub Kontext_Datentraeger_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles Kontext_Datentraeger.PopupOpen
        ' The submenu is rebuilt each time the menu opens, so it always matches the current
        ' category tree; old items are dropped before new ones are added.
        Me.mnu_MoveToKate.SubItems.Clear()
        Dim node As Node
        Dim btnKate As ButtonItem
        For Each node In Me.Tree_Kategorien.Nodes
            ' Every category except the node named ALLE gets one item, whose Tag carries the
            ' category ID for MarkierteVerschieben_Click.
            If node.Name <> "ALLE" Then
                btnKate = New ButtonItem
                With btnKate
                    .Name = node.Name
                    .Tag = node.Name
                    .Text = node.Text
                    .Image = node.Image
                    ' The category that is currently selected is shown but disabled, since moving
                    ' disks into their own category would change nothing.
                    .Enabled = Not node.IsSelected
                End With
                AddHandler btnKate.Click, AddressOf MarkierteVerschieben_Click
                mnu_MoveToKate.SubItems.Add(btnKate)
            End If
        Next node
    End Sub

    Private Sub MarkierteVerschieben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Kat_ID As String = CType(CType(sender, DevComponents.DotNetBar.ButtonItem).Tag, String)
        ' The special Tag KEINE is stored as an empty KateID.
        If Kat_ID = "KEINE" Then Kat_ID = ""
        Dim DiskListe As New ArrayList
        Dim node As Node
        ' The selected IDs are collected first, then one UPDATE runs per disk, and the disk list
        ' is reloaded once at the end.
        For Each node In Tree_Datentraeger.SelectedNodes
            DiskListe.Add(node.Name)
        Next
        Dim i As Integer
        For i = 0 To DiskListe.Count - 1
            GBDB.Execute("UPDATE DiskList SET KateID='" & Kat_ID & "' WHERE DiskID='" + DiskListe.Item(i) + "'")
        Next
        Datentraegerliste_Laden(False)
        ' JetztZaehlen is set after the reload, so counting logic elsewhere picks up the changed
        ' categories.
        JetztZaehlen = True
    End Sub

    Private Sub Grid_Dateiliste_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Grid_Dateiliste.AfterEdit
        If Me.Grid_Dateiliste.Cols(e.Col).Name = "NAME_6" Then
            ' The row ID comes from the user data of NAME_0; folder rows carry IDs starting with
            ' FOLDER_, file rows a record number.
            Dim NumID As String = CStr(Grid_Dateiliste.GetUserData(Grid_Dateiliste.Row, getColNoFromName("NAME_0")))
            Dim tmpDT As String = CType(Panel_Datentraegerbezeichnung.Tag, String)
            Dim tmpNote As String = Remove_Sonderzeichen(CType(Grid_Dateiliste.GetData(Grid_Dateiliste.Row, getColNoFromName("NAME_6")), String), True, 30000, False)
            Dim DBPath_Disk As String = GlobalSettings.Ordner_Datenbank & tmpDT & ".dscdb"
            ' When the disk's database file is missing, nothing is saved, but editing is still
            ' switched off below.
            If IO.File.Exists(DBPath_Disk) Then
                Dim connOdbc As New OleDb.OleDbConnection(Replace(Files_oConnConStr, "%DB%", DBPath_Disk))
                Dim cmdOdbc As New OleDb.OleDbCommand
                cmdOdbc.Connection = connOdbc
                connOdbc.Open()
                If Microsoft.VisualBasic.Left(NumID, 7) = "FOLDER_" Then
                    ' Example: with disk ID D1, "FOLDER_D1Music\Rock" becomes "\Music\Rock", and
                    ' the next line adds the trailing backslash to give "\Music\Rock\".
                    NumID = Replace(NumID, "FOLDER_" & tmpDT, "\")
                    If Microsoft.VisualBasic.Right(NumID, 1) <> "\" Then NumID = NumID & "\"
                    ' The delete and the insert together replace the note. An error in the delete
                    ' is ignored, and if the insert fails, the rollback also restores the deleted
                    ' note.
                    Dim trans As OleDb.OleDbTransaction = connOdbc.BeginTransaction()
                    cmdOdbc.Transaction = trans
                    cmdOdbc.CommandText = "DELETE FROM OrdnerNotizen WHERE Ordner=?"
                    cmdOdbc.Parameters.Clear()
                    cmdOdbc.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(NumID, True, 0, False))
                    Try
                        cmdOdbc.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    ' The three values are supplied in table column order: disk ID, folder path,
                    ' note.
                    cmdOdbc.CommandText = "INSERT INTO OrdnerNotizen VALUES (?, ?, ?)"
                    cmdOdbc.Parameters.Clear()
                    cmdOdbc.Parameters.AddWithValue("@DiskID", tmpDT)
                    cmdOdbc.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(NumID, True, 0, False))
                    cmdOdbc.Parameters.AddWithValue("@Notiz", Remove_Sonderzeichen(tmpNote, True, 60000, False))
                    Try
                        cmdOdbc.ExecuteNonQuery()
                        trans.Commit()
                    Catch ex As Exception
                        trans.Rollback()
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Else
                    ' File rows are matched on Nmmr. The note is stored as cleaned above, without
                    ' the second cleaning that folder notes receive.
                    cmdOdbc.CommandText = "UPDATE DiskFiles SET Notiz=? WHERE Nmmr=" & NumID
                    cmdOdbc.Parameters.Clear()
                    cmdOdbc.Parameters.AddWithValue("@Notiz", tmpNote)
                    cmdOdbc.ExecuteNonQuery()
                End If
                connOdbc.Close()
                connOdbc.Dispose()
            End If
            ' Editing is switched off after every edit; only a double-click or Enter on NAME_6
            ' switches it on again.
            Me.Grid_Dateiliste.AllowEditing = False
        End If
    End Sub

    Private Sub Grid_Dateiliste_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles Grid_Dateiliste.AfterSort
        Dim i As Integer
        Dim t As Integer
        Select Case Me.Grid_Dateiliste.Cols(e.Col).Name
            Case "NAME_0"
                With Grid_Dateiliste
                    .BeginUpdate()
                    For i = 1 To .Rows.Count - 1
                        ' Removes the four-character prefix added in BeforeSort, so "!!!aMusic"
                        ' shows as "Music" again.
                        If Microsoft.VisualBasic.Left(.GetData(i, getColNoFromName("NAME_0")), 4) = "!!!a" Or Microsoft.VisualBasic.Left(.GetData(i, getColNoFromName("NAME_0")), 4) = "!!!z" Then
                            .SetData(i, getColNoFromName("NAME_0"), Microsoft.VisualBasic.Right(.GetData(i, getColNoFromName("NAME_0")), Len(.GetData(i, getColNoFromName("NAME_0"))) - 4))
                        End If
                    Next
                    .EndUpdate()
                End With
            Case "NAME_1"
                With Grid_Dateiliste
                    .BeginUpdate()
                    For i = 1 To .Rows.Count - 1
                        ' Sizes are rebuilt from the raw value in user data; a size of zero is
                        ' shown as an empty cell rather than a formatted zero.
                        If Val(Me.Grid_Dateiliste.GetUserData(i, getColNoFromName("NAME_1"))) = 0 Then
                            .SetData(i, getColNoFromName("NAME_1"), "", True)
                        Else
                            .SetData(i, getColNoFromName("NAME_1"), WP.FormatSpeicherplatz(Val(Me.Grid_Dateiliste.GetUserData(i, getColNoFromName("NAME_1"))), "#"), True)
                        End If
                    Next
                    .EndUpdate()
                End With
            Case "NAME_3"
                With Grid_Dateiliste
                    .BeginUpdate()
                    For t = 1 To .Rows.Count - 1
                        ' The date value is rebuilt from the user data. For example,
                        ' "04512312345678901" gives the six leading characters "045123" and the
                        ' eleven trailing "12345678901", so Val returns 45123.12345678901. Format
                        ' "g" then shows it as a general date with a short time.
                        Dim dtDate As Double = Val(Microsoft.VisualBasic.Left(.GetUserData(t, getColNoFromName("NAME_3")), 6) & "." & Microsoft.VisualBasic.Right(.GetUserData(t, getColNoFromName("NAME_3")), 11))
                        .SetData(t, getColNoFromName("NAME_3"), Format(Date.FromOADate(dtDate), "g"), True)
                    Next
                    .EndUpdate()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Before sorting, the cells of the sorted column are rewritten so that a plain text sort
    ''' yields the intended order; AfterSort undoes each of these changes.
    ''' </summary>
    Private Sub Grid_Dateiliste_BeforeSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles Grid_Dateiliste.BeforeSort
        Dim i As Integer
        Dim t As Integer
        Dim v As Integer
        Select Case Me.Grid_Dateiliste.Cols(e.Col).Name
            Case "NAME_0"
                With Me.Grid_Dateiliste
                    .BeginUpdate()
                    For i = 1 To .Rows.Count - 1
                        If Microsoft.VisualBasic.Left(CType(.GetUserData(i, getColNoFromName("NAME_0")), String), 7) = "FOLDER_" Then
                            If Microsoft.VisualBasic.Right(CType(.GetUserData(i, getColNoFromName("NAME_0")), String), 5) = ".zip\" Or Microsoft.VisualBasic.Right(CType(.GetUserData(i, getColNoFromName("NAME_0")), String), 5) = ".rar\" Or Microsoft.VisualBasic.Right(CType(.GetUserData(i, getColNoFromName("NAME_0")), String), 5) = ".cab\" Then
                                ' Folder rows get a prefix: "!!!z" when their path ends in .zip\,
                                ' .rar\ or .cab\, and "!!!a" otherwise. Plain folders therefore
                                ' sort ahead of archive folders, and file rows, which get no
                                ' prefix, are ordered apart from both.
                                .SetData(i, getColNoFromName("NAME_0"), "!!!z" + .GetData(i, getColNoFromName("NAME_0")), True)
                            Else
                                .SetData(i, getColNoFromName("NAME_0"), "!!!a" + .GetData(i, getColNoFromName("NAME_0")), True)
                            End If
                        End If
                    Next
                    .EndUpdate()
                End With
            Case "NAME_1"
                With Me.Grid_Dateiliste
                    .BeginUpdate()
                    For t = 1 To .Rows.Count - 1
                        ' Sizes are zero-padded to 21 digits so that text order equals numeric
                        ' order. For example, 512 and 2048 become strings of equal length, and 512
                        ' sorts first.
                        .SetData(t, getColNoFromName("NAME_1"), Format(Val(.GetUserData(t, getColNoFromName("NAME_1"))), "000000000000000000000"), True)
                    Next
                    .EndUpdate()
                End With
            Case "NAME_3"
                With Me.Grid_Dateiliste
                    .BeginUpdate()
                    For v = 1 To .Rows.Count - 1
                        ' During the sort the date cell holds the raw user data value instead of
                        ' the formatted date text.
                        .SetData(v, getColNoFromName("NAME_3"), .GetUserData(v, getColNoFromName("NAME_3")))
                    Next
                    .EndUpdate()
                End With
        End Select
    End Sub

    Private Sub Grid_Dateiliste_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Dateiliste.DoubleClick
        ' The handler acts only when exactly one row is selected; folder rows are recognised by a
        ' NAME_0 user data value longer than seven characters.
        If Grid_Dateiliste.Rows.Selected.Count = 1 Then
            Dim NumID As String
            If Len(Grid_Dateiliste.GetUserData(Grid_Dateiliste.Selection.r1, getColNoFromName("NAME_0"))) > 7 Then
                NumID = CType(Grid_Dateiliste.GetUserData(Grid_Dateiliste.Selection.r1, getColNoFromName("NAME_0")), String)
                If Me.Grid_Dateiliste.Cols(Me.Grid_Dateiliste.Col).Name = "NAME_6" Then
                    Me.Grid_Dateiliste.AllowEditing = True
                    Me.Grid_Dateiliste.StartEditing()
                Else
                    If Microsoft.VisualBasic.Left(NumID, 7) = "FOLDER_" Then
                        ' The part after FOLDER_ is the name of a node in the disk tree. The
                        ' currently selected node is expanded, and then the selection moves to
                        ' that node.
                        NumID = Microsoft.VisualBasic.Right(NumID, Len(NumID) - 7)
                        Me.Tree_Datentraeger.SelectedNodes(0).Expand()
                        Me.Tree_Datentraeger.SelectedNodes.Clear()
                        Me.Tree_Datentraeger.SelectedNodes.Add(Me.Tree_Datentraeger.FindNodeByName(NumID))
                    End If
                End If
            Else
                If Me.Grid_Dateiliste.Cols(Me.Grid_Dateiliste.Col).Name = "NAME_6" Then
                    Me.Grid_Dateiliste.AllowEditing = True
                    Me.Grid_Dateiliste.StartEditing()
                Else
                    ' Rows with a short ID are treated as files and opened; the empty arguments
                    ' are passed on unchanged.
                    Call Datei_Oeffnen_vorbereiten("", "")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the preview area to the empty tab with its notice and returns focus to the grid; an
    ''' error while setting focus is ignored.
    ''' </summary>
    Private Sub ZeigeKeineVorschau()
        Me.lbl_InfoKeineVorschau.Visible = True
        Me.TabControl_Preview.SelectedTab = Me.TabItem_Nix
        Try
            Me.Grid_Dateiliste.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_Dateiliste_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid_Dateiliste.KeyPress
        If e.KeyChar = Chr(13) Then 'NEU, das rechts mit Up/down auf oberem Tree die einzelnen DTs durchgegangen werden können
            ' Enter is handled like a double-click, and Handled stops the grid's own Enter
            ' handling. Passing Nothing is possible because the double-click handler does not read
            ' its arguments.
            Call Grid_Dateiliste_DoubleClick(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub
End Class
