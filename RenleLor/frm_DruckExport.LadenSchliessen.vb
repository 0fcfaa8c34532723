' Remembers the print/export window's layout when it closes, and after opening fills the three
' category selectors for the disk overview, the disk list and the music-CD list. Each selector
' item's Tag holds a SQL WHERE fragment. Closing copies the window state, the active area and the
' Word-export panel state into CUsettings.DruckenExport and saves them through
' WP.Save_CU_Settings. Loading runs once on a timer tick. It reads the disk tree selection of
' frmMain and the Kategorien table over OLE DB, restores each selector's last chosen text from the
' same settings, sets LoadComplete and only then calls VorschauErstellen.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Text
Imports System.Runtime.InteropServices
Imports DevComponents.Editors
Imports C1.Win.C1Chart
Imports C1.C1Report
Imports C1.Win.C1FlexGrid
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing


Partial Public Class frm_DruckExport
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Copies the form's state into CUsettings.DruckenExport and then saves everything with a
    ''' single call.
    ''' </summary>
    Private Sub frm_DruckExport_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Fenster-Maximize-Status merken
        If Me.WindowState = FormWindowState.Maximized Then
            CUsettings.DruckenExport.Maximized = True
        Else
            CUsettings.DruckenExport.Maximized = False
        End If

        'Fenster-Größe und Position merken
        If Me.WindowState = FormWindowState.Normal Then
            ' Bounds are stored only in normal state, so a maximized or minimized size never
            ' replaces the last restored size; the Maximized flag carries that state separately.
            CUsettings.DruckenExport.Bounds = Me.Bounds
        End If

        'Tabellen
        If navBtn_Datentraeger.Checked = True Then
            ' The area code follows the checked navigation button: 1 disks, 2 audio CDs, 3 file
            ' list, and 0 when none of them is checked. For example, with navBtn_AudioCDs checked,
            ' Bereich becomes 2.
            CUsettings.DruckenExport.Bereich = 1
        ElseIf navBtn_AudioCDs.Checked = True Then
            CUsettings.DruckenExport.Bereich = 2
        ElseIf navBtn_Dateiliste.Checked = True Then
            CUsettings.DruckenExport.Bereich = 3
        Else
            CUsettings.DruckenExport.Bereich = 0
        End If

        'Export-Word-Reiter-Gruppe (Aufklappen oder nicht)
        CUsettings.DruckenExport.ExportWordExpanded = ExpandablePanel3.Expanded

        ' Persists all values set above in one call, so every assignment to CUsettings must come
        ' before it.
        WP.Save_CU_Settings("")


        ' Reset on each close, after the settings are saved.
        DruckExport_IstExport = False

    End Sub

    ''' <summary>
    ''' Does the deferred loading. The timer is switched off first so later ticks cannot refill the
    ''' lists.
    ''' </summary>
    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        'ComboBoxe füllen
        '================
        Dim oExtComboItem As DevComponents.Editors.ComboItem
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim oConn As System.Data.OleDb.OleDbConnection
        Dim oReader As System.Data.OleDb.OleDbDataReader


        '----- Datenträger (Übersicht) -----
        With cbo_Kate1
            ' BeginUpdate is matched by EndUpdate only after the category loop further down, so
            ' each list is redrawn once after all items are in.
            .BeginUpdate()
            .Items.Clear()
            .ItemHeight = 18

            oExtComboItem = New DevComponents.Editors.ComboItem
            With oExtComboItem
                .Text = GB_Helper.LangTxt(1143)
                ' An empty Tag means no filter, which is the "all" choice; this first item is what
                ' index 0 selects later.
                .Tag = ""
                .Image = My.Resources.Alle_Disks_16
            End With
            .Items.Add(oExtComboItem)

            oExtComboItem = New DevComponents.Editors.ComboItem
            With oExtComboItem
                .Text = GB_Helper.LangTxt(1144)
                .Image = My.Resources.ohne_Kategorie_16
                ' Matches disks whose KateID is empty, that is, without a category. Like the other
                ' tags built here, the fragment starts with a space.
                .Tag = " " & "WHERE KateID=''"
            End With
            .Items.Add(oExtComboItem)

        End With

        '----- Datenträger -----
        With cbo_Kate2
            .BeginUpdate()
            .Items.Clear()
            .ItemHeight = 18

            oExtComboItem = New DevComponents.Editors.ComboItem
            With oExtComboItem
                .Text = GB_Helper.LangTxt(1143)
                .Tag = ""
                .Image = My.Resources.Alle_Disks_16
            End With
            .Items.Add(oExtComboItem)

            oExtComboItem = New DevComponents.Editors.ComboItem
            With oExtComboItem
                .Text = GB_Helper.LangTxt(1144)
                .Image = My.Resources.ohne_Kategorie_16
                .Tag = " " & "WHERE KateID=''"
            End With
            .Items.Add(oExtComboItem)

            ' With exactly one tree node selected, a single-disk item is offered only while the
            ' disk info table is visible on the main form.
            If frmMain.Tree_Datentraeger.SelectedNodes.Count = 1 Then
                If frmMain.Table_DRInfo.Visible = True Then
                    oExtComboItem = New DevComponents.Editors.ComboItem
                    With oExtComboItem
                        .Text = GB_Helper.LangTxt(1145) & " (" & frmMain.Tree_Datentraeger.SelectedNodes(0).Text & ")"
                        ' The image is cloned so the combo item does not hold the tree node's own
                        ' Image object.
                        .Image = DirectCast(frmMain.Tree_Datentraeger.SelectedNodes(0).Image.Clone, Image)
                        ' Single quotes in the node name are doubled for the SQL literal; a name
                        ' Disk'1 becomes 'Disk''1'.
                        .Tag = " " & "WHERE DiskID='" & Replace(frmMain.Tree_Datentraeger.SelectedNodes(0).Name, "'", "''") & "'"
                    End With
                    .Items.Add(oExtComboItem)
                End If

            ElseIf frmMain.Tree_Datentraeger.SelectedNodes.Count > 1 Then
                ' With several nodes selected, each node's internTyp is looked up, and only nodes
                ' of type 0 are OR-ed into one filter. For example, nodes A, B, C with types 0, 1,
                ' 0 give " WHERE DiskID='A' OR DiskID='C'".
                Dim note As DevComponents.AdvTree.Node
                Dim Type As Int32
                Dim strWhere As String = ""
                oConn = New System.Data.OleDb.OleDbConnection(oConnConStr)
                oCmd = New System.Data.OleDb.OleDbCommand
                oCmd.Connection = oConn
                oReader = Nothing
                ' One connection serves all lookups; the same command is reused, with its
                ' parameter cleared and set again for each node.
                oConn.Open()
                For Each note In frmMain.Tree_Datentraeger.SelectedNodes
                    oCmd.CommandText = "SELECT internTyp FROM DiskList WHERE DiskID=?"
                    oCmd.Parameters.Clear()
                    oCmd.Parameters.AddWithValue("?", note.Name)
                    oReader = oCmd.ExecuteReader
                    ' The result of Read is not checked. If there is no row, or the value cannot
                    ' become an Int32, GetValue or the conversion throws and the catch leaves -1,
                    ' which matches neither 0 nor 1.
                    oReader.Read()
                    Type = -1
                    Try
                        Type = oReader.GetValue(0)
                    Catch ex As Exception
                        Type = -1
                    End Try
                    If Type = 0 Then
                        If strWhere = "" Then
                            strWhere = " WHERE DiskID='" & Replace(note.Name, "'", "''") & "'"
                        Else
                            strWhere = strWhere & " OR DiskID='" & Replace(note.Name, "'", "''") & "'"
                        End If
                    End If
                    ' The reader is closed inside the loop because the next ExecuteReader on this
                    ' connection needs the previous reader closed.
                    oReader.Close()
                Next
                oConn.Close()
                oConn.Dispose()

                ' The combined item is added only if at least one selected node had type 0;
                ' otherwise the list keeps just its fixed items.
                If strWhere <> "" Then
                    oExtComboItem = New DevComponents.Editors.ComboItem
                    With oExtComboItem
                        .Text = GB_Helper.LangTxt(1146)
                        .Image = My.Resources.Alle_Disks_16
                        .Tag = strWhere
                    End With
                    .Items.Add(oExtComboItem)
                End If
            End If

        End With


        '----- Musik-CDs -----
        With cbo_Kate3
            .BeginUpdate()
            .Items.Clear()
            .ItemHeight = 18

            oExtComboItem = New DevComponents.Editors.ComboItem
            With oExtComboItem
                .Text = GB_Helper.LangTxt(1147)
                .Tag = ""
                .Image = My.Resources.Alle_Disks_16
            End With
            .Items.Add(oExtComboItem)

            oExtComboItem = New DevComponents.Editors.ComboItem
            With oExtComboItem
                .Text = GB_Helper.LangTxt(1144)
                .Image = My.Resources.ohne_Kategorie_16
                .Tag = " " & "WHERE KateID=''"
            End With
            .Items.Add(oExtComboItem)

            If frmMain.Tree_Datentraeger.SelectedNodes.Count = 1 Then

                ' Same as for disks, but the single-disk item depends on the audio info table
                ' being visible.
                If frmMain.Table_AudioInfo.Visible = True Then
                    oExtComboItem = New DevComponents.Editors.ComboItem
                    With oExtComboItem
                        .Text = GB_Helper.LangTxt(1145) & " (" & frmMain.Tree_Datentraeger.SelectedNodes(0).Text & ")"
                        .Image = DirectCast(frmMain.Tree_Datentraeger.SelectedNodes(0).Image.Clone, Image)
                        .Tag = " " & "WHERE DiskID='" & Replace(frmMain.Tree_Datentraeger.SelectedNodes(0).Name, "'", "''") & "'"
                    End With
                    .Items.Add(oExtComboItem)
                End If

            ElseIf frmMain.Tree_Datentraeger.SelectedNodes.Count > 1 Then

                ' Same lookup as in the disk list, but collects nodes whose internTyp is 1.
                Dim note As DevComponents.AdvTree.Node
                Dim Type As Int32
                Dim strWhere As String = ""
                oConn = New System.Data.OleDb.OleDbConnection(oConnConStr)
                oCmd = New System.Data.OleDb.OleDbCommand
                oCmd.Connection = oConn
                oReader = Nothing
                oConn.Open()
                For Each note In frmMain.Tree_Datentraeger.SelectedNodes
                    oCmd.CommandText = "SELECT internTyp FROM DiskList WHERE DiskID=?"
                    oCmd.Parameters.Clear()
                    oCmd.Parameters.AddWithValue("?", note.Name)
                    oReader = oCmd.ExecuteReader
                    oReader.Read()
                    Type = -1
                    Try
                        Type = oReader.GetValue(0)
                    Catch ex As Exception
                        Type = -1
                    End Try
                    If Type = 1 Then
                        If strWhere = "" Then
                            strWhere = " WHERE DiskID='" & Replace(note.Name, "'", "''") & "'"
                        Else
                            strWhere = strWhere & " OR DiskID='" & Replace(note.Name, "'", "''") & "'"
                        End If
                    End If
                    oReader.Close()
                Next
                oConn.Close()
                oConn.Dispose()

                ' Added only when at least one selected node is a music CD.
                If strWhere <> "" Then
                    oExtComboItem = New DevComponents.Editors.ComboItem
                    With oExtComboItem
                        .Text = GB_Helper.LangTxt(1148)
                        .Image = My.Resources.Alle_Disks_16
                        .Tag = strWhere
                    End With
                    .Items.Add(oExtComboItem)
                End If
            End If

        End With


        'Kategorien laden
        'KategorieID und Text

        Arr_KateID = New ArrayList
        ' Arr_KateID and Arr_KateName are parallel lists: the same index holds a category's ID and
        ' its display name, in ascending name order.
        Arr_KateName = New ArrayList
        oConn = New System.Data.OleDb.OleDbConnection(oConnConStr)
        oCmd = New System.Data.OleDb.OleDbCommand
        oCmd.Connection = oConn
        oReader = Nothing
        Dim sKateID As String
        Dim sKateName As String
        oCmd.CommandText = "SELECT KategorieID, Bezeichnung FROM Kategorien Order by Bezeichnung ASC"
        oConn.Open()
        oReader = oCmd.ExecuteReader
        Do While oReader.Read()
            sKateID = oReader.GetString(oReader.GetOrdinal("KategorieID"))
            ' The stored name goes through Restore_Sonderzeichen before it is kept in the list and
            ' shown.
            sKateName = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("Bezeichnung")))
            Arr_KateID.Add(sKateID)
            Arr_KateName.Add(sKateName)

            ' One ComboItem instance per category is added to all three selectors, so all three
            ' lists hold the same object.
            Dim ci As ComboItem = New ComboItem()
            With ci
                .Image = My.Resources.Kategorie_16
                .Text = sKateName
                ' A category item filters on its KateID; the ID is put into the literal as read
                ' from the table.
                .Tag = " WHERE KateID='" & sKateID & "'"
            End With
            cbo_Kate1.Items.Add(ci)
            cbo_Kate2.Items.Add(ci)
            cbo_Kate3.Items.Add(ci)

        Loop
        oReader.Close()
        oConn.Close()
        oConn.Dispose()

        ' Ends each BeginUpdate from the start and preselects index 0, the "all" item, as the
        ' fallback.
        cbo_Kate1.EndUpdate()
        cbo_Kate1.SelectedIndex = 0
        cbo_Kate2.EndUpdate()
        cbo_Kate2.SelectedIndex = 0
        cbo_Kate3.EndUpdate()
        cbo_Kate3.SelectedIndex = 0

        Dim index As Int32 = -1
        index = -1
        ' The last category is looked up by exact display text. If that text no longer exists, for
        ' example after a category was renamed, FindStringExact returns -1 and index 0 stays
        ' selected.
        If CUsettings.DruckenExport.Uebersicht.LastKate <> "" Then
            index = cbo_Kate1.FindStringExact(CUsettings.DruckenExport.Uebersicht.LastKate)
            If index > -1 Then cbo_Kate1.SelectedIndex = index
        End If

        index = -1
        If CUsettings.DruckenExport.Datentraeger.LastKate <> "" Then
            index = cbo_Kate2.FindStringExact(CUsettings.DruckenExport.Datentraeger.LastKate)
            If index > -1 Then cbo_Kate2.SelectedIndex = index
        End If

        index = -1
        If CUsettings.DruckenExport.MusikCDs.LastKate <> "" Then
            index = cbo_Kate3.FindStringExact(CUsettings.DruckenExport.MusikCDs.LastKate)
            If index > -1 Then cbo_Kate3.SelectedIndex = index
        End If
        ' Set only after all three lists are filled and their selections restored; then the
        ' preview is built once from those selections.
        LoadComplete = True

        VorschauErstellen()

    End Sub
End Class
