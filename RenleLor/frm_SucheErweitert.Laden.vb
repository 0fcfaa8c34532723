Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar

Partial Public Class frm_SucheErweitert

    ''' <summary>
    ''' The rest of the opening, once the window shows: the result columns with the widths the last closing
    ''' saved, the window's entry in the main window's list of open windows, then the search box takes the focus.
    ''' </summary>
    Private Sub tmr_Load_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        ' Cells 1 to 7 of a result: name, size, type, changed, attributes, infos, note (texts 816-822).
        Dim Gespeichert() As Integer = {CUsettings.ErweitertSuche.Col0, CUsettings.ErweitertSuche.Col1, CUsettings.ErweitertSuche.Col2, CUsettings.ErweitertSuche.Col3, CUsettings.ErweitertSuche.Col4, CUsettings.ErweitertSuche.Col5, CUsettings.ErweitertSuche.Col6, CUsettings.ErweitertSuche.Col7}
        Dim Standard() As Integer = {Col0Width, 260, 80, 120, 120, 70, 160, 200}
        For i As Integer = 0 To 7
            Dim Spalte As New ColumnHeader With {.Name = "Col" & i, .Text = If(i = 0, "", LangTxt(815 + i))}
            Spalte.Width.Absolute = If(Gespeichert(i) > 0, Gespeichert(i), Standard(i))
            Tree_Suchergebnis.Columns.Add(Spalte)
        Next

        Dim Eintrag As New ButtonItem With {.Tag = Me.Name, .Text = Me.Text}
        AddHandler Eintrag.Click, AddressOf frmMain.OpenFormClick
        frmMain.btn_OpenForms.SubItems.Add(Eintrag)

        LoadComplete = True
        txt_Benutzersuche.Focus()
    End Sub

End Class
