Imports InsERT
Imports JK_Bibliotekax_3_5.Module_JK_Funkcje
Imports JK_Bibliotekax_3_5.Module_JK_Tabele
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Form_Komunikat_Module

Module Module_JK_SubiektGT
    Public demo As Boolean
    Public SGT_ObiektGlowny_Subiekt As InsERT.Subiekt = Nothing
    Public SGT_ObiektGlowny_Gestor As InsERT.Gestor = Nothing
    Public SGT_Proces_Gestor As System.Diagnostics.Process = Nothing

    Public __User As String = ""
    Public __User_Przelewy As Boolean = False
    Public __PokazReklamacje As Boolean = False
    Public __PokazReklamacjeTylkoOdczyt As Boolean = False

    Public pom_Dopisana_Korekta As String = ""


#Region "JK_Status"
    ''' <summary>
    ''' Created when the module loads. dodajopis recreates it if it becomes Nothing.
    ''' </summary>
    Public Form_Status As New JK_Bibliotekax_3_5.Form_Status
#End Region

#Region "Uruchom Subiekta GT"
    Public Function SGT_UruchomSubiektGT() As Boolean
        Dim SGT_Aplikacja_OK As Boolean = False
        Dim GT_Obiekt_GT As New InsERT.GT
        Dim GT_Obiekt_Dodatki As InsERT.Dodatki

        If IsNothing(GT_Obiekt_GT) Then GoTo GT_ErrorExit

        GT_Obiekt_Dodatki = New InsERT.Dodatki

        With GT_Obiekt_GT
            .Produkt = CType(1, InsERT.ProduktEnum)
            .Serwer = Rejestr_Odczytaj("Serwer_Komputer") & "\" & Rejestr_Odczytaj("Serwer_Instancja")
            ' IIf converts the registry value to Boolean. True selects authentication mode 1,
            ' anything else mode 0.
            .Autentykacja = IIf(Rejestr_Odczytaj("Serwer_Integrated_Security"), CType(1, InsERT.AutentykacjaEnum), CType(0, InsERT.AutentykacjaEnum))
            .Uzytkownik = Rejestr_Odczytaj("Serwer_User") 'Nazwa użytkownika do bazy danych
            ' Only the database password is passed through Dodatki.Szyfruj. The operator password
            ' below is set without it.
            .UzytkownikHaslo = GT_Obiekt_Dodatki.Szyfruj(JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)) 'Hasło użytkownika do bazy danych

            ' Subiekt logs into the configuration database (Serwer_Konfiguracja), while the Gestor
            ' start below uses Serwer_Baza.
            .Baza = Rejestr_Odczytaj("Serwer_Konfiguracja") 'Baza danych z konfiguracją
            .Operator = Rejestr_Odczytaj("Nakladka_Operator") 'Operator systemu
            .OperatorHaslo = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"), False) 'hasło operatora

            SGT_ObiektGlowny_Subiekt = .Uruchom(0, 16 Or 2) 'Uruchomienie aplikacji
        End With
        If Not IsNothing(SGT_ObiektGlowny_Subiekt) Then
            SGT_Aplikacja_OK = True
        Else
            GoTo GT_ErrorExit
        End If
        Return SGT_Aplikacja_OK

GT_ErrorExit:
        Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", "Nie udało się uruchomić Subiekta GT", "", "ICO_OK", "", "")
        Return False
    End Function
#End Region

#Region "Uruchom Gestora GT"
    Public Function SGT_UruchomGestorGT() As Boolean
        Dim SGT_Aplikacja_OK As Boolean = False
        Dim GT_Obiekt_GT As New InsERT.GT
        Dim GT_Obiekt_Dodatki As InsERT.Dodatki

        If IsNothing(GT_Obiekt_GT) Then GoTo GT_ErrorExit

        GT_Obiekt_Dodatki = New InsERT.Dodatki

        With GT_Obiekt_GT
            .Produkt = CType(6, InsERT.ProduktEnum)
            .Serwer = Rejestr_Odczytaj("Serwer_Komputer") & "\" & Rejestr_Odczytaj("Serwer_Instancja")
            .Autentykacja = IIf(Rejestr_Odczytaj("Serwer_Integrated_Security"), CType(1, InsERT.AutentykacjaEnum), CType(0, InsERT.AutentykacjaEnum))
            .Uzytkownik = Rejestr_Odczytaj("Serwer_User") 'Nazwa użytkownika do bazy danych
            .UzytkownikHaslo = GT_Obiekt_Dodatki.Szyfruj(JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)) 'Hasło użytkownika do bazy danych
            .Baza = Rejestr_Odczytaj("Serwer_Baza") 'Baza danych
            .Operator = Rejestr_Odczytaj("Nakladka_Operator") 'Operator systemu
            .OperatorHaslo = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"), False) 'hasło operatora
            ' The Gestor process that this start adds is the one SGT_Zamknij ends, not one the
            ' user already runs.
            Dim procesy() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName("Gestor")
            SGT_ObiektGlowny_Gestor = .Uruchom(0, 4) 'Uruchomienie aplikacji
            SGT_Proces_Gestor = System.Diagnostics.Process.GetProcessesByName("Gestor").FirstOrDefault(Function(p) Not procesy.Any(Function(q) q.Id = p.Id))
        End With

        If Not IsNothing(SGT_ObiektGlowny_Gestor) Then
            SGT_Aplikacja_OK = True
        Else
            GoTo GT_ErrorExit
        End If
        Return SGT_Aplikacja_OK

GT_ErrorExit:
        Komunikat("Czerwone", "ICO_Uwaga", "Uwaga", "Nie udało się uruchomić Gestora GT", "", "ICO_OK", "", "")
        Return False
    End Function
#End Region

#Region "Zamknij"
    ''' <summary>
    ''' For the Gestor, the Gestor process that SGT_UruchomGestorGT started is killed and the
    ''' global Gestor reference is cleared. For the Subiekt, the global Subiekt reference is cleared.
    ''' </summary>
    Sub SGT_Zamknij(ByVal Obiekt_SGT As Object)
        If Not IsNothing(Obiekt_SGT) Then
            Try
                ' If that start added no Gestor process, Kill on Nothing throws, and the exception is
                ' caught and ignored.
                If Obiekt_SGT Is SGT_ObiektGlowny_Gestor Then SGT_Proces_Gestor.Kill()
            Catch ex As Exception
            End Try

            Try
                If Obiekt_SGT Is SGT_ObiektGlowny_Subiekt Then SGT_ObiektGlowny_Subiekt = Nothing Else SGT_ObiektGlowny_Gestor = Nothing
            Catch ex As Exception
            End Try

        End If
    End Sub
#End Region

#Region "SGT"
    ''' <summary>
    ''' Requires a running Subiekt. The symbol is the current time to the second, so two calls
    ''' within one second give the same symbol.
    ''' </summary>
    Sub SGT_DodajTowar()
        Dim towar As InsERT.Towar = SGT_ObiektGlowny_Subiekt.Towary.Dodaj(1)
        towar.Symbol = Format(Now, "yyyy-MM-dd HH:mm:ss")
        towar.Nazwa = "Nazwa dla " & Format(Now, "yyyy-MM-dd HH:mm:ss")
        towar.Zapisz()

        towar.Zamknij()
    End Sub

    ''' <summary>
    ''' Requires SGT_UruchomGestorGT to have been called first. Any failure is only written to the
    ''' status window as an error.
    ''' </summary>
    Function SGT_Email_Ustaw(_Email_ID As Integer, _kh_Id As Integer)
        Try
            Dim Email As InsERT.Email
            Email = SGT_ObiektGlowny_Gestor.EmailManager.WczytajEmail(_Email_ID)

            ' The linked e-mail then shows among the customer's activities. This does not apply to
            ' new or sent e-mails.
            Email.KlientId = _kh_Id
            Email.Zapisz()
            Email.Zamknij()
            Email = Nothing
        Catch ex As Exception
            dodajopis("#C" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Values run from 0 in the declared order. SGT_Email_Odczytaj relies on these names matching
    ''' the InsERT.Email properties.
    ''' </summary>
    Enum SGT_Email_Property As Integer
        Tresc            '	Widoczna tylko dla administratora. Odczytuje lub zapisuje treść maila. Typ danych zwracanych to String.
        Temat            '	Odczytuje lub zapisuje temat maila. Typ danych zwracanych to String.
        Zalaczniki       '	Zwraca kolekcję załączników. Do kolejnych załączników można się odwołać przez indeks lub ich nazwę.
        DoWiadomosci     '	Odczytuje wskaźnik oznaczający czy email posiada być wysłany w formie tradycyjnej wiadomości.
        NadawcaAdres     '	Odczytuje lub zapisuje adres, z którego email został wysłany.
        AdresZwrotny     '	Odczytuje lub zapisuje adres, na który maja zostać wysłane odpowiedzi na email.
        FormatHTML       '	Określa czy treść maila ma być traktowana jako kod źródłowy HTML. Właściwość możliwa do ustawienia dla maili pobranych lub odebranych. Typ danych zwracanych to Boolean.
        KlientId         '	Odczytuje lub zapisuje wskaźnik na klienta powiązanego z wiadomością. Powiązanie powoduje pojawienie się wiadomości na liście czynności dla kontrahenta i jego kartotece. Właściwość nie dotyczy maili nowych oraz wysłanych.
        KontoId          '	Odczytuje wskaźnik na obiekt Konto.Identyfikator Właściwość niedostępna w kontekście pobrania maila.
        Konto            '	Odczytuje wskaźnik na obiekt Konto. Właściwość niedostępna w kontekście pobrania maila.
        LiczbaZalacznikow '	Odczytuje liczbę załączników wiadomości.
        Nadawca          '	Odczytuje adres nadawcy emaila. W przypadku emaila wysłanego lub odebranego jest to właściciel skrzynki, natomiast w przypadku pobranego jest to nadawca wiadomości.
        Odbiorca         '	Odczytuje adres odbiorcy emaila. W przypadku emaila odebranego lub pobranego jest to właściciel skrzynki, natomiast w przypadku wysłanego jest to odbiorca wiadomości.
        Status           '	Odczytuje informację o tym czy mailem jest już przeczytany. Typ danych zwracanych to TEmailStatusEnum.
        Zrodlo           '	Odczytuje źródło wiadomości. Jeżeli email powstał jako forwarding firmowego maila to właściwość zawiera tekst wiadomości startowej. Na tej podstawie można np. dokonać przetworzenia emaila.
    End Enum

    ''' <summary>
    ''' Returns the requested field of the e-mail as Object. If the Gestor is not started or the
    ''' e-mail cannot be read, the error goes to the status window and Nothing is returned.
    ''' </summary>
    Function SGT_Email_Odczytaj(_Email_ID As Integer, _Email_Oddaj As SGT_Email_Property)
        Dim rtnStr As Object = Nothing
        Dim Email As InsERT.Email

        Try
            Email = SGT_ObiektGlowny_Gestor.EmailManager.WczytajEmail(_Email_ID)


            ' The enum value is matched by its upper-cased name. An integer outside the enum turns
            ' into its number as text, matches no case, and the function returns Nothing.
            Select Case _Email_Oddaj.ToString.ToUpper
                Case SGT_Email_Property.Tresc.ToString.ToUpper
                    rtnStr = Email.Tresc
                Case SGT_Email_Property.Temat.ToString.ToUpper
                    rtnStr = Email.Temat
                Case SGT_Email_Property.Zalaczniki.ToString.ToUpper
                    rtnStr = Email.Zalaczniki
                Case SGT_Email_Property.DoWiadomosci.ToString.ToUpper
                    rtnStr = Email.DoWiadomosci
                Case SGT_Email_Property.NadawcaAdres.ToString.ToUpper
                    rtnStr = Email.NadawcaAdres
                Case SGT_Email_Property.AdresZwrotny.ToString.ToUpper
                    rtnStr = Email.AdresZwrotny
                Case SGT_Email_Property.FormatHTML.ToString.ToUpper
                    rtnStr = Email.FormatHTML
                Case SGT_Email_Property.KlientId.ToString.ToUpper
                    rtnStr = Email.KlientId
                Case SGT_Email_Property.KontoId.ToString.ToUpper
                    rtnStr = Email.KontoId
                Case SGT_Email_Property.Konto.ToString.ToUpper
                    rtnStr = Email.Konto
                Case SGT_Email_Property.LiczbaZalacznikow.ToString.ToUpper
                    rtnStr = Email.LiczbaZalacznikow
                Case SGT_Email_Property.Nadawca.ToString.ToUpper
                    rtnStr = Email.Nadawca
                Case SGT_Email_Property.Odbiorca.ToString.ToUpper
                    rtnStr = Email.Odbiorca
                Case SGT_Email_Property.Status.ToString.ToUpper
                    rtnStr = Email.Status
                Case SGT_Email_Property.Zrodlo.ToString.ToUpper
                    rtnStr = Email.Zrodlo
            End Select

            Email.Zamknij()
            Email = Nothing
        Catch ex As Exception
            dodajopis("#C" & ex.Message)
        End Try
        Return rtnStr
    End Function

    ''' <summary>
    ''' Returns an empty string on success and the exception message otherwise.
    ''' </summary>
    Public Function SGT_DodajKontrahenta(_id As Integer, _akronim As String, _regon As String, _nip As String, _name As String, _phone As String, _email As String, _address_city As String, _address_street As String, _address_code As String, _address_country As String) As String
        Dim kontrahent As InsERT.Kontrahent = Nothing
        Try
            kontrahent = SGT_ObiektGlowny_Subiekt.Kontrahenci.Dodaj()
            kontrahent.Typ = 0
            kontrahent.Symbol = _akronim
            kontrahent.REGON = _regon
            kontrahent.Nazwa = _name
            kontrahent.NazwaPelna = _name
            kontrahent.NIP = _nip
            kontrahent.Miejscowosc = _address_city
            kontrahent.Ulica = _address_street
            kontrahent.KodPocztowy = _address_code
            Dim phone As InsERT.KhTelefon = kontrahent.Telefony.Dodaj(1)
            phone.Numer = _phone

            Dim mail As InsERT.KhEmail = kontrahent.Emaile.Dodaj(1)
            mail.Email = _email

            ' The mapping rows are written only after Zapisz succeeds. If Zapisz throws, nothing
            ' is recorded. If a Tabela_Insert throws, the customer stays saved but the message is
            ' returned.
            kontrahent.Zapisz()

            ' The incoming _id goes to JK_KNT_ODB and the new customer's Identyfikator goes to
            ' JK_KNT_WYS, so the two tables pair the outside ID with the Subiekt ID.
            Tabela_Insert("JK_KNT_ODB", "KNT_ODB_KNTID", _id, "KNT_ODB_ID", "KNT_ODB_ID", False)
            Tabela_Insert("JK_KNT_WYS", "KNT_WYS_KNTID", kontrahent.Identyfikator, "KNT_WYS_ID", "KNT_WYS_ID", False)
            kontrahent.Zamknij()
            Return ""
        Catch ex As Exception
            If Not IsNothing(kontrahent) Then kontrahent.Zamknij()
            Return ex.Message
        End Try
    End Function

    Sub SGT_DodajDokument(_Typ As String, _KntID As Integer, _DGV_Item As DataGridView)
    End Sub

    Public Function SGT_GenerujDokumenty(_docType As Integer, _Rek_ID As Integer) As Boolean
    End Function

    ''' <summary>
    ''' A leading "#C" marks an error and "#P" a warning. The prefix only picks the filter, and only
    ''' when the window is not already visible.
    ''' </summary>
    Sub dodajopis(opis As String)
        If IsNothing(Form_Status) Then
            Form_Status = New JK_Bibliotekax_3_5.Form_Status
            Form_Status.Button_Zamknij.Enabled = True
        End If
        If Form_Status.Visible = False Then
            If Mid(opis, 1, 2) = "#C" Or Mid(opis, 1, 2) = "#P" Then
                If Mid(opis, 1, 2) = "#C" Then
                    Form_Status.RB_Bledy.Checked = True
                Else
                    Form_Status.RB_Ostrzezenia.Checked = True
                End If
            End If
            ' If Show fails, a new status window is created and shown in place of the old one.
            Try
                Form_Status.Show()
            Catch ex As Exception
                Form_Status = New JK_Bibliotekax_3_5.Form_Status
                Form_Status.Button_Zamknij.Enabled = True
                Form_Status.Show()
            End Try

        End If
        Form_Status.Dodaj_Opis(opis)

        ' The prefix is kept in the status window but stripped before the text goes to the main
        ' form's status bar.
        If Mid(opis, 1, 2) = "#C" Or Mid(opis, 1, 2) = "#P" Then
            opis = Mid(opis, 3)
        End If

        Form1.TSL_Status.Text = opis
        Form1.TS_Lewy.Refresh()
    End Sub

#End Region

End Module
