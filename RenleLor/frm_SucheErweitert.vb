' Declares the controls and form-level state of an Office2007-styled search form that shows its
' results in a double-buffered tree and lets the user choose search options through checkboxes.
' The constructor builds every control through InitializeComponent before any other code can use
' these fields. The form also holds two OleDb connections, each paired with its own data reader,
' so two query results can be read independently. Dispose releases the designer's component
' container and then the base form.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports RenleLor.DordaVia
Imports System.Windows.Forms
Imports System.Drawing.Image
Imports Leadtools.Codecs
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.OleDb
Imports System
Imports System.Diagnostics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_SucheErweitert
    Inherits DevComponents.DotNetBar.Office2007Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets event handlers bind to these controls with Handles clauses. Each
    ''' field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents btn_Abbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pic_Progress_Suche As System.Windows.Forms.PictureBox
    Friend WithEvents txt_Benutzersuche As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ExpandablePanel_Suchoptionen As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents Panel_SuchenSpalten As System.Windows.Forms.Panel
    Friend WithEvents chk_Suchen_Spalte_ID3Tag As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_Titel As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_Interpret As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_Album As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_DateienOrdner As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_Nummer As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_AufbewOrt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_Notizen As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_Notiz As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Spalte_Bez As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_NurSpalten As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Alles As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_Dokumentvorschauen As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Suchen_GanzesWort As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents NodeConnector3 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle3 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents lbl_Info As DevComponents.DotNetBar.LabelItem
    Friend WithEvents SuperTooltip2 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents Panel_SucheLaeuft As System.Windows.Forms.Panel
    Friend WithEvents lbl_Suchinfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_SucheAbbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel_AbbruchInfo As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ReflectionImage5 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' The result tree uses AdvTree_DoubleBuffered from RenleLor.DordaVia rather than the plain
    ''' AdvTree control.
    ''' </summary>
    Friend WithEvents Tree_Suchergebnis As RenleLor.DordaVia.AdvTree_DoubleBuffered
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents chk_DisablTooltipps As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btn_Hilfe As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents Kontext_Datei As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kontext_Anderer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Gehezu1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Gehezu2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_OpenFile As DevComponents.DotNetBar.ButtonItem

#Region "Globale Variablen"

    ''' <summary>
    ''' As a Boolean field this starts as False and stays False until the form's code sets it.
    ''' </summary>
    Dim LoadComplete As Boolean
    Dim GBgetIcon As cls_getIcons
    Dim Col0Width As Integer = 36 'Breite der ersten Spalte des AdvancedTree (in dem die Symbole stehen) - in Pixeln 
    ''' <summary>
    ''' Starts as False, like every uninitialised Boolean field in Visual Basic.
    ''' </summary>
    Dim Allow_TTModify As Boolean
    Private SPBack As String
    ''' <summary>
    ''' Both connections are created along with the form but are not opened here. ADO.NET allows
    ''' only one open data reader per connection at a time, so keeping mConn with mDBr and pConn
    ''' with pDBr lets both readers stay open together. WithEvents allows handlers for connection
    ''' events such as StateChange.
    ''' </summary>
    Private WithEvents mConn As New OleDbConnection
    ''' <summary>
    ''' Holds Nothing until a command on mConn runs ExecuteReader and the result is assigned here.
    ''' </summary>
    Dim mDBr As OleDbDataReader
    Private WithEvents pConn As New OleDbConnection
    Dim pDBr As OleDbDataReader
#End Region

    ''' <summary>
    ''' InitializeComponent must come first, because until it runs every WithEvents control field is
    ''' Nothing and any access would throw.
    ''' </summary>
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when no designer-managed component needs the container. The check
        ' avoids a NullReferenceException in that case. Managed resources are released only when
        ' disposing is True, meaning Dispose was called explicitly rather than from a finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources and window handle are
        ' released even when there was no container to dispose.
        MyBase.Dispose(disposing)
    End Sub
End Class
