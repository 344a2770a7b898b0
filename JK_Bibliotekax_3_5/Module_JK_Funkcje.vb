Imports System.Text

Public Module Module_JK_Funkcje

    Private ReadOnly Klucz_Kr() As Byte = Encoding.UTF8.GetBytes("JK_Bibliotekax_3_5")

    ''' <summary>
    ''' Encrypts the text (szyfruj True) or gives back the text that JK_Kr(tekst, True) made. An
    ''' empty text stays empty.
    ''' </summary>
    Public Function JK_Kr(tekst As String, szyfruj As Boolean) As String
        If tekst = "" Then Return ""
        Dim bajty() As Byte = If(szyfruj, Encoding.UTF8.GetBytes(tekst), Convert.FromBase64String(tekst))
        For i As Integer = 0 To bajty.Length - 1
            bajty(i) = bajty(i) Xor Klucz_Kr(i Mod Klucz_Kr.Length)
        Next
        Return If(szyfruj, Convert.ToBase64String(bajty), Encoding.UTF8.GetString(bajty))
    End Function

End Module
