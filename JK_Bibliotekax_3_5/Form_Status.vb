Public Class Form_Status

    ''' <summary>
    ''' Every line added, each a String() {time, text}.
    ''' </summary>
    Private Opisy As New List(Of String())

    ''' <summary>
    ''' Adds a line with its time. A leading "#C" marks an error and "#P" a warning.
    ''' </summary>
    Public Sub Dodaj_Opis(opis As String)
        Opisy.Add(New String() {Format(Now, "HH:mm:ss"), opis})
        Pokaz_Opisy()
    End Sub

    ''' <summary>
    ''' Shows the lines that the checked radio button lets through: errors, warnings or all.
    ''' </summary>
    Private Sub Pokaz_Opisy() Handles RB_Wszystkie.CheckedChanged, RB_Bledy.CheckedChanged, RB_Ostrzezenia.CheckedChanged
        Dim tekst As New System.Text.StringBuilder
        For Each opis As String() In Opisy
            If RB_Wszystkie.Checked Or (RB_Bledy.Checked And Mid(opis(1), 1, 2) = "#C") Or (RB_Ostrzezenia.Checked And Mid(opis(1), 1, 2) = "#P") Then
                tekst.AppendLine(opis(0) & " " & opis(1))
            End If
        Next
        TB_Opis.Text = tekst.ToString
    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Close()
    End Sub

End Class
