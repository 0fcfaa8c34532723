Imports System.IO
Imports System.Data.OleDb
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub txt_OrdnerNotiz_TextChanged(sender As Object, e As EventArgs) Handles txt_OrdnerNotiz.TextChanged
        If (LoadComplete = True And isShuttingDown = False) Then
            If AllowChanges = True Then
                ' The selected node name is split into a disk ID and a folder path: for "{X}\Dir",
                ' a trailing backslash gives "{X}\Dir\", InStr finds "}" at 3, so IDString is
                ' "{X}" and OrdnerText is the last 5 characters, "\Dir\".
                Dim SelNode As String = Tree_Datentraeger.SelectedNodes(0).Name
                If Strings.Right(SelNode, 1) <> "\" Then SelNode &= "\"
                Dim posMain As Integer = InStr(SelNode, "}")
                Dim IDString As String = Strings.Left(SelNode, posMain)
                ' Each disk has its own database file, named after the ID and kept in the
                ' configured database folder.
                Dim DatabaseFile As String = GlobalSettings.Ordner_Datenbank & IDString & ".dscdb"
                Dim OrdnerText As String = Strings.Right(SelNode, Len(SelNode) - posMain)
                If Strings.Left(OrdnerText, 1) <> "\" Then OrdnerText = "\" & OrdnerText
                If File.Exists(DatabaseFile) = True Then
                    Dim oConn As New OleDbConnection(Replace(Files_oConnConStr, "%DB%", DatabaseFile))
                    Dim oCmd As New OleDbCommand
                    oCmd.Connection = oConn
                    oConn.Open()
                    ' The text stored in the textbox's Tag is appended after the table name, so it
                    ' supplies the clause that selects this folder's note rows for the count and
                    ' for the later DELETE and UPDATE.
                    oCmd.CommandText = "SELECT COUNT(DiskID) FROM OrdnerNotizen " + txt_OrdnerNotiz.Tag
                    Dim oReader As OleDbDataReader = Nothing
                    Dim NotizCount As Integer = 0
                    oReader = oCmd.ExecuteReader
                    oReader.Read()
                    ' If the count cannot be read or converted, NotizCount stays 0 and the note is
                    ' written by INSERT.
                    Try
                        NotizCount = Val(oReader(0))
                    Catch ex As Exception
                    End Try
                    oReader.Close()
                    ' With more than one matching row, all of them are deleted and the count is
                    ' reset to 0. A single fresh row is then inserted, so at most one note per
                    ' folder remains.
                    If NotizCount > 1 Then
                        oCmd.CommandText = "DELETE FROM OrdnerNotizen " + txt_OrdnerNotiz.Tag
                        oCmd.ExecuteNonQuery()
                        NotizCount = 0
                    End If
                    Dim CmdStr As String = ""
                    ' With no existing row, an INSERT is issued even when the text is empty.
                    If NotizCount = 0 Then
                        CmdStr = "INSERT INTO OrdnerNotizen (DiskID, Ordner, Notiz) VALUES (?, ?, ?)"
                        ' OleDb binds parameters by position, not by name, so these must be added
                        ' in the same order as the three placeholders.
                        oCmd.Parameters.AddWithValue("@DiskID", IDString)
                        oCmd.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(OrdnerText, True, 250, False))
                        oCmd.Parameters.AddWithValue("@Notiz", Remove_Sonderzeichen(txt_OrdnerNotiz.Text, True, 60000, False))
                    Else
                        ' With exactly one existing row, clearing the text removes that row, and
                        ' any other text updates it.
                        If txt_OrdnerNotiz.Text = "" Then
                            CmdStr = "DELETE FROM OrdnerNotizen " + txt_OrdnerNotiz.Tag
                        Else
                            CmdStr = "UPDATE OrdnerNotizen SET Notiz=? " + txt_OrdnerNotiz.Tag
                            oCmd.Parameters.AddWithValue("@Notiz", Remove_Sonderzeichen(txt_OrdnerNotiz.Text, True, 60000, False))
                        End If
                    End If
                    ' The same command object is reused; no parameters were added for the earlier
                    ' COUNT and DELETE, so only the ones added just above are bound here.
                    oCmd.CommandText = CmdStr
                    oCmd.ExecuteNonQuery()
                    oConn.Close()
                    oConn.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The second custom button clears the query and the result tree. The focus call is wrapped so
    ''' a failure to focus is ignored.
    ''' </summary>
    Private Sub txt_Benutzersuche_ButtonCustom2Click(sender As Object, e As EventArgs) Handles txt_Benutzersuche.ButtonCustom2Click
        txt_Benutzersuche.Text = ""
        Tree_Suchergebnis.Nodes.Clear()
        Try
            txt_Benutzersuche.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_Benutzersuche_ButtonCustomClick(sender As Object, e As EventArgs) Handles txt_Benutzersuche.ButtonCustomClick
        Call Benutzersuche()
    End Sub

    ''' <summary>
    ''' Enter runs the same search as the button, but only when the text is not blank; the key is
    ''' then marked handled.
    ''' </summary>
    Private Sub txt_Benutzersuche_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_Benutzersuche.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            If Trim(txt_Benutzersuche.Text) = "" Then
                Exit Sub
            End If
            Call txt_Benutzersuche_ButtonCustomClick(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Captures the on-screen pixels of the search box, plus 3 extra pixels above and to the left,
    ''' into a PNG in the session temp folder. SuchProgress uses that PNG as the background for the
    ''' progress bar. Focus is moved to Panel3 and pending messages are processed first, so the box
    ''' is repainted before it is copied.
    ''' </summary>
    Private Sub SuchProgBack()
        pic_Progress_Suche.Size = txt_Benutzersuche.Size
        Dim NewBMP As New Bitmap(txt_Benutzersuche.Width + 3, txt_Benutzersuche.Height + 3)
        Dim oGraphics As Graphics = Graphics.FromImage(NewBMP)
        oGraphics.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        oGraphics.CompositingQuality = Drawing.Drawing2D.CompositingQuality.HighQuality
        Panel3.Focus()
        My.Application.DoEvents()
        oGraphics.CopyFromScreen(txt_Benutzersuche.PointToScreen(New Point(-3, -3)), New Point(0, 0), New Size(txt_Benutzersuche.Size.Width + 3, txt_Benutzersuche.Size.Height + 3))

        Try
            ' Errors from deleting a missing or locked file are ignored, so the save below
            ' overwrites any earlier capture.
            File.Delete(GB_Helper.SessionTemp & "SuchProgress.png")
        Catch ex As Exception
        End Try
        NewBMP.Save(GB_Helper.SessionTemp & "SuchProgress.png", System.Drawing.Imaging.ImageFormat.Png)
        NewBMP.Dispose()
        oGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Reloads the saved background on every call, so each bar is drawn on a clean copy and earlier
    ''' bars do not build up.
    ''' </summary>
    Private Sub SuchProgress(Percent As Single)
        Dim oImage As New Bitmap(GB_Helper.SessionTemp & "SuchProgress.png")
        Dim oGraphics As Graphics = Graphics.FromImage(oImage)
        oGraphics.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        oGraphics.CompositingQuality = Drawing.Drawing2D.CompositingQuality.HighQuality

        ' The bar width scales with Percent over the image width minus 5; for a 203-pixel image at
        ' 50, this is 0.5 * 198 = 99.
        Dim BarSize As Integer = Percent / 100 * (oImage.Width - 5)

        oGraphics.DrawImage(My.Resources.ProgressValue67Prozent, 1, 1, BarSize, oImage.Height - 5)

        ' The picture box gets a copy of the drawn image, so oImage can be disposed and the PNG
        ' file released. The previous image is disposed only after it has been replaced.
        Dim OldImage As Drawing.Image = pic_Progress_Suche.Image
        pic_Progress_Suche.Image = New Bitmap(oImage)
        If OldImage IsNot Nothing Then OldImage.Dispose()
        My.Application.DoEvents()
        oGraphics.Dispose()
        oImage.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True as soon as any search word is a substring of the trimmed, lowercased text, and
    ''' False for an empty list. Only the text is lowercased, so the search words must already be
    ''' lowercase to match.
    ''' </summary>
    Private Function SuchWortIstIn(Text As String, Suchworte As ArrayList) As Boolean
        Dim IstDrin As Boolean = False
        Dim R As String = Trim(LCase(Text))
        Dim Loops As Integer = Suchworte.Count - 1
        For s As Integer = 0 To Loops
            Dim SWort As String = Suchworte(s)
            If R.Contains(SWort) = True Then
                IstDrin = True
                Exit For
            End If
        Next
        Return IstDrin
    End Function

    ''' <summary>
    ''' Adds one top-level node for the given disk ID to the search result tree, using that disk's
    ''' DiskList row for the label and icon.
    ''' </summary>
    Private Sub SuchenCreateDiskNode(ID As String)
        Dim DiskBez As String
        Dim DiskNotiz As String
        Dim ACAlbum As String
        Dim ACArtist As String
        Dim DiskNo1 As String
        Dim DiskAuf As String

        Dim oConn As New OleDbConnection(oConnConStr)
        Dim oCmd As New OleDbCommand
        oCmd.Connection = oConn
        Dim oReader As OleDbDataReader = Nothing
        oCmd.CommandText = "SELECT * FROM DiskList WHERE DiskID=?"
        oCmd.Parameters.AddWithValue("@DiskID", ID)
        oConn.Open()

        oReader = oCmd.ExecuteReader
        oReader.Read()

        Dim DiskIcon As Drawing.Image = My.Resources.Blank_16
        ' Maps the stored drive-type code 0–5 to a built-in icon, with any other value getting a
        ' generic icon.
        Select Case oReader.GetValue(oReader.GetOrdinal("DrIcon"))
            Case 0
                DiskIcon = My.Resources.DR_CDRom_16
            Case 1
                DiskIcon = My.Resources.DR_AudioCD_16
            Case 2
                DiskIcon = My.Resources.DR_Fixed_16
            Case 3
                DiskIcon = My.Resources.DR_Fixed_C_16
            Case 4
                DiskIcon = My.Resources.DR_Network_16
            Case 5
                DiskIcon = My.Resources.DR_Removeable_16
            Case Else
                DiskIcon = My.Resources.DR_Other_16
        End Select

        ' If the cached drive icon is missing, it is first extracted into the cache. An icon found
        ' there then replaces the built-in one.
        If File.Exists(CacheOrdner & "Media\" & ID & "\Driveicon_16.png") = False Then
            WP.Entpacke_AusExtended(ID, "Driveicon_16.png", 2)
        End If

        If File.Exists(CacheOrdner & "Media\" & ID & "\Driveicon_16.png") = True Then
            Dim oP As New PictureBox
            oP.Load(CacheOrdner & "Media\" & ID & "\Driveicon_16.png")
            ' The image is cloned so that it remains valid after the PictureBox that loaded it is
            ' disposed.
            DiskIcon = oP.Image.Clone
            oP.Dispose()
        End If

        DiskBez = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("DiskBezeichnung")))
        DiskNotiz = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("DiskNotiz")))
        ACAlbum = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("ACAlbum")))
        ACArtist = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("ACArtist")))
        DiskNo1 = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("DNo1")))
        DiskAuf = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("Aufbewahrung")))

        Dim DTNode As New Node
        With DTNode
            ' The node is keyed by the disk ID, and its label uses markup to show the disk name in
            ' bold.
            .Name = ID
            .Text = "<b>" & DiskBez & "</b>"
            .Image = DiskIcon
            .ContextMenu = Kontext_Anderer
        End With
        Tree_Suchergebnis.Nodes.Add(DTNode)

        oReader.Close()
        oConn.Close()
        oConn.Dispose()
    End Sub
End Class
