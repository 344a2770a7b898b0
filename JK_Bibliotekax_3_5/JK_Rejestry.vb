Imports Microsoft.Win32

''' <summary>
''' Settings of the program, kept under HKCU\Software\JK\(product name).
''' </summary>
Public Module JK_Rejestry

    Private Function Klucz() As RegistryKey
        Return Registry.CurrentUser.CreateSubKey("Software\JK\" & Application.ProductName)
    End Function

    ''' <summary>
    ''' Returns the stored value, or "" when there is none.
    ''' </summary>
    Public Function Rejestr_Odczytaj(nazwa As String) As Object
        Using k As RegistryKey = Klucz()
            Return k.GetValue(nazwa, "")
        End Using
    End Function

    Public Sub Rejestr_Zapisz(nazwa As String, wartosc As Object)
        Using k As RegistryKey = Klucz()
            k.SetValue(nazwa, wartosc)
        End Using
    End Sub

    Public Function Rejestr_Czy_jest(nazwa As String) As Boolean
        Using k As RegistryKey = Klucz()
            Return k.GetValue(nazwa) IsNot Nothing
        End Using
    End Function

End Module
