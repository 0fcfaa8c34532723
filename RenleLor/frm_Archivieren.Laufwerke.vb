' Lists the computer's drives as buttons, grouped by drive type in ItemPanel1, and loads the drive
' the user picks. BuildDriveList locks the form and clears and refills five item containers. For
' each drive it chooses an icon (an icon pulled from an Autorun.inf drive wins over the built-in
' ones) and builds a markup caption from the label, file system and sizes. It then wires each
' button to Laufwerk_Click. Laufwerk_Click unchecks every drive button, checks the clicked one,
' and decodes its Tag into CurrDrive before opening the audio-CD tab or starting the data scan; it
' also accepts a network share path. The Tag index written in BuildDriveList is the only link
' between the two methods, so both sides must change together.
Imports DevComponents.DotNetBar
Imports System.IO


Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form



    ''' <summary>
    ''' Rebuilds the whole list on every call and throws away the buttons from the previous run. The
    ''' form is locked first and unlocked in the Finally block, so a drive query that throws does
    ''' not leave the window disabled.
    ''' </summary>
    Private Sub BuildDriveList()
        ' Laufwerke ermittlen und mit Custom- Button auflisten
        btn_OK.Enabled = False

        ' Switches to an empty tab so no page for a previously chosen drive stays visible while
        ' the list is rebuilt.
        TabControl1.SelectedTab = Tab_Nix

        TabControl1.Enabled = False
        ItemPanel1.Enabled = False
        Panel_OKAbbrechen.Enabled = False
        Me.ControlBox = False
        ' Lets the disabled state repaint before the drive scan blocks the UI thread.
        My.Application.DoEvents()


        '' --- Temp-Ordner bereinigen... ''
        TempBereinigen()

        btn_RefreshDriveList.Enabled = False

        ' Pairs with EndUpdate in the Finally block, so layout stays suspended while all items are
        ' added and resumes even after an error.
        ItemPanel1.BeginUpdate()


        '------------------------------------------------------------
        ItmC_CDRom.SubItems.Clear()
        ItmC_Fixed.SubItems.Clear()
        ItmC_Network.SubItems.Clear()
        ItmC_Other.SubItems.Clear()
        ItmC_Removeable.SubItems.Clear()

        ' Groups stay hidden unless a drive of their type turns up; the Finally block sets
        ' visibility from the hat flags, so an empty group is never shown.
        ItmC_CDRom.Visible = False
        ItmC_Fixed.Visible = False
        ItmC_Network.Visible = False
        ItmC_Other.Visible = False
        ItmC_Removeable.Visible = False

        Dim IDX As Integer

        '------------------------------------------------------------

        Dim myLabelItem1 As New DevComponents.DotNetBar.LabelItem
        ' The five heading labels differ only in their LangTxt text and their names L1 to L5.
        With myLabelItem1
            .Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
            .BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
            .BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            .Text = LangTxt(967)
            .Name = "L1"
        End With

        Dim myLabelItem2 As New DevComponents.DotNetBar.LabelItem
        With myLabelItem2
            .Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
            .BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
            .BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            .Text = LangTxt(968)
            .Name = "L2"
        End With

        Dim myLabelItem3 As New DevComponents.DotNetBar.LabelItem
        With myLabelItem3
            .Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
            .BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
            .BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            .Text = LangTxt(969)
            .Name = "L3"
        End With

        Dim myLabelItem4 As New DevComponents.DotNetBar.LabelItem
        With myLabelItem4
            .Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
            .BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
            .BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            .Text = LangTxt(970)
            .Name = "L4"
        End With

        Dim myLabelItem5 As New DevComponents.DotNetBar.LabelItem
        With myLabelItem5
            .Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
            .BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
            .BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
            .Text = LangTxt(971)
            .Name = "L5"
        End With


        ' Each heading is inserted at index 0, so it stays above the drive buttons appended later
        ' in the loop.
        ItmC_CDRom.SubItems.Add(myLabelItem1, 0)
        ItmC_Fixed.SubItems.Add(myLabelItem2, 0)
        ItmC_Network.SubItems.Add(myLabelItem3, 0)
        ItmC_Other.SubItems.Add(myLabelItem4, 0)
        ItmC_Removeable.SubItems.Add(myLabelItem5, 0)

        ' Each flag turns True when its group gets at least one drive; the flags are read only in
        ' the Finally block.
        Dim hatCDRom As Boolean = False
        Dim hatFixed As Boolean = False
        Dim hatNetwork As Boolean = False
        Dim hatOther As Boolean = False
        Dim hatRemoveable As Boolean = False

        IDX = 0
        Try
            For Each DI As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                Dim volLabel As String = ""
                Dim volGESAMT As String = ""
                Dim volTOTALFREESP As String = ""
                Dim vollFS As String = ""
                Dim LW As String = ""
                Dim isAudioCD As Boolean = False

                ' Label, total size, free space and format are read only for ready drives. Each
                ' read has its own Try, so one failing property leaves just that string empty
                ' while the others are still filled.
                If DI.IsReady Then
                    Try
                        If DI.VolumeLabel.Length > 0 Then
                            volLabel = DI.VolumeLabel.ToString
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        volGESAMT = FileSizer(DI.TotalSize.ToString)
                    Catch ex As Exception
                    End Try

                    Try
                        volTOTALFREESP = FileSizer(DI.TotalFreeSpace.ToString)
                    Catch ex As Exception
                    End Try

                    Try
                        vollFS = DI.DriveFormat.ToString
                    Catch ex As Exception
                    End Try

                End If

                If DI.RootDirectory.FullName.ToString.Length > 0 Then
                    Try
                        ' LW is the first two characters of the root path in upper case, so "d:\"
                        ' becomes "D:". It later serves as the button Name and as currLW.
                        LW = UCase(Microsoft.VisualBasic.Left(DI.RootDirectory.FullName.ToString, 2))
                    Catch ex As Exception
                    End Try
                End If

                ' Every drive starts out in the Other group with the Other icon, and the Select
                ' Case overrides this by type.
                Dim currItmC As DevComponents.DotNetBar.ItemContainer = ItmC_Other
                Dim currImkg As Image = My.Resources.DR_Other_48
                Select Case DI.DriveType
                    Case IO.DriveType.CDRom
                        currItmC = ItmC_CDRom
                        hatCDRom = True

                        currImkg = My.Resources.DR_CDRom_48
                        ' currDriveIcon becomes the button Tag and is decoded in Laufwerk_Click,
                        ' so the values 0 to 6 set here must match that Select Case and the item
                        ' order of cbo_DriveIcon.
                        currDriveIcon = 0
                        ' A CD counts as an audio CD only if its label is exactly "Audio CD" and
                        ' Track01.cda sits in its root; it then gets index 1 instead of 0.
                        If CStr(volLabel) = "Audio CD" And IO.File.Exists(CStr(LW & "\Track01.cda")) = True Then
                            isAudioCD = True
                            currImkg = My.Resources.DR_AudioCD_48
                            currDriveIcon = 1
                        End If

                    Case IO.DriveType.Fixed
                        currItmC = ItmC_Fixed
                        hatFixed = True
                        currImkg = My.Resources.DR_Fixed_48
                        currDriveIcon = 2

                        If DI.RootDirectory.FullName.ToString.Length >= 2 Then
                            ' The fixed drive holding the Windows folder gets index 3, found by
                            ' comparing drive letters; for example "C:\" and a WindowsFolder of
                            ' "C:\Windows" both give "C:".
                            If UCase(Microsoft.VisualBasic.Left(DI.RootDirectory.FullName.ToString, 2)) = UCase(Microsoft.VisualBasic.Left(Folders.WindowsFolder, 2)) Then
                                currImkg = My.Resources.DR_Fixed_C_48
                                currDriveIcon = 3
                            End If
                        End If

                    Case IO.DriveType.Network
                        currItmC = ItmC_Network
                        hatNetwork = True
                        currImkg = My.Resources.DR_Network_48
                        currDriveIcon = 4

                    Case IO.DriveType.Removable
                        currItmC = ItmC_Removeable
                        hatRemoveable = True
                        currImkg = My.Resources.DR_Removeable_48
                        currDriveIcon = 5

                    Case Else
                        currItmC = ItmC_Other
                        hatOther = True
                        currImkg = My.Resources.DR_Other_48
                        currDriveIcon = 6

                End Select

                ' //  Laufwerksicon suchen... // ' 
                If IO.File.Exists(LW & "\Autorun.inf") = True Then

                    Try
                        ' Old PNGs are deleted first, so a file left over from a previous drive
                        ' cannot pass as this drive's icon if extraction writes nothing new.
                        IO.File.Delete(SessionTemp & "DRicon16.png")
                    Catch ex As Exception

                    End Try
                    Try
                        IO.File.Delete(SessionTemp & "DRicon32.png")
                    Catch ex As Exception
                    End Try

                    ' ExtractIcons is given the drive root and two target paths; only the 32 px
                    ' file is used, and only when it exists after a True result.
                    If GBexi.ExtractIcons(CStr(LW & "\"), CStr(SessionTemp & "DRicon16.png"), CStr(SessionTemp & "DRicon32.png")) = True Then
                        If IO.File.Exists(CStr(SessionTemp & "DRicon32.png")) = True Then

                            Dim PB As New System.Windows.Forms.PictureBox 'be your loader PicBox
                            PB.Load(CStr(SessionTemp & "DRicon32.png"))

                            ' The 32 px icon is drawn at offset 8,8 in a 48×48 bitmap, which
                            ' centres it like the 48 px resources: (48 − 32) / 2 = 8.
                            Dim B As New Bitmap(48, 48)
                            With System.Drawing.Graphics.FromImage(B)
                                .DrawImage(PB.Image, 8, 8, 32, 32) 'Here u change the size of your icon
                                PB.Image.Dispose()
                                PB.Dispose()


                                ' The clone is taken before the Graphics and B are disposed, so
                                ' currImkg outlives them.
                                currImkg = B.Clone()

                                .Dispose()
                            End With
                            B.Dispose()

                        End If


                    End If

                    ' Both temp files are removed again after use, whether or not extraction
                    ' worked.
                    Try
                        IO.File.Delete(SessionTemp & "DRicon16.png")
                    Catch ex As Exception
                    End Try
                    Try
                        IO.File.Delete(SessionTemp & "DRicon32.png")
                    Catch ex As Exception
                    End Try

                End If
                ' //  ENDE Laufwerksicon suchen... // ' 


                '------------------------------------------------------------
                Dim ButtonItm As New DevComponents.DotNetBar.ButtonItem
                With ButtonItm
                    ' Drives that are not ready still get a button, but it is disabled.
                    .Enabled = DI.IsReady
                    .ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
                    ' The button gets its own copy of the image, so a single resource image is not
                    ' shared by several buttons.
                    .Image = CType(currImkg.Clone, Image)
                    '
                    '------------------------------------------------------------
                    .Text = "<span width='240'><font size='10'><b>(" & LW & ")</b> " & volLabel & "</font>"

                    If isAudioCD = True Then
                        ' For an audio CD the second line counts the .cda files in the root folder
                        ' only, for example 12 files giving "12" plus the LangTxt(972) text.
                        Dim dirs As String() = IO.Directory.GetFiles(CStr(LW & "\"), "*.cda", IO.SearchOption.TopDirectoryOnly)
                        .Text &= "<br/>" & Format(dirs.Length, "##0") & " " & LangTxt(972)

                    Else
                        .Text &= "<br/>" & vollFS
                        If volGESAMT <> "" Then .Text &= ", " & LangTxt(1043) & " " & volGESAMT
                        If volTOTALFREESP <> "" Then .Text &= "<br/>" & LangTxt(1044) & " " & volTOTALFREESP

                        ' A drive that is not ready has no sizes, so this text follows only the
                        ' empty format line.
                        If DI.IsReady = False Then .Text &= LangTxt(973)

                    End If

                    .Text &= "</span>"
                    '
                    '------------------------------------------------------------
                    .Name = LW
                    ' "#0" turns index 0 into "0" instead of an empty string, so Laufwerk_Click's
                    ' Val and its "1" comparison see a real digit.
                    .Tag = Format(currDriveIcon, "#0")

                    ' In the Lite edition, audio CDs and Unknown, NoRootDirectory, Fixed, Network
                    ' and Ram drives are disabled and get LangTxt(974) appended. Data CDs and
                    ' removable drives stay usable.
                    If ProductSetting.EditionTyp = EdiTp.Lite Then
                        If isAudioCD = True Then
                            .Text &= LangTxt(974)
                            .Enabled = False
                        Else
                            Select Case DI.DriveType
                                Case IO.DriveType.Unknown ' = System.IO.DriveType.Unknown: The type of drive is unknown. 
                                    .Text &= LangTxt(974)
                                    .Enabled = False
                                Case IO.DriveType.NoRootDirectory ' = System.IO.DriveType.NoRootDirectory: The drive does not contain a root directory.
                                    .Text &= LangTxt(974)
                                    .Enabled = False
                                Case IO.DriveType.Fixed ' = System.IO.DriveType.Fixed: The drive has a fixed data medium.
                                    .Text &= LangTxt(974)
                                    .Enabled = False
                                Case IO.DriveType.Network ' = System.IO.DriveType.Network: The drive is a network drive.
                                    .Text &= LangTxt(974)
                                    .Enabled = False
                                Case IO.DriveType.Ram ' = System.IO.DriveType.Ram: The drive is a RAM disk. 
                                    .Text &= LangTxt(974)
                                    .Enabled = False
                            End Select
                        End If
                    Else
                        If DI.IsReady = True Then
                            ' The shortcut is the letter's offset from "A" added to Ctrl+Shift+A
                            ' and cast to eShortcut; for "E:" the offset is Asc 69 − 65 = 4. Only
                            ' ready drives get one.
                            .Shortcuts.Add(CType((Microsoft.VisualBasic.Asc(LW) - 65) + CType(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.A, Global.System.Int32), DevComponents.DotNetBar.eShortcut))
                            .AlternateShortCutText = "Strg+Umschalt+" & LW

                        End If
                    End If

                End With
                '------------------------------------------------------------
                currItmC.SubItems.Add(ButtonItm)
                ' A handler is added to each new button; the buttons it was attached to before
                ' were removed by the Clear calls.
                AddHandler ButtonItm.Click, AddressOf Laufwerk_Click
                '
                '------------------------------------------------------------
                CreateSuperTooltipp(ButtonItm, ButtonItm.Text, False)
                '------------------------------------------------------------

                IDX += 1
            Next
        Finally

            ' These lines run even when enumerating the drives throws, so the groups and controls
            ' are always restored.
            ItmC_CDRom.Visible = hatCDRom
            ItmC_Fixed.Visible = hatFixed
            ItmC_Network.Visible = hatNetwork
            ItmC_Other.Visible = hatOther
            ItmC_Removeable.Visible = hatRemoveable


            ItemPanel1.EndUpdate()

            btn_RefreshDriveList.Enabled = True
            TabControl1.Enabled = True
            ItemPanel1.Enabled = True
            Panel_OKAbbrechen.Enabled = True
            Me.ControlBox = True
        End Try

    End Sub

    Private Function FileSizer(ByVal varSize As String) As String
        ' The size comes in as a string, is turned back into a number with Val, and is formatted
        ' by WP.FormatSpeicherplatz using the "#" pattern.
        FileSizer = WP.FormatSpeicherplatz(Val(varSize), "#")
    End Function

    ''' <summary>
    ''' Refresh simply reruns the whole rebuild, including the temp cleanup and icon extraction.
    ''' </summary>
    Private Sub btn_RefreshDriveList_Click(sender As Object, e As EventArgs) Handles btn_RefreshDriveList.Click
        BuildDriveList()
    End Sub

    ''' <summary>
    ''' Handles clicks on the drive buttons; NetzwerkFreigabe lets other code open a UNC share
    ''' through the same path.
    ''' </summary>
    Private Sub Laufwerk_Click(sender As Object, e As EventArgs, Optional ByVal NetzwerkFreigabe As String = "")
        ' Im Tab "Übersicht" Laufwerk anklicken, Daten einlesen und auflisten.
        ' Oder NetzwerkFreigabe: Button von aussen aufrufen (UNC-Netzwerk-Pfad!)
        istZippIntegration = False
        lbl_AbbruchInfo.Visible = False
        Dim itemC As DevComponents.DotNetBar.ButtonItem = Nothing

        Try
            ' If the cast fails, itemC stays Nothing.
            itemC = CType(sender, DevComponents.DotNetBar.ButtonItem)
        Catch ex As Exception
        End Try


        If itemC Is Nothing = False Or NetzwerkFreigabe <> "" Then

            ' Clicking the button that is already checked returns at once, so the same drive is
            ' not read again.
            If itemC.Checked = True Then
                ' bereits geklickt...
                Return
            Else

                ' Checked-Status zurücksetzen.
                '-----------------------------------------------------
                Dim objContainer As DevComponents.DotNetBar.ItemContainer

                ' Each loop tries to uncheck every subitem. The heading label at index 0 is not a
                ' ButtonItem, so its cast fails and the empty Catch skips it.
                objContainer = ItmC_CDRom
                For i As Integer = 0 To objContainer.SubItems.Count - 1
                    Try
                        CType(objContainer.SubItems(i), DevComponents.DotNetBar.ButtonItem).Checked = False
                    Catch ex As Exception
                    End Try
                Next
                '-----------------------------------------------------
                objContainer = ItmC_Fixed
                For i As Integer = 0 To objContainer.SubItems.Count - 1
                    Try
                        CType(objContainer.SubItems(i), DevComponents.DotNetBar.ButtonItem).Checked = False
                    Catch ex As Exception
                    End Try
                Next
                '-----------------------------------------------------
                objContainer = ItmC_Network
                For i As Integer = 0 To objContainer.SubItems.Count - 1
                    Try
                        CType(objContainer.SubItems(i), DevComponents.DotNetBar.ButtonItem).Checked = False
                    Catch ex As Exception
                    End Try
                Next
                '-----------------------------------------------------
                objContainer = ItmC_Other
                For i As Integer = 0 To objContainer.SubItems.Count - 1
                    Try
                        CType(objContainer.SubItems(i), DevComponents.DotNetBar.ButtonItem).Checked = False
                    Catch ex As Exception
                    End Try
                Next
                '-----------------------------------------------------
                objContainer = ItmC_Removeable
                For i As Integer = 0 To objContainer.SubItems.Count - 1
                    Try
                        CType(objContainer.SubItems(i), DevComponents.DotNetBar.ButtonItem).Checked = False
                    Catch ex As Exception
                    End Try
                Next

                ' Bestimmten Button aktivieren
                itemC.Checked = True
                ' The checked button is kept in SelectedDriveButton for use outside this method.
                SelectedDriveButton = itemC
            End If

            ' currLW becomes the drive letter from the button Name, for example "D:".
            currLW = itemC.Name

            ' Ladwerksicon suchen... //
            cbo_DriveIcon.SelectedIndex = Val(itemC.Tag)

            ' Decodes the Tag written in BuildDriveList; both "2" and "3" (the Windows drive) mean
            ' Fixed.
            Select Case Val(itemC.Tag)
                Case 0
                    CurrDrive = DrType.CDRom

                Case 1
                    CurrDrive = DrType.AudioCD

                Case 2, 3
                    CurrDrive = DrType.Fixed

                Case 4
                    CurrDrive = DrType.Netzwerk

                Case 5
                    CurrDrive = DrType.Removeable

                Case 6
                    CurrDrive = DrType.Other
            End Select

            ' For a share, currLW becomes the path and a new detached button with the network
            ' image and Tag "32" becomes SelectedDriveButton. Combo index 32 is selected to match.
            If NetzwerkFreigabe <> "" Then
                currLW = NetzwerkFreigabe
                cbo_DriveIcon.SelectedIndex = 32
                CurrDrive = DrType.Netzwerk
                SelectedDriveButton = New DevComponents.DotNetBar.ButtonItem
                With SelectedDriveButton
                    .Image = CType(My.Resources.WinNetzwerkpfad_48, Image)
                    .Text = "<b>" & currLW & "</b>"
                    .Tag = "32"
                End With

            End If


            ' Two characters or fewer means a drive letter such as "D:", and anything longer is a
            ' share path. Readiness is checked again here because the media may have changed since
            ' the list was built.
            If Len(currLW) <= 2 Then
                Dim challengeDI As System.IO.DriveInfo = New System.IO.DriveInfo(currLW)
                If challengeDI.IsReady Then
                    img_Info_curr_Drive.Tag = itemC.Tag

                    ' Tag "1" marks an audio CD, which goes to the Freedb tab; any other ready
                    ' drive goes to the data tab and starts the scan.
                    If itemC.Tag = "1" Then 'AudioCD
                        TabControl1.SelectedTab = Tab_Freedb
                        AudioCD_Infos(itemC.Name)
                    Else
                        TabControl1.SelectedTab = Tab_Daten
                        Einlesen_Starten()

                    End If

                Else
                    ' A drive that is not ready only shows the not-ready tab, and nothing is read.
                    TabControl1.SelectedTab = Tab_NotReady
                End If
            ElseIf File.Exists(currLW & "Track01.cda") Then
                ' A share with an audio CD's track files, as Windows shows them, is read as the CD.
                AudioCD_Infos(currLW)
            Else
                ' A share without audio tracks is read like a data drive, and its info image Tag
                ' is set to "4", the network index.
                TabControl1.SelectedTab = Tab_Daten
                img_Info_curr_Drive.Tag = "4"
                Einlesen_Starten()
            End If
        End If
    End Sub

End Class
