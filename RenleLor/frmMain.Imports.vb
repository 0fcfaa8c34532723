Imports System.Management
Imports C1.Win.C1FlexGrid
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports RenleLor.DordaVia
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports DevComponents.AdvTree

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
End Class
