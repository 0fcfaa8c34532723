' Designer-side part of a settings form built on the DotNetBar Office2007Form: it constructs the
' controls, releases them on disposal, and declares the fields the rest of the class shares. Those
' fields are the panels, checkboxes and integer inputs, two OleDb connections with their readers,
' and state for a move between two folders.
Imports DevComponents.DotNetBar
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar.Controls
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid


Imports System
Imports System.IO.IsolatedStorage

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Einstellungen
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning Dispose was called
        ' from code and not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own window resources are still freed.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents ExpandablePanel_TextDateien As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel_PDF As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents LabelX37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX38 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Num_Archivieren_minTXT As DevComponents.Editors.IntegerInput
    Friend WithEvents ExpandablePanel_Bilder As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents LabelX39 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX40 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Num_Archivieren_minPDF As DevComponents.Editors.IntegerInput
    Friend WithEvents ExpandablePanel_ID3 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel_AudioCD As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel_Allgemein As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents chk_ReadICOIco As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_ReadEXEIco As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Arch_MutiThread As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chk_Disable_ZippPwd As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' The connections are created when the form is constructed but not opened here, and each is
    ''' paired with its own reader.
    ''' </summary>
    Private WithEvents mConn As New OleDbConnection
    Private mDBr As OleDbDataReader
    Private WithEvents pConn As New OleDbConnection
    Private pDBr As OleDbDataReader

    Private LoadComplete As Boolean

    ''' <summary>
    ''' These fields are shared across the class's methods and start as Nothing, False and 0 until
    ''' code assigns them.
    ''' </summary>
    Private QuellOrdner As String
    Private ZielOrdner As String
    Private AllesErfolgreichVerschoben As Boolean
    Private DBverschiebenBeendet As Boolean
    Private DBmoveProgress As Integer

End Class
