''' <summary>
''' The options window: the connection and operator settings and the form's extra parameters.
''' OK stores them all, Anuluj stores nothing.
''' </summary>
Public Class Form_Opcje

    Private Forma As Form_Pusta

    Public Sub New(forma As Form_Pusta)
        InitializeComponent()
        Me.Forma = forma

        ' Each text box is named TB_ and the setting it holds; the password boxes keep their
        ' settings through JK_Kr.
        For Each pole As TextBox In Pola()
            pole.Text = If(pole.UseSystemPasswordChar, JK_Kr(Rejestr_Odczytaj(Mid(pole.Name, 4)), False), Rejestr_Odczytaj(Mid(pole.Name, 4)))
        Next
        CB_Serwer_Integrated_Security.Checked = Rejestr_Odczytaj("Serwer_Integrated_Security").ToString = True.ToString

        For Each parametr As String() In forma.DGV_Par_Dodatkowe
            DGV_Parametry.Rows.Add(parametr(0), Rejestr_Odczytaj(parametr(0)))
        Next
    End Sub

    Private Function Pola() As TextBox()
        Return {TB_Serwer_Komputer, TB_Serwer_Instancja, TB_Serwer_User, TB_Serwer_Haslo, TB_Serwer_Baza, TB_Serwer_Konfiguracja, TB_Nakladka_Operator, TB_Nakladka_Haslo}
    End Function

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        For Each pole As TextBox In Pola()
            Rejestr_Zapisz(Mid(pole.Name, 4), If(pole.UseSystemPasswordChar, JK_Kr(pole.Text, True), pole.Text))
        Next
        Rejestr_Zapisz("Serwer_Integrated_Security", CB_Serwer_Integrated_Security.Checked)

        For Each wiersz As DataGridViewRow In DGV_Parametry.Rows
            Rejestr_Zapisz(wiersz.Cells(0).Value, wiersz.Cells(1).Value & "")
        Next
        DialogResult = DialogResult.OK
    End Sub

End Class
