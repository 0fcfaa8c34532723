Imports DevComponents.DotNetBar

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub frm_Archivieren_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then GBFunc.SchriftGroesseAnpassen(Me)
        ' The objects that FormClosing and the reading threads use.
        CleanUpDir = New ArrayList
        GBexi = New cls_getIcons
        AGenie = New AudioGenie2
        TXC = TextControl1
        TXC2 = TextControl2
        mConn = New OleDb.OleDbConnection(oConnConStr)
        pConn = New OleDb.OleDbConnection(oConnConStr)
        tmr_Load.Enabled = True
    End Sub

    ''' <summary>
    ''' The set-up that the rest of the form relies on, once the window is on the screen: the cover cache of audio CDs,
    ''' the texts, the stock disc icons (cbo_DriveIcon 0 to 32, as cbo_DriveIcon_SelectedIndexChanged and
    ''' Uebernahme_Daten number them), the categories, the saved bounds, the entry in the main window's list of open
    ''' windows (FormClosing removes it) and the drive list.
    ''' </summary>
    Private Sub tmr_Load_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        GBFF.MakeDir(CacheOrdner & "AudioCDs\")
        SetLangTexte()
        CreateSupertooltipps()

        cbo_DriveIcon.Items.Clear()
        For Each Bild As String In Split("DR_CDRom DR_AudioCD DR_Fixed DR_Fixed_C DR_Network DR_Removeable DR_Other")
            cbo_DriveIcon.Items.Add(New DevComponents.Editors.ComboItem With {.Image = My.Resources.ResourceManager.GetObject(Bild & "_32")})
        Next
        For i As Integer = 7 To 32
            cbo_DriveIcon.Items.Add(New DevComponents.Editors.ComboItem With {.Image = My.Resources.ResourceManager.GetObject("Drive" & Format(i, "00") & "_32")})
        Next
        DropDownKateLaden()

        If CUsettings.Archivieren.Bounds.Width > 30 Then Me.Bounds = CUsettings.Archivieren.Bounds
        If CUsettings.Archivieren.Maximized Then Me.WindowState = FormWindowState.Maximized
        ArchivierenFensterGeoeffnet = True

        Dim Eintrag As New ButtonItem With {.Tag = Me.Name, .Text = Me.Text}
        AddHandler Eintrag.Click, AddressOf frmMain.OpenFormClick
        frmMain.btn_OpenForms.SubItems.Add(Eintrag)

        BuildDriveList()
    End Sub

    ''' <summary>
    ''' The small "gadget" window while a disc is read: the mini panel alone, without border, at its last dragged
    ''' place. RestoreFrmFromMini brings the window back to BZP.
    ''' </summary>
    Private Sub btn_verkleinern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_verkleinern.Click
        Me.WindowState = FormWindowState.Normal
        BZP = Me.Bounds
        MinSizeGross = Me.MinimumSize
        FrmIsGadget = True
        Bar1.Visible = False
        Panel_MiniSize.Visible = True
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New Size(160, 100)
        Me.MaximumSize = Me.MinimumSize
        Me.Size = Me.MinimumSize
        If Not CUsettings.Archivieren.GadgetPos.IsEmpty Then Me.Location = CUsettings.Archivieren.GadgetPos
    End Sub

    ''' <summary>The distance from the mouse to the window's corner, which the MouseMove handlers keep while dragging.</summary>
    Private Sub Gadget_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel_MiniSize.MouseDown, ProgressBar4.MouseDown, lbl_GadgetInfo.MouseDown
        Dim Maus As Point = CType(sender, Control).PointToScreen(e.Location)
        m_offset = New Point(Me.Left - Maus.X, Me.Top - Maus.Y)
    End Sub

    ''' <summary>
    ''' A folder's entries named as Windows names them, Root and "\" and the name (Mono joins them with "/"), for the
    ''' form cuts paths at "\".
    ''' </summary>
    Private Shared Function Eintraege(ByVal Root As String, ByVal Pfade() As String) As String()
        Return Array.ConvertAll(Pfade, Function(Pfad) Root.TrimEnd("\"c) & "\" & IO.Path.GetFileName(Pfad))
    End Function

End Class
