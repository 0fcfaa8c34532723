' Declares the controls and the form-level state of the main window, a DotNetBar Office 2007
' ribbon form split across partial class files, so every field here is visible to each of those
' files. The controls are Friend WithEvents fields, so any method in the class can attach to their
' events with a Handles clause. The Boolean flags start False, the numbers start at zero, and the
' lists, helper objects and node reference start as Nothing. Only mConn is created with the form,
' so everything else must be assigned before use.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Threading
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports System.Security.Permissions
Imports LeadTools
Imports System.Threading.Thread
Imports C1.C1Report
Imports C1.Win.C1Report

Imports DevComponents.DotNetBar.Rendering
Imports System.Runtime.CompilerServices
Imports System.Web.Services.Protocols
Imports RenleLor.GBcoreSQL3
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from the whole assembly, not only from this form.
    ''' Assigning a new object to a WithEvents field moves its Handles-bound event handlers to that
    ''' object.
    ''' </summary>
    Friend WithEvents RibbonBar_Kategorien As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents btn_Kategorie_Neu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents btn_DTLoeschen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Panel_Datentraeger As System.Windows.Forms.Panel
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Bar2 As DevComponents.DotNetBar.Bar
    Friend WithEvents lbl_Progress As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ProgressBarItem1 As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents Kontext_Datentraeger As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Table_DRInfo uses the project's own TableLayoutPanel_DoubleBuffered type from the DordaVia
    ''' namespace instead of the stock Windows Forms panel.
    ''' </summary>
    Friend WithEvents Table_DRInfo As RenleLor.DordaVia.TableLayoutPanel_DoubleBuffered
    Friend WithEvents Panel_Datentraegerbezeichnung As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Image_Datentraeger As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_Bezeichnung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_Aufbewahrungsort As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_DatentraegerNr As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_Datentraegernotiz As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lbl_DRInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel_DateienOrdner As System.Windows.Forms.Panel
    Friend WithEvents ExpandableSplitter_DateienVorschau As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents Panel_Vorschau As System.Windows.Forms.Panel
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents btn_Untereinander As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Nebeneinander As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_KeineVorschau As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btn_VorschauSchliessen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Mnu_DrInfo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Kategorie_Umbenennen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Kategorie_Loeschen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_Kategorie_Neu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_Kategorie_Umbenennen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_Kategorie_Loeschen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_DTLoeschen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnu_MoveToKate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_AlleDatentraegerMarkieren As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Grid_Dateiliste As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Bar3 As DevComponents.DotNetBar.Bar
    Friend WithEvents ImageList16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList32 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so its handlers can change controls
    ''' without Invoke, but a long handler blocks the window while it runs.
    ''' </summary>
    Friend WithEvents tmr_ShowExtractCache As System.Windows.Forms.Timer
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ProgressBarX1 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_InfoKeineVorschau As DevComponents.DotNetBar.LabelX
    Friend WithEvents TabControl_Preview As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel5 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents btn_Drucken As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents btn_RowWordWrap2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_AutoSizeCols2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kontext_Datei As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents btn_OpenFile As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Gehezu1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kontext_Anderer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Gehezu2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_OrdnerOeffnen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kontext_Dateiliste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DateiOeffnen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DateiLoeschen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kontext_OrdnerDateien As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_OrdnerDateienLoeschen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar_Refresh As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents btn_RefreshAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents btn_RestartAdmin As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_OrdnerStrucktLadenAbbrechen As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Like tmr_ShowExtractCache, these two timers tick on the UI thread and only fire while
    ''' Enabled is True.
    ''' </summary>
    Friend WithEvents tmr_DRVLoad As System.Windows.Forms.Timer
    Friend WithEvents tmr_CancelAndLoadTreeNode As System.Windows.Forms.Timer
    Friend WithEvents btn_RefreshThisTree As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager

#Region "DeklarationenVariablen"


    ''' <summary>
    ''' Win32 BitBlt copies a rectangle of pixels from the source device context to the destination
    ''' device context, combining them by the raster-operation code in dwRop. It returns False when
    ''' the copy fails, so callers must check the result themselves because no exception is raised.
    ''' </summary>
    <DllImport("gdi32.dll")> _
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    End Function

    ''' <summary>
    ''' A class-level Dim declares a Private field shared by every partial file of frmMain. Both of
    ''' these flags are False until code sets them.
    ''' </summary>
    Dim LoadComplete As Boolean
    Dim AllowChanges As Boolean

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Dim SelectedDiskIsAudio As Boolean


    Dim istKateLaden As Boolean



    ''' <summary>
    ''' Starts False. Being a plain field, it has no memory barrier if it is read or written from
    ''' more than one thread.
    ''' </summary>
    Dim CancelLoadNode As Boolean



    Dim istDateiOrdnerListeLaden As Boolean

    ''' <summary>
    ''' ZaehlErgebnisse is an untyped ArrayList that holds Object items, so readers must cast each
    ''' entry. It is Nothing until created, and calling Add before that throws
    ''' NullReferenceException.
    ''' </summary>
    Dim ZaehlenLaeuft As Boolean
    Dim ZaehlergebnisseAnzeigen As Boolean
    Dim ZaehlErgebnisse As ArrayList


    ''' <summary>
    ''' Both strings start as Nothing, not as text. Code that calls methods on them must assign them
    ''' first.
    ''' </summary>
    Dim DBGetInfoLaeuft As Boolean
    Dim DBInfoAnzeigen As Boolean
    Dim DBInfoText As String
    Dim DBInfoText2 As String

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Dim isCacheExtracting As Boolean

    ''' <summary>
    ''' Both coordinates start at 0 and isOnDrag starts False.
    ''' </summary>
    Private MouseDown_X As Integer
    Private MouseDown_Y As Integer
    Private isOnDrag As Boolean

    ''' <summary>
    ''' None of these four ArrayLists is created here. Each stays Nothing until assigned, and
    ''' because they are untyped, items come back as Object.
    ''' </summary>
    Dim ArrExt As ArrayList
    Dim ArrKlartextExt As ArrayList
    Dim ArrDelFolderList As ArrayList
    Dim ArrDelFileList As ArrayList

    ''' <summary>
    ''' GBgetIcon and AGenie are declared but not instantiated. Any member call on them before
    ''' assignment throws NullReferenceException.
    ''' </summary>
    Dim GBgetIcon As cls_getIcons

    Dim AGenie As AudioGenie2
    ''' <summary>
    ''' Created with the form but without a connection string, so ConnectionString must be set
    ''' before Open. WithEvents lets handlers bind to its StateChange and InfoMessage events.
    ''' </summary>
    Private WithEvents mConn As New OleDb.OleDbConnection
    ''' <summary>
    ''' An open OleDbDataReader keeps its connection busy, so mConn cannot run another command until
    ''' this reader is closed.
    ''' </summary>
    Dim mDBr As OleDb.OleDbDataReader

    ''' <summary>
    ''' Nothing until a tree node is assigned. It holds a reference to that node and does not copy
    ''' it.
    ''' </summary>
    Dim ReLoadNode As DevComponents.AdvTree.Node

    Dim istOrdnerTreeLaden As Boolean

    ''' <summary>
    ''' An Integer counter that starts at 0.
    ''' </summary>
    Dim KeinInetHinweisCount As Integer

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Dim LastWasThreadErr As Boolean


    ''' <summary>
    ''' Starts False, like the other state flags above.
    ''' </summary>
    Dim istNeuerFilter As Boolean
#End Region

End Class
