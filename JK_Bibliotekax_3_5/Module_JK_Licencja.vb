Public Module Module_JK_Licencja

    ''' <summary>
    ''' True (demo) unless the registry holds the licence of this computer and program.
    ''' </summary>
    Public Function JK_Czy_Demo() As Boolean
        Return Rejestr_Odczytaj("Licencja").ToString <> JK_Kr(Environment.MachineName & Application.ProductName, True)
    End Function

End Module
