Imports Xunit
Imports JK_SGT_Email
Imports JK_SGT_Email.Module_JK_SubiektGT
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Module_JK_Tabele

''' <summary>
''' Drives Form1 through its controls on fresh settings and the sample database. My.Forms gives a
''' new default Form1 once the one closed in Dispose is disposed, so each test starts anew.
''' </summary>
Public Class Test_Form1
    Implements IDisposable

    ''' <summary>
    ''' Closes what the test left open, Form1 with it, hidden or not. Under Mono the tray icon
    ''' goes first, or a balloon it showed outlives the form and the icon's finalizer fails when
    ''' the tests end.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        JK_SGT_Email.My.Forms.m_Form1?.NotifyIcon1.Dispose()
        JK_SGT_Email.My.Forms.m_Form1?.Close()
        ' ToList copies the collection first, because each Close removes a form from OpenForms
        ' while it is being walked.
        For Each forma As Form In Application.OpenForms.Cast(Of Form).ToList()
            forma.Close()
        Next
    End Sub

    Private Function Lista(forma As Form1) As Long()
        Return forma.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(wiersz) CLng(wiersz.Cells("DGV_Column2").Value)).ToArray()
    End Function

    Private Function Klient(em_Id As Integer) As Object
        ' Gives em_CustomerId as stored: DBNull until it is set and a Long after, hence the 11L
        ' compared as Object below.
        Return Tabela_Select("em_CustomerId", "em__Email", "em_Id = " & em_Id, "", False).Rows(0)(0)
    End Function

    <Fact>
    Sub Start_tytul_i_lista_wiadomosci()
        Dim forma As Form1 = Uruchom_Form1()
        Assert.StartsWith("SOLLAZO SGT Email [ver.", forma.Text)
        Assert.EndsWith("]  wersja demo", forma.Text)
        Assert.Equal({4L, 2L, 3L, 1L, 5L}, Lista(forma))
    End Sub

    <Fact>
    Sub Szukanie_po_temacie_i_odswiezenie()
        Dim forma As Form1 = Uruchom_Form1()
        forma.TextBox5.Text = "newsletter"
        ' A subject phrase keeps only the matching message; an empty phrase brings back the full
        ' list.
        forma.Button4.PerformClick()
        Assert.Equal({5L}, Lista(forma))
        forma.TextBox5.Text = ""
        forma.Button4.PerformClick()
        Assert.Equal({4L, 2L, 3L, 1L, 5L}, Lista(forma))

        SGT_Email_Ustaw(4, 13)
        ' Message 4 was given a customer outside the form. Once Button2 reloads the list it is
        ' gone, so the list shows only messages without a customer.
        forma.Button2.PerformClick()
        Assert.Equal({2L, 3L, 1L, 5L}, Lista(forma))
    End Sub

    <Fact>
    Sub Wybrana_wiadomosc_i_szukanie_w_niej()
        Dim forma As Form1 = Uruchom_Form1()
        ' Making a cell of row 1 current selects the second message listed. Its body, subject and
        ' sender fill TextBox1, TextBox2 and TextBox3.
        forma.DGV.CurrentCell = forma.DGV.Rows(1).Cells(1)
        Assert.Contains("Marek <a href=", forma.TextBox1.Text)
        Assert.Equal("Marek - formularz", forma.TextBox2.Text)
        Assert.Equal("piotr@example.com", forma.TextBox3.Text)

        forma.TextBox4.Text = "KH02"
        forma.Button3.PerformClick()
        Assert.Equal("KH02", forma.TextBox1.SelectedText)

        ' The stub's WczytajEmail throws for an id with no row, so SGT_Email_Odczytaj has to turn
        ' that failure into Nothing.
        Assert.Null(SGT_Email_Odczytaj(999, SGT_Email_Property.Temat))
    End Sub

    <Fact>
    Sub Synchronizacja_tylko_z_licencja()
        Dim forma As Form1 = Uruchom_Form1()
        forma.Button1.PerformClick()
        Assert.IsType(Of DBNull)(Klient(1))

        ' Behind the licence check, as a try would be.
        forma.demo = False
        ' Two phrases joined by #, stored under the setting that the synchronisation reads for
        ' phrases to find in message bodies.
        Rejestr_Zapisz("Frazy szukane w treści, oddzielone znakiem #", "Marek#Pozdrawiam")
        forma.Button1.PerformClick()
        ' Messages 1 to 3 get customers 11 to 13 from the sample data and message 4 gets none;
        ' only 4 and 5 stay listed.
        Assert.Equal(Of Object)(11L, Klient(1))
        Assert.Equal(Of Object)(12L, Klient(2))
        Assert.Equal(Of Object)(13L, Klient(3))
        Assert.IsType(Of DBNull)(Klient(4))
        Assert.Equal({4L, 5L}, Lista(forma))

        ' Checking it runs Pokaz_Opisy, so TB_Opis shows every line. Each line's text has a line
        ' break of its own between its two parts.
        Form_Status.RB_Wszystkie.Checked = True
        Dim opisy As String = Form_Status.TB_Opis.Text
        Assert.Contains("#CBrak kontrahenta" & vbCrLf & "dla wiadomości od ewa@example.com", opisy)
        Assert.Contains(" Ustawiono kontrahenta" & vbCrLf & "dla wiadomości od anna@example.com", opisy)
        Assert.DoesNotContain("Brak kontrahenta" & vbCrLf & "dla wiadomości od anna@example.com", opisy)
    End Sub

    <Fact>
    Sub Automatyczna_synchronizacja()
        Dim forma As Form1 = Uruchom_Form1()
        forma.demo = False
        forma.NumericUpDown1.Value = 1
        Assert.Equal("1", Rejestr_Odczytaj("Interwal").ToString)

        forma.CheckBox_SprawdzajAutomatycznie.Checked = True
        Assert.Equal("1", Rejestr_Odczytaj("Automatyczna synchronizacja").ToString)
        ' The timed synchronisation runs in window events, so Czekaj pumps them for up to 5
        ' seconds until message 1 has its customer.
        Czekaj(Function() Not IsDBNull(Klient(1)))
        Assert.Equal(Of Object)(11L, Klient(1))
        Assert.StartsWith("Kojejna synchronizacja za ", forma.Label_kolejne.Text)
    End Sub

    <Fact>
    Sub Minimalizacja_do_zasobnika_i_powrot()
        Dim forma As Form1 = Uruchom_Form1()
        forma.WindowState = FormWindowState.Minimized
        Czekaj(Function() Not forma.Visible)
        Assert.False(forma.Visible)

        ' The tray icon's double-click. Under Mono the hidden window stays iconic for the window
        ' manager, so Show hides it again: only the restored state can be checked here.
        GetType(Form1).GetMethod("NotifyIcon1_MouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(forma, {Nothing, Nothing})
        Czekaj(Function() forma.WindowState = FormWindowState.Normal)
        Assert.Equal(FormWindowState.Normal, forma.WindowState)
    End Sub

    <Fact>
    Sub Blad_otwiera_okno_statusu_na_bledach()
        Dim forma As Form1 = Uruchom_Form1()
        ' Clearing the shared status window makes dodajopis create a new one. A #C line opens it
        ' on the errors filter, while the status bar shows the text without #C.
        Form_Status = Nothing
        dodajopis("#CBłąd testowy")
        Assert.True(Form_Status.Visible)
        Assert.True(Form_Status.RB_Bledy.Checked)
        Assert.Contains("#CBłąd testowy", Form_Status.TB_Opis.Text)
        Assert.Equal("Błąd testowy", forma.TSL_Status.Text)
    End Sub

    <Fact>
    Sub Zamkniecie_zwalnia_Gestora()
        ' A Gestor that the user already runs, which closing leaves running.
        Dim katalog As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        ' A copy of sleep named Gestor acts as the user's running Gestor, so this test needs a
        ' system with /bin/sleep.
        IO.File.Copy("/bin/sleep", IO.Path.Combine(katalog, "Gestor"))
        Dim gestor_uzytkownika As Process = Process.Start(IO.Path.Combine(katalog, "Gestor"), "60")
        Dim forma As Form1 = Uruchom_Form1()
        Assert.NotNull(SGT_ObiektGlowny_Gestor)
        forma.Close()
        Assert.Null(SGT_ObiektGlowny_Gestor)
        ' The process is still running after 500 ms, so closing Form1 released its own Gestor
        ' object but did not end this process.
        Assert.False(gestor_uzytkownika.WaitForExit(500))
        gestor_uzytkownika.Kill()
    End Sub

    <Fact>
    Sub Subiekt_dodaje_kontrahenta_i_towar()
        Uruchom_Form1()
        Assert.True(SGT_UruchomSubiektGT())
        ' Row 1 of JK_KNT_ODB gets the 77 passed in, and row 1 of JK_KNT_WYS gets the kh_Id that
        ' the insert assigned.
        Assert.Equal("", SGT_DodajKontrahenta(77, "KH77", "123456789", "1234567890", "Firma Nowa", "111222333", "nowa@example.com", "Kraków", "Nowa 1", "30-002", "PL"))
        Dim DT As DataTable = Tabela_Select("kh_Id, adr_Nazwa", "adr__Ewid INNER JOIN kh__Kontrahent ON adr__Ewid.adr_IdObiektu = kh__Kontrahent.kh_Id", "(adr_TypAdresu = 1) and kh_Symbol = 'KH77'", "", False)
        Assert.Equal("Firma Nowa", DT.Rows(0)("adr_Nazwa"))
        Assert.Equal(77, Tabela_Select("KNT_ODB_KNTID", "JK_KNT_ODB", "KNT_ODB_ID = 1", "", False).Rows(0)(0))
        Assert.Equal(CInt(DT.Rows(0)("kh_Id")), Tabela_Select("KNT_WYS_KNTID", "JK_KNT_WYS", "KNT_WYS_ID = 1", "", False).Rows(0)(0))

        SGT_DodajTowar()
        Assert.Equal(1, Tabela_Select("tw_Symbol", "tw__Towar", "", "", False).Rows.Count)

        SGT_Zamknij(SGT_ObiektGlowny_Subiekt)
        Assert.Null(SGT_ObiektGlowny_Subiekt)
        Assert.NotNull(SGT_ObiektGlowny_Gestor)
    End Sub

End Class
