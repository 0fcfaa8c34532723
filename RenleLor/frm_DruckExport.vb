' Designer half of a partial form class, inheriting a DotNetBar Office2007Form, that declares the
' form's check boxes, buttons, labels, expandable panels, a panel and a SaveFileDialog. The
' constructor builds the controls through InitializeComponent. Dispose releases the component
' container before handing off to the base class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_DruckExport
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend exposes each control to other code in the assembly, and WithEvents lets Handles
    ''' clauses bind to it, so assigning a new instance moves those handlers to that instance.
    ''' </summary>
    Friend WithEvents chkA_Notiz As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_AufBewOrt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_Jahr As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_Genre As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_Kategorie As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_AlbumInterpret As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_TitelListe As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_Nummer As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkA_Album As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents lbl_Xls97Hinweis As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Drucken As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Save_XLSX As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Save_XLS As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chk_OpenExported As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btn_Save_TXT As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ExpandablePanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel3 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents btn_SaveU_pdf As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SaveU_rtf As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SaveU_doc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SaveU_docx As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_RefreshReport As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btn_Hilfe As DevComponents.DotNetBar.ButtonX

#Region "Deklarationen"
    ''' <summary>
    ''' Starts as False, since no code here sets it.
    ''' </summary>
    Private LoadComplete As Boolean
    ''' <summary>
    ''' Both ArrayLists stay Nothing until assigned, so they must be created before any item is
    ''' added.
    ''' </summary>
    Private Arr_KateID As ArrayList
    Private Arr_KateName As ArrayList
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any other code reaches the controls, because the
    ''' WithEvents fields are Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs if disposing the container throws.
        Try
            ' When disposing is False, managed objects are left alone. The Nothing check skips a
            ' container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
