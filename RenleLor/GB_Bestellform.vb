' Declares a Windows Forms form: its designer-created controls, the state it keeps between events,
' a constructor that builds the controls, and a Dispose override that releases them. The controls
' cover labels, panels, picture boxes, a text box, buttons, a combo box, printing components, a
' progress control and two BackgroundWorker components. Alongside them it keeps an array of Artikl
' items, two integer counters, a Bestas value, two constants and two boolean flags.
Imports System.Data.OleDb
Imports System.Net.Mail.MailMessage
Imports System.Net.Mail
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GB_Bestellform
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these as WithEvents means that assigning a control to the field attaches every
    ''' handler that names it in a Handles clause. Friend makes them reachable from anywhere in the
    ''' assembly.
    ''' </summary>
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txt_CCName As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelRechnung As System.Windows.Forms.Panel
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_Print As System.Windows.Forms.Button
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents GB_Runder_Progresswait1 As CircleProgresswait.GB_Runder_Progresswait
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread, so that handler must not
    ''' touch the form's controls directly. Results belong in RunWorkerCompleted, which is raised on
    ''' the thread that started the worker when it is the UI thread.
    ''' </summary>
    Friend WithEvents BGW_CheckObsolete As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents BGW_LS As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Products1 As RenleLor.de.dordavia.updateservice.products

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is ReDim'd or assigned. Any access
    ''' before that throws.
    ''' </summary>
    Dim Artikel() As Artikl
    ''' <summary>
    ''' Both integers are class-level Dim fields, which makes them Private, and they start at 0.
    ''' </summary>
    Dim Schritt As Integer
    Dim ArtikelIndex As Integer
    ''' <summary>
    ''' With no As clause the constant takes the Integer type of its literal. Dividing it with /
    ''' still gives a Double, so 19 / 100 is 0.19 rather than 0.
    ''' </summary>
    Const MwSt = 19
    ''' <summary>
    ''' As a Const, any If on this value is fixed when the code is compiled.
    ''' </summary>
    Const BruttofuerNetto As Boolean = False

    Dim Bestellung As Bestas

    ''' <summary>
    ''' Both flags start as False until some code assigns them.
    ''' </summary>
    Dim LSCheckOK As Boolean
    Dim Res_Obsolete As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is only created when the form holds designer components that need it. Without
        ' this check, disposing would fail with a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not components existed, so the form's window handle and its child
        ' controls are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
