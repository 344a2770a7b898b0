Imports System.Configuration
Imports System.Data.Common

Public Module Module_JK_SQL

    ''' <summary>
    ''' The connection that Tabela_Select and Tabela_Insert work on.
    ''' </summary>
    Public SQL_Polaczenie As DbConnection

    ''' <summary>
    ''' Stores the defaults of the form's extra parameters that the registry lacks, then connects
    ''' with the Serwer_* settings. While that fails, the options window lets the user put them
    ''' right. The form's Tag is True once connected, False when the options window is cancelled.
    ''' </summary>
    Public Sub Ustal_Connection(forma As Form_Pusta)
        For Each parametr As String() In forma.DGV_Par_Dodatkowe
            If Not Rejestr_Czy_jest(parametr(0)) Then Rejestr_Zapisz(parametr(0), parametr(1))
        Next

        Do
            Try
                Dim dostawca As String = ConfigurationManager.AppSettings("Dostawca_SQL")
                SQL_Polaczenie = DbProviderFactories.GetFactory(IIf(dostawca = "", "System.Data.SqlClient", dostawca)).CreateConnection()

                Dim opis As New DbConnectionStringBuilder
                opis("Data Source") = Rejestr_Odczytaj("Serwer_Komputer") & IIf(Rejestr_Odczytaj("Serwer_Instancja") = "", "", "\" & Rejestr_Odczytaj("Serwer_Instancja"))
                opis("Initial Catalog") = Rejestr_Odczytaj("Serwer_Baza")
                If Rejestr_Odczytaj("Serwer_Integrated_Security").ToString = True.ToString Then
                    opis("Integrated Security") = True
                Else
                    opis("User ID") = Rejestr_Odczytaj("Serwer_User")
                    opis("Password") = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)
                End If
                SQL_Polaczenie.ConnectionString = opis.ConnectionString
                SQL_Polaczenie.Open()
                forma.Tag = True
                Exit Sub
            Catch ex As Exception
                If New Form_Opcje(forma).ShowDialog() <> DialogResult.OK Then
                    forma.Tag = False
                    Exit Sub
                End If
            End Try
        Loop
    End Sub

End Module
