Public Module Form_Komunikat_Module

    ''' <summary>
    ''' Shows a modal message: red for kolor "Czerwone", a first button ("OK" when its text is
    ''' empty) and a second one only when its text or icon is given. The icons are not drawn.
    ''' </summary>
    Public Function Komunikat(kolor As String, ikona As String, tytul As String, tekst As String, przycisk1_tekst As String, przycisk1_ikona As String, przycisk2_tekst As String, przycisk2_ikona As String) As DialogResult
        Using okno As New Form_Komunikat
            okno.Text = tytul
            okno.Label_Tekst.Text = tekst
            If kolor = "Czerwone" Then okno.BackColor = Color.Red
            okno.Button1.Text = IIf(przycisk1_tekst = "", "OK", przycisk1_tekst)
            okno.Button2.Text = przycisk2_tekst
            okno.Button2.Visible = przycisk2_tekst <> "" Or przycisk2_ikona <> ""
            Return okno.ShowDialog()
        End Using
    End Function

End Module
