Imports System.Data.Common

Public Module Module_JK_Tabele

    ''' <summary>
    ''' Runs "SELECT kolumny FROM tabela [WHERE warunek] [ORDER BY sortowanie]". On an error the
    ''' table is empty, and the error is shown when pokaz_blad is True.
    ''' </summary>
    Public Function Tabela_Select(kolumny As String, tabela As String, warunek As String, sortowanie As String, pokaz_blad As Boolean) As DataTable
        Dim DT As New DataTable
        Try
            Using polecenie As DbCommand = SQL_Polaczenie.CreateCommand()
                polecenie.CommandText = "SELECT " & kolumny & " FROM " & tabela & IIf(warunek.Trim = "", "", " WHERE " & warunek) & IIf(sortowanie.Trim = "", "", " ORDER BY " & sortowanie)
                Using czytnik As DbDataReader = polecenie.ExecuteReader()
                    DT.Load(czytnik)
                End Using
            End Using
        Catch ex As Exception
            DT = New DataTable
            Zglos_Blad(ex, pokaz_blad)
        End Try
        Return DT
    End Function

    ''' <summary>
    ''' Inserts the value into the column of a new row whose kolumna_id is the largest
    ''' kolumna_id2 + 1, and returns that id (0 on an error).
    ''' </summary>
    Public Function Tabela_Insert(tabela As String, kolumna As String, wartosc As Object, kolumna_id As String, kolumna_id2 As String, pokaz_blad As Boolean) As Integer
        Try
            Using polecenie As DbCommand = SQL_Polaczenie.CreateCommand()
                polecenie.CommandText = "SELECT COALESCE(MAX(" & kolumna_id2 & "), 0) + 1 FROM " & tabela
                Dim id As Integer = polecenie.ExecuteScalar()

                polecenie.CommandText = "INSERT INTO " & tabela & " (" & kolumna_id & ", " & kolumna & ") VALUES (@id, @wartosc)"
                For Each nazwa_wartosc In {New Object() {"@id", id}, New Object() {"@wartosc", wartosc}}
                    Dim parametr As DbParameter = polecenie.CreateParameter()
                    parametr.ParameterName = nazwa_wartosc(0)
                    parametr.Value = nazwa_wartosc(1)
                    polecenie.Parameters.Add(parametr)
                Next
                polecenie.ExecuteNonQuery()
                Return id
            End Using
        Catch ex As Exception
            Zglos_Blad(ex, pokaz_blad)
            Return 0
        End Try
    End Function

    Private Sub Zglos_Blad(ex As Exception, pokaz_blad As Boolean)
        If pokaz_blad Then Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.Message, "", "ICO_OK", "", "")
    End Sub

End Module
