''' <summary>
''' Asks for the name of a new category and writes it to Kategorien. On OK, NeuKateID and NeuKateName
''' hold the new category for the caller.
''' </summary>
Public Class frm_NeueKategorie
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents txt_Bezeichnung As New TextBox With {.Location = New Point(12, 32), .Width = 300, .MaxLength = 250}
    Friend WithEvents btn_OK As New Button With {.Location = New Point(156, 64), .Text = LangTxt(1), .DialogResult = DialogResult.None}
    Friend WithEvents btn_Abbrechen As New Button With {.Location = New Point(237, 64), .Text = LangTxt(2), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = LangTxt(844)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(324, 100)
        Controls.AddRange(New Control() {New Label With {.Location = New Point(12, 12), .AutoSize = True, .Text = LangTxt(924)}, txt_Bezeichnung, btn_OK, btn_Abbrechen})
        AcceptButton = btn_OK
        CancelButton = btn_Abbrechen
        txt_Bezeichnung.Text = LangTxt(844)
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
        Dim Bezeichnung As String = Trim(txt_Bezeichnung.Text)
        If Bezeichnung = "" Then Exit Sub

        Dim Verbindung As New OleDb.OleDbConnection(oConnConStr)
        Verbindung.Open()
        Try
            Dim Abfrage As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Kategorien WHERE Bezeichnung=?", Verbindung)
            Abfrage.Parameters.AddWithValue("@Bezeichnung", Bezeichnung)
            If CInt(Abfrage.ExecuteScalar()) > 0 Then
                GBFunc.GBmsg(LangTxt(1550), LangTxt(844), MsgboxImage.Information, GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                Return
            End If

            ' A new category starts with Sort 0 and empty text columns, as in the main window.
            NeuKateID = "k-" & LCase(Guid.NewGuid.ToString)
            NeuKateName = Bezeichnung
            Dim Einfuegen As New OleDb.OleDbCommand("INSERT INTO Kategorien (KategorieID, Bezeichnung, Sort, Beschreibung, Frei1, Frei2, Frei3, Frei4, Frei5) VALUES (?, ?, 0, '', '', '', '', '', '')", Verbindung)
            Einfuegen.Parameters.AddWithValue("@KategorieID", NeuKateID)
            Einfuegen.Parameters.AddWithValue("@Bezeichnung", NeuKateName)
            Einfuegen.ExecuteNonQuery()
        Finally
            Verbindung.Close()
        End Try
        DialogResult = DialogResult.OK
    End Sub

End Class
