' Builds and maintains the disk tree and the folder trees of the main form.
' Datentraegerliste_Laden reads the DiskList table through OleDb, filtered by the category
' selected in Tree_Kategorien, and adds one node per disk with a placeholder child, making sure
' cached drive icons and Folder.lst exist under CacheOrdner\Media\<DiskID>. OrdnerlisteTreeLaden
' later replaces a disk node's children with folders read from that Folder.lst, guarded by the
' istOrdnerTreeLaden and istDateiOrdnerListeLaden flags; if a load is running it stores
' ReLoadNode, requests cancellation and lets tmr_CancelAndLoadTreeNode retry until both flags
' clear. The timer handlers poll shared flags and, when set, apply the pending results on the UI
' thread, while UnZipCache_UnZipMajorStatus forwards extraction percentages to the progress bars.
Imports System.IO
Imports System.Text
Imports DevComponents.AdvTree


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Steuerelemente"

#End Region

#Region "Variablen und Konstanten"


#End Region


#Region "Diverse Timer"

    ''' <summary>
    ''' Polls two shared flags; each one that is set has its pending results applied to the UI and
    ''' is then cleared, so each batch is applied only once.
    ''' </summary>
    Private Sub tmr_ThreadUeberwachung_Tick(sender As Object, e As EventArgs) Handles tmr_ThreadUeberwachung.Tick
        ' The timer is stopped for the whole body and restarted at the end, so the next interval
        ' is counted from the end of this pass.
        tmr_ThreadUeberwachung.Enabled = False

        If ZaehlergebnisseAnzeigen Then
            If DebugInfo Then
                ' The file name carries the time down to ten-thousandths of a second, so each
                ' debug entry normally lands in its own file.
                File.AppendAllText(DebugFolder & Format(Now(), "HHmmssffff") & "_ZA_Info.log", Format(Now, "g") & vbTab & "Zählerergebnisse" & vbNewLine)
            End If

            Dim Ergebnis() As String
            Dim itm As Node
            ' Each entry is expected as "Name¦Count": "K12¦37" splits into two parts (UBound 1),
            ' the category node named K12 is looked up and 37 goes into its second cell. Entries
            ' without a separator or with more than one are skipped.
            For i As Integer = 0 To ZaehlErgebnisse.Count - 1
                itm = Nothing
                Ergebnis = Split(CStr(ZaehlErgebnisse(i)), "¦")
                If UBound(Ergebnis) = 1 Then
                    Try
                        ' A failed lookup is swallowed and leaves itm Nothing, so the entry is
                        ' skipped instead of aborting the pass.
                        itm = Tree_Kategorien.FindNodeByName(Ergebnis(0))
                    Catch ex As Exception
                    End Try

                    If itm IsNot Nothing Then
                        itm.Cells(1).Text = Ergebnis(1)
                    End If

                End If
            Next

            ZaehlergebnisseAnzeigen = False
        End If

        If Preload_SysIconsDone Then
            Dim SrcPng As PictureBox
            Dim icname As String
            ' Only icons whose PreLoadedIcon slot is filled are handled, and names containing a
            ' path separator or 16 or more characters are skipped, so the name can be used both as
            ' a file name part and as the image list key.
            For i As Integer = 0 To AnzPreloadedIcons - 1
                icname = CStr(Arr_PreloadedIconNames.Item(i))
                If PreLoadedIcon.Item(i) IsNot Nothing Then
                    If Not icname.Contains("/") And Not icname.Contains("\") And Len(icname) < 16 Then
                        If File.Exists(CacheOrdner & "Ext\" & icname & "_16p.png") Then
                            SrcPng = New PictureBox
                            SrcPng.Load(CacheOrdner & "Ext\" & icname & "_16p.png")
                            Try
                                ' The image is cloned so ImageList16 keeps its own bitmap after
                                ' the PictureBox is disposed; any exception from Add is ignored.
                                ImageList16.Images.Add(icname, SrcPng.Image.Clone)
                            Catch ex As Exception

                            End Try
                            SrcPng.Dispose()
                        End If
                        If File.Exists(SessionTemp & icname & "_32p.png") Then
                        End If

                        Try
                            ' The 16 and 32 pixel temporary files in SessionTemp are removed
                            ' whether or not the cache file was found; deletion errors are
                            ' ignored.
                            File.Delete(SessionTemp & icname & "_16p.png")
                        Catch ex As Exception

                        End Try
                        Try
                            File.Delete(SessionTemp & icname & "_32p.png")
                        Catch ex As Exception

                        End Try
                    End If

                End If
            Next
            ' Cleared so the preloaded icons are added only once per preload.
            Preload_SysIconsDone = False
        End If
        tmr_ThreadUeberwachung.Enabled = True
    End Sub


#End Region

#Region "Aufbau der Datenträgerliste"

    ''' <summary>
    ''' Rebuilds Tree_Datentraeger from DiskList for the current category.
    ''' DatentraegListeWirdGeladen is true for the whole rebuild and is reset on both the normal and
    ''' the error path.
    ''' </summary>
    Public Sub Datentraegerliste_Laden(Optional ByVal AlsAudioCD As Boolean = False)

        PanelEx1.Text = ""


        ' Without category nodes there is nothing to select or filter by, so the disk list is left
        ' as it is.
        If Tree_Kategorien.Nodes.Count = 0 Then Exit Sub

        DatentraegListeWirdGeladen = True

        ' Guarantees a selected category so SelectedNode is not Nothing below; the first category
        ' node is used as the fallback.
        If Tree_Kategorien.SelectedNodes.Count = 0 Then
            Try
                Tree_Kategorien.SelectedNodes.Add(Tree_Kategorien.Nodes(0))
            Catch ex As Exception

            End Try

        End If


        ' ALLE and KEINE act as pseudo-categories, so deleting and renaming are disabled for them
        ' in both the button and the menu.
        If (Tree_Kategorien.SelectedNode.Name = "ALLE") Or (Tree_Kategorien.SelectedNode.Name = "KEINE") Then
            btn_Kategorie_Loeschen.Enabled = False
            btn_Kategorie_Umbenennen.Enabled = False
            mnu_Kategorie_Loeschen.Enabled = False
            mnu_Kategorie_Umbenennen.Enabled = False
        Else
            btn_Kategorie_Loeschen.Enabled = True
            btn_Kategorie_Umbenennen.Enabled = True
            mnu_Kategorie_Loeschen.Enabled = True
            mnu_Kategorie_Umbenennen.Enabled = True
        End If

        Me.Cursor = Cursors.WaitCursor

        With Tree_Datentraeger
            .BeginUpdate()

            Try
                .SelectedNodes.Clear()
            Catch ex As Exception

            End Try

            Try
                .Nodes.Clear()
            Catch ex As Exception

            End Try


            Dim conn As OleDb.OleDbConnection
            Dim Command As OleDb.OleDbCommand
            Dim SQLSTRING As String
            SQLSTRING = "SELECT DiskID, DrIcon, DiskBezeichnung FROM DiskList"
            Dim KateParam As String = Nothing

            ' The WHERE clause depends on the navigation mode: ALLE adds none, KEINE matches an
            ' empty KateID, any other category binds its node name. Example: node "K3" gives
            ' "SELECT DiskID, DrIcon, DiskBezeichnung FROM DiskList WHERE KateID=? ORDER BY
            ' DiskBezeichnung ASC" with K3 bound. Filter mode adds no condition.
            If NavBtn_Kategorien.Checked Then
                Dim DiskIDList As String = ""
                If (Tree_Kategorien.SelectedNode.Name = "ALLE") Then
                ElseIf (Tree_Kategorien.SelectedNode.Name = "KEINE") Then
                    SQLSTRING &= " WHERE KateID=''"
                Else
                    SQLSTRING &= " WHERE KateID=?"
                    KateParam = Tree_Kategorien.SelectedNode.Name
                End If

                Me.PanelEx1.Text = Tree_Kategorien.SelectedNode.Text

            ElseIf NavBtn_Filter.Checked Then

            ElseIf NavBtn_Suchen.Checked Then
                Dim DiskIDList As String = ""

                If (Tree_Kategorien.SelectedNode.Name = "ALLE") Then
                ElseIf (Tree_Kategorien.SelectedNode.Name = "KEINE") Then
                    SQLSTRING &= " WHERE KateID=''"
                Else
                    SQLSTRING &= " WHERE KateID=?"
                    KateParam = Tree_Kategorien.SelectedNode.Name
                End If

                Me.PanelEx1.Text = Tree_Kategorien.SelectedNode.Text

            End If

            SQLSTRING &= " ORDER BY DiskBezeichnung ASC"

            conn = New OleDb.OleDbConnection(oConnConStr)
            Command = New OleDb.OleDbCommand
            Command.Connection = conn
            If KateParam IsNot Nothing Then
                ' OleDb binds parameters by position to the ? placeholders, so the name given here
                ' is only a label; at most one ? appears, matching this single parameter.
                Command.Parameters.AddWithValue("@KateID", KateParam)
            End If
            Dim rdr As OleDb.OleDbDataReader = Nothing


            Command.CommandText = SQLSTRING
            Try
                conn.Open()
                rdr = Command.ExecuteReader()

                Dim DiskIcon As Integer
                Dim DiskBez As String
                Dim DiskID As String
                Dim Node As Node
                Dim NodeN As Node
                Do While rdr.Read
                    DiskID = rdr.GetString(rdr.GetOrdinal("DiskID"))
                    ' DrIcon is converted to Integer; values 0 to 5 pick a built-in drive image,
                    ' anything else gets the generic one, and TagString keeps the number as text,
                    ' e.g. 4 becomes "4".
                    DiskIcon = rdr.GetValue(rdr.GetOrdinal("DrIcon"))
                    DiskBez = Restore_Sonderzeichen(rdr.GetString(rdr.GetOrdinal("DiskBezeichnung")))


                    Node = New Node
                    With Node
                        .Name = DiskID
                        .Text = DiskBez
                        .ContextMenu = Me.Kontext_Datentraeger
                        .TagString = Format(DiskIcon, "#0")

                        Select Case DiskIcon
                            Case 0
                                .Image = My.Resources.DR_CDRom_16
                            Case 1
                                .Image = My.Resources.DR_AudioCD_16
                            Case 2
                                .Image = My.Resources.DR_Fixed_16
                            Case 3
                                .Image = My.Resources.DR_Fixed_C_16
                            Case 4
                                .Image = My.Resources.DR_Network_16
                            Case 5
                                .Image = My.Resources.DR_Removeable_16
                            Case Else
                                .Image = My.Resources.DR_Other_16
                        End Select

                    End With
                    ' Missing cached drive icons and the folder list are requested from
                    ' WP.Entpacke_AusExtended before they are used below.
                    If Not File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png") Then
                        WP.Entpacke_AusExtended(DiskID, "Driveicon_16.png", 2)
                    End If

                    If Not File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_32.png") Then
                        WP.Entpacke_AusExtended(DiskID, "Driveicon_32.png", 2)
                    End If

                    If Not File.Exists(CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_16.png") Then
                        WP.Entpacke_AusExtended(DiskID, "DriveiconOrig_16.png", 2)
                    End If

                    If Not File.Exists(CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_32.png") Then
                        WP.Entpacke_AusExtended(DiskID, "DriveiconOrig_32.png", 2)
                    End If


                    ' A cached Driveicon_16.png replaces the built-in image; it is cloned so the
                    ' node keeps the picture after the PictureBox is disposed.
                    If File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png") Then
                        Dim SrcPng As PictureBox

                        SrcPng = New PictureBox
                        SrcPng.Load(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png")
                        Node.Image = SrcPng.Image.Clone
                        SrcPng.Dispose()
                    End If
                    ' When only the current icon exists, a copy is stored as the Orig version;
                    ' because of the existence check an Orig file is created once and not
                    ' overwritten later.
                    If File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png") And Not File.Exists(CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_16.png") Then
                        Try
                            File.Copy(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png", CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_16.png", True)
                        Catch ex As Exception

                        End Try
                    End If
                    If File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_32.png") And Not File.Exists(CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_32.png") Then
                        Try
                            File.Copy(CacheOrdner & "Media\" & DiskID & "\Driveicon_32.png", CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_32.png", True)
                        Catch ex As Exception

                        End Try
                    End If

                    If Not File.Exists(CacheOrdner & "Media\" & DiskID & "\Folder.lst") Then
                        WP.Entpacke_AusExtended(DiskID, "Folder.lst", 2)
                    End If


                    ' Every disk gets one placeholder child named LADEN; OrdnerlisteTreeLaden
                    ' clears a disk's children before adding its folders, so the placeholder never
                    ' mixes with real folders.
                    NodeN = New Node
                    With NodeN
                        .Name = "LADEN"
                        .Text = LangTxt(812)
                        .Image = My.Resources.Sanduhr_Bronze_16
                    End With
                    Node.Nodes.Add(NodeN)

                    .Nodes.Add(Node)

                Loop
            Catch
                ' On any failure the reader and connection are released, the tree update
                ' suspension, cursor and loading flag are restored, and the exception is rethrown,
                ' so the form is not left frozen in loading state.
                If rdr IsNot Nothing Then rdr.Close()
                conn.Dispose()
                .EndUpdate()
                Me.Cursor = Cursors.Default
                DatentraegListeWirdGeladen = False
                Throw
            End Try

            rdr.Close()
            conn.Close()
            conn.Dispose()


            ' The last category is stored only once startup has completed and only in category
            ' mode.
            If LoadComplete Then
                If NavBtn_Kategorien.Checked Then
                    CUsettings.FMain.LastKate = Tree_Kategorien.SelectedNode.Name
                End If
            End If

            ' The first disk is selected when there is one; an empty list calls
            ' KeinDatentraegerMarkiert instead.
            If .Nodes.Count > 0 Then
                Try
                    .SelectedIndex = 0
                Catch ex As Exception

                End Try

            Else
                KeinDatentraegerMarkiert()
            End If


            .EndUpdate()
        End With
        Me.Cursor = Cursors.Default

        DatentraegListeWirdGeladen = False
    End Sub

#End Region

#Region "Datenträger aufklappen und Ordnerliste laden"

    ''' <summary>
    ''' Retry loop: while either load is still busy it keeps CancelLoadNode set; once both flags are
    ''' clear it stops itself and loads the remembered ReLoadNode.
    ''' </summary>
    Private Sub tmr_CancelAndLoadTreeNode_Tick(sender As Object, e As EventArgs) Handles tmr_CancelAndLoadTreeNode.Tick
        If Not istOrdnerTreeLaden And Not istDateiOrdnerListeLaden Then
            tmr_CancelAndLoadTreeNode.Enabled = False
            Call OrdnerlisteTreeLaden(ReLoadNode)
        Else
            CancelLoadNode = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces the children of a disk node with folder nodes built from its cached Folder.lst,
    ''' showing a progress panel for large lists and honouring cancellation requests.
    ''' </summary>
    Private Sub OrdnerlisteTreeLaden(ByVal TheNode As Node)
        If OrdnerNichtLaden Then Exit Sub
        If isShuttingDown Then Exit Sub

        ' A load already running cannot be interrupted directly; the node is remembered,
        ' LabelX6.Tag "C" and CancelLoadNode make the running loop stop, and the retry timer
        ' starts the new load afterwards.
        If istOrdnerTreeLaden Or istDateiOrdnerListeLaden Then
            ReLoadNode = TheNode
            btn_OrdnerStrucktLadenAbbrechen.Enabled = False
            LabelX6.Tag = "C"
            LabelX6.Text = LangTxt(813)
            CancelLoadNode = True
            tmr_CancelAndLoadTreeNode.Enabled = True
            Exit Sub
        End If

        CancelLoadNode = False

        istOrdnerTreeLaden = True
        LabelX6.Tag = ""

        btn_OrdnerStrucktLadenAbbrechen.Enabled = True

        Dim DiskKey As String = TheNode.Name

        Me.Cursor = Cursors.WaitCursor
        lbl_DateilisteInfo.Text = ""
        ' DoEvents lets the UI repaint but also lets other events run, which is why the busy flags
        ' are checked before this point.
        My.Application.DoEvents()


        With TheNode
            ' The timestamps in Folder.lst use an AM/PM pattern, so they are parsed with the en-US
            ' date format rather than the current culture.
            Dim dtiDTI As New System.Globalization.CultureInfo("en-US")
            Dim dDTF As Globalization.DateTimeFormatInfo = dtiDTI.DateTimeFormat

            .Nodes.Clear()

            Dim ShowPni As Boolean = False
            If File.Exists(CacheOrdner & "Media\" & DiskKey & "\Folder.lst") Then
                ' Lists larger than 512000 bytes get a progress panel hosted inside the disk node
                ' while loading.
                If GBFF.FileSize(CacheOrdner & "Media\" & DiskKey & "\Folder.lst") > 512000 Then
                    PanelEx2.Width = Tree_Datentraeger.Width - 64
                    LabelX6.Text = .Text
                    LabelX6.Image = .Image.Clone
                    LabelX7.Text = LangTxt(814)
                    ProgressBarX1.Value = 0
                    .HostedControl = PanelEx2
                    ShowPni = True
                    My.Application.DoEvents()
                End If
            End If

            Tree_Datentraeger.BeginUpdate()

            Dim iMax As Integer = 0
            Dim IXi As Integer = 0

            Dim Flist As ArrayList

            If File.Exists(CacheOrdner & "Media\" & DiskKey & "\Folder.lst") Then
                Flist = GBFF.LoadArrayList(CacheOrdner & "Media\" & DiskKey & "\Folder.lst")

                ' The first entry is skipped. Each later line is split on "¦" into key, parent
                ' node name, display text, attribute letters and timestamp; lines with fewer than
                ' five fields or an unknown parent are skipped, so a parent must appear before its
                ' children.
                For i2 As Integer = 1 To Flist.Count - 1
                    Dim FNList As String
                    ' Every ":\" is removed, so "D:\Foto\" becomes "DFoto\"; keys and parent names
                    ' are compared in this form.
                    FNList = Replace(Flist.Item(i2), ":\", "")

                    Dim liS As String() = Split(FNList, "¦")
                    Dim nRoot As Node = Nothing
                    Dim ThfO As Node
                    Try
                        nRoot = Tree_Datentraeger.FindNodeByName(liS(1))
                    Catch ex As Exception
                        ' A lookup failure jumps to Schluss, which skips filtering but still ends
                        ' the tree update and clears the loading flag.
                        GoTo Schluss
                    End Try
                    If nRoot IsNot Nothing AndAlso UBound(liS) >= 4 Then
                        ThfO = Nothing
                        Try
                            ThfO = New Node
                        Catch ex As Exception

                        End Try
                        If ThfO IsNot Nothing Then
                            With ThfO
                                .Name = liS(0)
                                .Text = liS(2)
                                Try
                                    .Image = My.Resources.Closed_Folder_16
                                Catch ex As Exception

                                End Try

                                ' Keys ending in ".zip\" or ".rar\" get an archive image; ".cab\"
                                ' does too and then reaches the same label.
                                If Len(liS(0)) >= 5 Then
                                    Try
                                        Dim Retxt As String = Strings.Right(LCase(Trim(liS(0))), 5)
                                        If Retxt = ".zip\" Then
                                            .Image = My.Resources.Winzip1_16
                                            GoTo SkipNodeImgSet
                                        ElseIf Retxt = ".rar\" Then
                                            .Image = My.Resources.Winrar1_16
                                            GoTo SkipNodeImgSet
                                        ElseIf Retxt = ".cab\" Then
                                            .Image = My.Resources.Cabview1_16
                                        End If
                                    Catch ex As Exception

                                    End Try

                                End If
SkipNodeImgSet:
                                ' The attribute letters are checked in the order C, E, S, H and
                                ' each match overwrites the style, so "CH" ends with the hidden
                                ' style.
                                If liS(3) <> "" Then
                                    If liS(3).Contains("C") Then
                                        .Style = NodeStyle_Compressed
                                    End If
                                    If liS(3).Contains("E") Then
                                        .Style = NodeStyle_Encrypted
                                    End If
                                    If liS(3).Contains("S") Then
                                        .Style = NodeStyle_System
                                    End If
                                    If liS(3).Contains("H") Then
                                        .Style = NodeStyle_Hidden
                                    End If
                                End If

                                ' A parsed timestamp gives TagString "attributes|short date|OA
                                ' date digits": OA date 45000.5 formats as "045000.50000000000",
                                ' and where the decimal separator is a comma that comma is
                                ' removed. The sentinel date or a parse failure leaves both date
                                ' fields empty.
                                If liS(4) <> "#1/1/1001 00:00:00#" Then
                                    Dim dtiDTL As DateTime
                                    Try
                                        dtiDTL = DateTime.ParseExact(liS(4), "#M/d/yyyy hh:mm:ss tt#", dDTF)
                                        .TagString = liS(3) & "|" & Format(dtiDTL, "g") & "|" & Replace(Format(dtiDTL.ToOADate, "000000.00000000000"), ",", "")
                                    Catch ex As Exception
                                        .TagString = liS(3) & "||"
                                    End Try
                                Else
                                    .TagString = liS(3) & "||"
                                End If

                                .ContextMenu = Me.Kontext_OrdnerTree

                            End With

                            ' Children are added only below parents at level 9 or less, and the
                            ' whole load stops after 18000 added folder nodes.
                            If nRoot.Level > iMax Then iMax = nRoot.Level
                            If nRoot.Level <= 9 Then
                                nRoot.Nodes.Add(ThfO)
                                IXi += 1
                                If IXi >= 18000 Then Exit For
                            End If


                        End If

                    End If
                    If ShowPni Then
                        Dim Progress As Integer = CInt((i2 / Flist.Count) * 100)
                        If Progress > ProgressBarX1.Value Then
                            ProgressBarX1.Value = Progress
                            ProgressBarX1.Refresh()
                            My.Application.DoEvents()
                        End If
                    End If
                    ' Checked after every line so a cancellation requested during DoEvents stops
                    ' the load promptly.
                    If LabelX6.Tag = "C" Or CancelLoadNode Then
                        Exit For
                    End If
                Next

            End If




            Try
                .HostedControl = Nothing
            Catch ex As Exception

            End Try

            ' With the file filter active, the filter is reapplied to the root folders and to the
            ' freshly built node.
            If btn_DateiFilterAnAus.Checked Then
                AlleRootFolderFiltern()
                NodeFiltern(TheNode)
            End If

Schluss:

#Region "Nachdem Aufbau des Ordnertrees"

            ' Reached on both the normal path and the jump to Schluss, so the tree update is
            ' always ended here.
            Tree_Datentraeger.EndUpdate()
#End Region
            istOrdnerTreeLaden = False

            Try
                .HostedControl = Nothing
            Catch ex As Exception

            End Try

            ' Called once after each folder load, on both the normal path and the jump to Schluss.
            GBFunc.SpeicherbedarfMinimieren()

            Me.Cursor = Cursors.Default

        End With

    End Sub


#End Region

#Region "Timer"


    ''' <summary>
    ''' One-shot timer: while isCacheExtracting is set it shows the progress controls and hosts
    ''' PanelEx2 in the first selected disk node.
    ''' </summary>
    Private Sub tmr_ShowExtractCache_Tick(sender As Object, e As EventArgs) Handles tmr_ShowExtractCache.Tick
        tmr_ShowExtractCache.Enabled = False

        If isCacheExtracting Then
            lbl_Progress.Visible = True
            ProgressBarItem1.Visible = True
            Tree_Datentraeger.SelectedNodes.Item(0).HostedControl = PanelEx2
            PanelEx2.Width = Tree_Datentraeger.Width - 64
            PanelEx2.Visible = True
            Tree_Datentraeger.RecalcLayout()
            ' If updates are suspended, they are ended briefly and events are pumped so the panel
            ' is drawn, then suspension resumes for the running load.
            If Tree_Datentraeger.IsUpdateSuspended Then
                Tree_Datentraeger.EndUpdate()
                My.Application.DoEvents()
                Tree_Datentraeger.BeginUpdate()
            End If
            Me.Bar1.RecalcLayout()
        End If
    End Sub


    ''' <summary>
    ''' Accepts only percentages from 0 to 100 that exceed the current bar value, so after 40 a
    ''' report of 35 is ignored; errors setting either bar are ignored.
    ''' </summary>
    Private Sub UnZipCache_UnZipMajorStatus(ByVal ItemName As String, ByVal Percent As Integer, ByRef bCancel As Integer)
        If Percent >= 0 And Percent > ProgressBarItem1.Value Then
            If Percent <= 100 Then
                Try
                    ProgressBarItem1.Value = Percent
                Catch ex As Exception

                End Try
                Try
                    ProgressBarX1.Value = Percent
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub


#End Region


End Class
