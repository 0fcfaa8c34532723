' Defines some of the main form's fields, a background color and two cursors built from resource
' bitmaps, along with the constructor and the Dispose override. Each cursor wraps an icon handle
' created by GetHicon, which Dispose frees through DestroyIcon.
Imports System.IO, System.Security.AccessControl
Imports RenleLor.globals
Imports System.Data.Sql
Imports Microsoft
Imports TXTextControl
Imports System.ComponentModel
Imports System.IO.Path
Imports System.Security.Permissions
Imports System.Data.OleDb
Imports Xceed.Compression
Imports Xceed.Compression.Formats
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports System.Data.OleDb.OleDbDataAdapter
Imports Leadtools.Codecs
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.DotNetBar.Rendering

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Wird vom Windows Form-Designer benötigt.

#Region "Variablen"

    Dim HintergrundFreie As Color = Color.FromKnownColor(KnownColor.InactiveBorder)

#End Region

#Region "Cursor Variablen"

    ''' <summary>
    ''' GetHicon creates a native icon handle; the code frees it in Dispose rather than leaving it
    ''' to the Cursor.
    ''' </summary>
    Dim MoveCur As New Cursor(My.Resources.Mauszeiger_Verschieben_64.GetHicon())
    Dim NoDropCur As New Cursor(My.Resources.NoDrop_2_32.GetHicon())

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

#End Region


    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The handle is read and destroyed before the cursor is disposed, while Handle still
            ' returns it.
            DestroyIcon(MoveCur.Handle)
            MoveCur.Dispose()
            DestroyIcon(NoDropCur.Handle)
            NoDropCur.Dispose()
        End If
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal comes last, after this form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
