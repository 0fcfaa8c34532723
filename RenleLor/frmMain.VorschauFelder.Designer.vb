Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents TabItem_Xls As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem_doc As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem_Txt As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem_pic As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem_Nix As DevComponents.DotNetBar.TabItem
    Friend WithEvents PictureBox_Preview As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_Preview As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextControl_Preview As TXTextControl.TextControl
    Friend WithEvents Grid_Preview As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lbl_DateilisteInfo As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents btn_DriveIcon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GalleryContainer1 As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents btn_DriveIcon00 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon01 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon02 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon03 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon04 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon05 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon06 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon07 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon08 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon09 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon20 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon22 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon23 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon24 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon25 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon26 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon27 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon28 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon29 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon30 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon31 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon_Aktuelles As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_DriveIcon33 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog

End Class
