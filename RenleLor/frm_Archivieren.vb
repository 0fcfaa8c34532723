' Declares the state of an archiving form built on the DotNetBar Office2007Form: a few toolbar and
' label controls, a folder browser dialog, and private fields grouped into per-category Boolean
' flags, untyped ArrayList buffers, Double counters, two OLE DB readers and layout values. It also
' imports one kernel32 function for setting the process working-set size. No logic runs here, so
' every field keeps its type's default value until some code assigns it.
Imports System.Windows
Imports System.ComponentModel
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports System.Threading
Imports Xceed.Compression
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports com.sharpen
Imports System.Runtime.InteropServices
Imports Xceed.Zip
Imports DevComponents.DotNetBar.Controls
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports RenleLor.GB_Tools
Imports System.Security.AccessControl
Imports RenleLor.DordaVia
Imports RenleLor.cls_AudioCDs_Imp
Imports Leadtools.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The IContainer starts as Nothing and is meant to hold the form's non-visual components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' makes the fields reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents btn_RostoreFrm As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbl_GadgetInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ReflectionImage5 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents btn_NetzwerkPfad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_Hilfe As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Boolean fields start as False, so each Done_, Running_ and Cancel_ flag reads as not set
    ''' until code assigns it.
    ''' </summary>
    Private VorschauenGleichzeitigErstellen As Boolean
    Private currVorschauThread As Integer
    Private Done_Musik As Boolean
    Private Done_Text1 As Boolean
    Private Done_Text2 As Boolean
    Private Done_BilderLEAD As Boolean
    Private Done_BilderStandard As Boolean
    Private Done_Excel As Boolean
    Private Done_Word1 As Boolean
    Private Done_Word2 As Boolean
    Private Done_PDF As Boolean

    Private MaxFileSize As Double
    Private MinSizeGross As Size
    ''' <summary>
    ''' Left unassigned, this field holds ThreadPriority.Lowest, because Lowest is the enum's zero
    ''' value.
    ''' </summary>
    Private curr_Arch_Prio As System.Threading.ThreadPriority
    Private UnzipperValue As Integer
    Private currLW As String
    Private currDiskID As String
    Private SelectedDriveButton As ButtonItem
    ''' <summary>
    ''' The ArrayList fields stay Nothing until an instance is created, and they store Object items,
    ''' so code that reads them must cast each element back to its real type.
    ''' </summary>
    Private CleanUpDir As ArrayList

    Private AGenie As AudioGenie2
    Private Arr_FileInfos As ArrayList
    Private Arr_FolderInfos As ArrayList
    Private Arr_Musikdateien As ArrayList
    Private Arr_Textdateien As ArrayList
    Private Arr_StandardBilder As ArrayList
    Private Arr_Worddateien As ArrayList
    Private Arr_ExcelDateien As ArrayList
    Private Arr_LEADBilder As ArrayList
    Private Arr_Symbole As ArrayList
    Private Arr_PDFDateien As ArrayList
    Private Arr_SuchIndex As ArrayList

    Private Running_FileFolder As Boolean
    Private Running_Musikdateien As Boolean
    Private Running_Textdateien As Boolean
    Private Running_Textdateien2 As Boolean
    Private Running_StandardBilder As Boolean
    Private Running_Worddateien As Boolean
    Private Running_Worddateien2 As Boolean
    Private Running_ExcelDateien As Boolean
    Private Running_LEADBilder As Boolean
    Private Running_Symbole As Boolean
    Private Running_PDFDateien As Boolean

    Private PreviewFilename As String
    Private Restart_SymboleThread As Boolean
    Private PreviewFolder As String
    Private currDriveIcon As Integer
    Private GBexi As cls_getIcons
    Private istZippIntegration As Boolean

    Private STDDrvIndex As Integer
    Private currKateIndex As Integer

    Private Cancel_Audios As Boolean
    Private Cancel_TextDateien As Boolean
    Private Cancel_Bilder As Boolean
    Private Cancel_Excel As Boolean
    Private Cancel_Word As Boolean
    Private Cancel_PDF As Boolean

    Private CompressedsRead As ArrayList
    Private CurrDrive As DrType
    ''' <summary>
    ''' While an OleDbDataReader is open, its connection stays busy for other commands until the
    ''' reader is closed.
    ''' </summary>
    Private mDBr As OleDbDataReader
    Private pDBr As OleDbDataReader

    'Liste mit Anzahl an vorhandenen Dateien auf dem Datenträger generiert beim browsen der Ordner
    Private DateiListe As System.Collections.Generic.List(Of String)

    Private FertigGelistet As Boolean

    Private AuflistenLW As String
    ''' <summary>
    ''' These counters are Double rather than Integer, so they start at 0.0 and are compared as
    ''' floating-point values.
    ''' </summary>
    Private ListFolders_cnt As Double
    Private ListFiles_cnt As Double

    Private ZipOrdnerUmsetzen As Boolean
    Private Liste_Ordner As ArrayList
    Private Liste_Dateien As ArrayList
    Private Liste_Zipp As ArrayList
    Private ZippFound As Boolean
    Private RarFound As Boolean
    Private CabFound As Boolean
    Private InfoTxZip As String
    Private ZippPwdFrageIsOpen As Boolean

    ''' <summary>
    ''' The Info_Anz_ counts are also Double and start at 0.0.
    ''' </summary>
    Private Info_Anz_MusikDateien As Double
    Private Info_Anz_OrdnerDateien As Double
    Private Info_Anz_TextDateien As Double
    Private Info_Anz_Bilddateien As Double
    Private Info_Anz_ExcelDateien As Double
    Private Info_Anz_WordDateien As Double
    Private Info_Anz_Symbole As Double
    Private Info_Anz_PDF As Double

    'Elemente von frm_Main
    Private TXC As TXTextControl.TextControl
    Private TXC2 As TXTextControl.TextControl
    Private Grid As C1FlexGrid
    Private Liste_OrdnerEndgueltig As ArrayList
    Private ArrayList_Inserts As ArrayList
    Private ArrayList_FileInserts1 As ArrayList
    Private ArrayList_FileInserts2 As ArrayList
    Private ArrayList_FileInserts3 As ArrayList
    Private ArrayList_FileInserts4 As ArrayList

    Private isRamMini As Boolean
    ''' <summary>
    ''' Point and Rectangle are structures, so these fields start as (0,0) and as an empty rectangle
    ''' rather than as Nothing.
    ''' </summary>
    Private m_offset As Point
    Private m_Pos As Point

    Private FrmIsGadget As Boolean
    Private BZP As Rectangle

    ''' <summary>
    ''' Declares the kernel32 function that sets the process's minimum and maximum working-set
    ''' sizes. It returns False on failure, and SetLastError:=True keeps the Win32 error code
    ''' readable afterwards through Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean
    End Function

End Class
