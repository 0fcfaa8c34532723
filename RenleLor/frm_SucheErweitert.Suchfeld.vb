' Helpers for the extended search form: they draw a progress bar image, test text against a list
' of search words, and add a disk node to the result tree from a DiskList database row. The
' handlers for the user search box clear or start a search. Enter and the custom button both lead
' to Benutzersuche, and the second custom button empties both the box and the result tree.
#Region " Imports "

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.Editors
Imports DevComponents.AdvTree

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Collections

Imports C1.Win.C1Chart
Imports C1.C1Report

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging


#End Region

Partial Public Class frm_SucheErweitert
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Rebuilds the progress image from the background file in the session temp folder. It draws
    ''' the progress graphic scaled to Percent across the width minus 5 pixels. For example, Percent
    ''' 50 on a 205-pixel background gives wi = CInt(0.5 * 200) = 100.
    ''' </summary>
    Private Sub SuchProgress(ByVal Percent As Single)
        Dim ImageTo As New Bitmap(GB_Helper.SessionTemp & SPBack)
        Dim G As Graphics = Graphics.FromImage(ImageTo)
        G.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        G.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        Dim wi As Integer = CInt(Percent / 100 * (ImageTo.Width - 5))
        G.DrawImage(My.Resources.ProgressValue67Prozent, 1, 1, wi, ImageTo.Height - 5)
        If Not ImageTo Is Nothing Then
            ' The picture box is updated only on the UI thread once its handle exists. Otherwise
            ' this frame is simply dropped.
            If Me.pic_Progress_Suche.IsHandleCreated AndAlso Not Me.pic_Progress_Suche.InvokeRequired Then
                Dim oldImage As Image = Me.pic_Progress_Suche.Image
                ' A clone is assigned because ImageTo is disposed at the end of the method. The
                ' previous image is disposed only after the swap, so the control never shows a
                ' disposed bitmap.
                Me.pic_Progress_Suche.Image = CType(ImageTo.Clone(), Image)
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End If
        End If
        G.Dispose()
        ImageTo.Dispose()
    End Sub
    ''' <summary>
    ''' Lowercases and trims Text, then returns True on the first search word it contains. Search
    ''' words are compared as stored, so matching ignores case only for words that are already
    ''' lowercase. Blank text or an empty list yields False.
    ''' </summary>
    Private Function SuchWortIstIn(ByVal Text As String, ByVal Suchworte As ArrayList) As Boolean
        Dim strINText As String = False
        Dim strText As String = Trim(LCase(Text))
        If Not strText = "" Then
            For i As Integer = 0 To Suchworte.Count - 1
                If strText.Contains(CStr(Suchworte(i))) Then
                    strINText = True
                    Exit For
                End If
            Next
        End If
        Return strINText
    End Function
    ''' <summary>
    ''' Looks up one DiskList row by DiskID and appends a bold-labelled node named by that ID to
    ''' Tree_Suchergebnis.
    ''' </summary>
    Private Sub SuchenCreateDiskNode(ByVal ID As String)
        Dim Album, Interpret, Jahr As String
        Dim oConnSUCHEpre As New OleDbConnection(oConnConStr)
        Dim oDbCommandSUCHEpre As New OleDbCommand
        oDbCommandSUCHEpre.Connection = oConnSUCHEpre
        Dim stmtSuchPRe As OleDbDataReader = Nothing
        oDbCommandSUCHEpre.CommandText = "SELECT * FROM DiskList WHERE DiskID=?"
        oDbCommandSUCHEpre.Parameters.AddWithValue("@DiskID", ID)
        Try
            oConnSUCHEpre.Open()
            stmtSuchPRe = oDbCommandSUCHEpre.ExecuteReader()
            ' Only the first row returned for this DiskID is used.
            stmtSuchPRe.Read()
            Dim Nod_Bezeichnung, Nod_Notiz As String
            Dim ImgIconForNode As Image = My.Resources.Blank_16
            ' The DrIcon codes 0 to 5 pick a built-in drive icon, and any other value falls back
            ' to the generic one.
            Select Case stmtSuchPRe.GetValue(stmtSuchPRe.GetOrdinal("DrIcon"))
                Case 0 ' CD/DVD Rom
                    ImgIconForNode = My.Resources.DR_CDRom_16
                Case 1 ' CD/DVD Audio
                    ImgIconForNode = My.Resources.DR_AudioCD_16
                Case 2 ' Fixed
                    ImgIconForNode = My.Resources.DR_Fixed_16
                Case 3 ' Fixed C
                    ImgIconForNode = My.Resources.DR_Fixed_C_16
                Case 4 ' Netzwerk
                    ImgIconForNode = My.Resources.DR_Network_16
                Case 5 ' Removeable
                    ImgIconForNode = My.Resources.DR_Removeable_16
                Case Else
                    ImgIconForNode = My.Resources.DR_Other_16
            End Select

            ' When the cached drive icon is missing, an extraction is requested first. The check
            ' below then picks up the file if that extraction produced it.
            If Not File.Exists(CacheOrdner & "Media\" & ID & "\Driveicon_16.png") Then
                WP.Entpacke_AusExtended(ID, "Driveicon_16.png", WPTask.Aufbauen)
            End If

            If File.Exists(CacheOrdner & "Media\" & ID & "\Driveicon_16.png") Then
                Dim IMGPic As New PictureBox
                IMGPic.Load(CacheOrdner & "Media\" & ID & "\Driveicon_16.png")
                ' The icon is cloned so the temporary PictureBox can be disposed without
                ' invalidating the node image.
                ImgIconForNode = CType(IMGPic.Image.Clone, Image)
                IMGPic.Dispose()
            End If

            Nod_Bezeichnung = Restore_Sonderzeichen(stmtSuchPRe.GetString(stmtSuchPRe.GetOrdinal("DiskBezeichnung")))
            Nod_Notiz = Restore_Sonderzeichen(stmtSuchPRe.GetString(stmtSuchPRe.GetOrdinal("DiskNotiz")))
            Album = Restore_Sonderzeichen(stmtSuchPRe.GetString(stmtSuchPRe.GetOrdinal("ACAlbum")))
            Interpret = Restore_Sonderzeichen(stmtSuchPRe.GetString(stmtSuchPRe.GetOrdinal("ACArtist")))
            Jahr = Restore_Sonderzeichen(stmtSuchPRe.GetString(stmtSuchPRe.GetOrdinal("DNo1")))
            Dim Aufbewahrung As String = Restore_Sonderzeichen(stmtSuchPRe.GetString(stmtSuchPRe.GetOrdinal("Aufbewahrung")))
            Dim nodDI As New Node
            With nodDI
                .Name = ID
                .Text = "<b>" & Nod_Bezeichnung & "</b>"
                .Image = ImgIconForNode
                .ContextMenu = Kontext_Anderer
            End With
            Tree_Suchergebnis.Nodes.Add(nodDI)
        Finally
            ' The reader is closed before its connection, and both are released even when the
            ' query or node building throws.
            If stmtSuchPRe IsNot Nothing Then stmtSuchPRe.Close()
            oConnSUCHEpre.Close()
            oConnSUCHEpre.Dispose()
        End Try
    End Sub


Private Sub txt_Benutzersuche_ButtonCustom2Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Benutzersuche.ButtonCustom2Click
    ' Clearing the text and the result tree together keeps old results from staying next to an
    ' empty query. Exceptions from refocusing are ignored.
    txt_Benutzersuche.Text = ""
    Tree_Suchergebnis.Nodes.Clear()
    Try
        txt_Benutzersuche.Focus()
    Catch ex As Exception

    End Try
End Sub

Private Sub txt_Benutzersuche_ButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Benutzersuche.ButtonCustomClick
    Benutzersuche()
End Sub

Private Sub txt_Benutzersuche_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Benutzersuche.KeyUp
    If e.KeyCode = Keys.Enter Then
        ' Enter starts a search only for non-blank input, and it reuses the button handler with
        ' empty arguments.
        If Not Trim(txt_Benutzersuche.Text) = "" Then
            txt_Benutzersuche_ButtonCustomClick(Nothing, Nothing)
            e.Handled = True
        End If
    End If
End Sub


End Class
