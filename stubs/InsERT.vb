' Stand-in for the InsERT host (Subiekt GT and Gestor GT): a plain replacement for the whole host
' program, with only the members that JK_SGT_Email calls. It works on the host's tables (see
' sgt.sql) through the SQL Server stand-in; the host's own sign-in is not rebuilt.
Imports System.Data.Common
Imports SQL_Zastepczy

Namespace Global.InsERT

    Public Enum ProduktEnum
        Subiekt = 1
        Gestor = 6
    End Enum

    Public Enum AutentykacjaEnum
        Serwer_SQL = 0
        Windows = 1
    End Enum

    Public Class Dodatki
        Public Function Szyfruj(tekst As String) As String
            Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(tekst))
        End Function
    End Class

    Public Class GT
        Public Produkt As ProduktEnum
        Public Autentykacja As AutentykacjaEnum
        Public Serwer, Uzytkownik, UzytkownikHaslo, Baza, [Operator], OperatorHaslo As String

        ''' <summary>
        ''' Gives a Subiekt or a Gestor, as Produkt says, working on the database that Baza names,
        ''' or Nothing when the database cannot be opened.
        ''' </summary>
        Public Function Uruchom(tryb As Integer, opcje As Integer) As Object
            Dim polaczenie As New SQL_Polaczenie With {.ConnectionString = New DbConnectionStringBuilder From {{"Data Source", Serwer}, {"Initial Catalog", Baza}}.ConnectionString}
            Try
                polaczenie.Open()
            Catch ex As Exception
                Return Nothing
            End Try
            If Produkt = ProduktEnum.Subiekt Then Return New Subiekt With {.Towary = New Towary With {.Baza = polaczenie}, .Kontrahenci = New Kontrahenci With {.Baza = polaczenie}}
            If Produkt = ProduktEnum.Gestor Then Return New Gestor With {.EmailManager = New EmailManager With {.Baza = polaczenie}}
            Return Nothing
        End Function
    End Class

    Friend Module Baza_GT
        ''' <summary>
        ''' A command on the host's database, its values as parameters @p0, @p1, ...
        ''' </summary>
        Function Polecenie(baza As DbConnection, sql As String, ParamArray wartosci() As Object) As DbCommand
            Dim wynik As DbCommand = baza.CreateCommand()
            wynik.CommandText = sql
            For i As Integer = 0 To wartosci.Length - 1
                Dim parametr As DbParameter = wynik.CreateParameter()
                parametr.ParameterName = "@p" & i
                parametr.Value = If(wartosci(i), DBNull.Value)
                wynik.Parameters.Add(parametr)
            Next
            Return wynik
        End Function
    End Module

    Public Class Lista(Of T As New)
        Inherits List(Of T)

        Public Function Dodaj(Optional rodzaj As Integer = 0) As T
            Dim nowy As New T
            Add(nowy)
            Return nowy
        End Function
    End Class

    Public Class Subiekt
        Public Towary As Towary
        Public Kontrahenci As Kontrahenci
    End Class

    Public Class Towary
        Friend Baza As DbConnection

        Public Function Dodaj(rodzaj As Integer) As Towar
            Return New Towar With {.Baza = Baza}
        End Function
    End Class

    Public Class Towar
        Friend Baza As DbConnection
        Public Symbol, Nazwa As String

        Public Sub Zapisz()
            Polecenie(Baza, "INSERT INTO tw__Towar (tw_Symbol, tw_Nazwa) VALUES (@p0, @p1)", Symbol, Nazwa).ExecuteNonQuery()
        End Sub

        Public Sub Zamknij()
        End Sub
    End Class

    Public Class Kontrahenci
        Friend Baza As DbConnection

        Public Function Dodaj() As Kontrahent
            Return New Kontrahent With {.Baza = Baza}
        End Function
    End Class

    Public Class KhTelefon
        Public Numer As String
    End Class

    Public Class KhEmail
        Public Email As String
    End Class

    Public Class Kontrahent
        Friend Baza As DbConnection
        Public Typ As Integer
        Public Symbol, REGON, Nazwa, NazwaPelna, NIP, Miejscowosc, Ulica, KodPocztowy As String
        Public Telefony As New Lista(Of KhTelefon)
        Public Emaile As New Lista(Of KhEmail)
        Public Identyfikator As Integer

        ''' <summary>
        ''' Saves the customer with its first phone and e-mail, and its main address
        ''' (adr_TypAdresu 1), and sets Identyfikator.
        ''' </summary>
        Public Sub Zapisz()
            Identyfikator = Polecenie(Baza, "INSERT INTO kh__Kontrahent (kh_Symbol, kh_Typ, kh_REGON, kh_NIP, kh_Telefon, kh_Email) VALUES (@p0, @p1, @p2, @p3, @p4, @p5); SELECT last_insert_rowid()",
                                      Symbol, Typ, REGON, NIP, Telefony.FirstOrDefault()?.Numer, Emaile.FirstOrDefault()?.Email).ExecuteScalar()
            Polecenie(Baza, "INSERT INTO adr__Ewid (adr_IdObiektu, adr_TypAdresu, adr_Nazwa, adr_NazwaPelna, adr_Miejscowosc, adr_Ulica, adr_Kod) VALUES (@p0, 1, @p1, @p2, @p3, @p4, @p5)",
                      Identyfikator, Nazwa, NazwaPelna, Miejscowosc, Ulica, KodPocztowy).ExecuteNonQuery()
        End Sub

        Public Sub Zamknij()
        End Sub
    End Class

    Public Class Gestor
        Public EmailManager As EmailManager
    End Class

    Public Class EmailManager
        Friend Baza As DbConnection

        ''' <summary>
        ''' Reads the e-mail from its em__Email row; an id with no row throws.
        ''' </summary>
        Public Function WczytajEmail(id As Integer) As Email
            Using czytnik As DbDataReader = Polecenie(Baza, "SELECT * FROM em__Email WHERE em_Id = @p0", id).ExecuteReader()
                If Not czytnik.Read() Then Throw New ArgumentException("Brak wiadomości o identyfikatorze " & id)
                Return New Email With {.Baza = Baza, .Id = id, .Zrodlo = Text.Encoding.UTF8.GetBytes(czytnik("em_Source").ToString), .Temat = czytnik("em_Subject").ToString,
                    .Nadawca = czytnik("em_From").ToString, .Odbiorca = czytnik("em_To").ToString, .KlientId = If(IsDBNull(czytnik("em_CustomerId")), 0, czytnik("em_CustomerId"))}
            End Using
        End Function
    End Class

    Public Class Email
        Friend Baza As DbConnection
        Friend Id As Integer
        Public Tresc As String = ""
        Public Temat, Nadawca, Odbiorca As String
        Public Zrodlo() As Byte
        Public KlientId As Integer
        Public Zalaczniki, Konto As Object
        Public DoWiadomosci, FormatHTML As Boolean
        Public NadawcaAdres As String = ""
        Public AdresZwrotny As String = ""
        Public KontoId, LiczbaZalacznikow, Status As Integer

        ''' <summary>
        ''' Writes KlientId to the row's em_CustomerId.
        ''' </summary>
        Public Sub Zapisz()
            Polecenie(Baza, "UPDATE em__Email SET em_CustomerId = @p0 WHERE em_Id = @p1", KlientId, Id).ExecuteNonQuery()
        End Sub

        Public Sub Zamknij()
        End Sub
    End Class

End Namespace
