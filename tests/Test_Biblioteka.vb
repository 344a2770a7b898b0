Imports Xunit
Imports JK_Bibliotekax_3_5
Imports JK_Bibliotekax_3_5.Module_JK_Funkcje
Imports JK_Bibliotekax_3_5.Module_JK_Tabele
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Module_JK_Licencja
Imports JK_Bibliotekax_3_5.Module_JK_SQL

''' <summary>
''' Tests of the library modules on the HKCU settings and a fresh SQLite sample file. Tests that use
''' settings start with Nowe_Ustawienia, so earlier tests leave nothing behind.
''' </summary>
Public Class Test_Biblioteka

    <Fact>
    Sub JK_Kr_szyfruje_i_oddaje_tekst()
        ' Polish letters take two UTF-8 bytes each, so the round trip checks that the XOR on bytes
        ' and the Base64 give back the same characters.
        Dim tekst As String = "Zażółć gęślą jaźń 'x'"
        Assert.NotEqual(tekst, JK_Kr(tekst, True))
        Assert.Equal(tekst, JK_Kr(JK_Kr(tekst, True), False))
        Assert.Equal("", JK_Kr("", True))
    End Sub

    <Fact>
    Sub Rejestr_brak_zapis_odczyt()
        Nowe_Ustawienia()
        Assert.False(Rejestr_Czy_jest("Test"))
        Assert.Equal("", Rejestr_Odczytaj("Test"))
        Rejestr_Zapisz("Test", "wartość")
        Assert.True(Rejestr_Czy_jest("Test"))
        Assert.Equal("wartość", Rejestr_Odczytaj("Test"))
    End Sub

    <Fact>
    Sub Licencja_bez_klucza_i_ze_zlym_kluczem_to_demo()
        Nowe_Ustawienia()
        Assert.True(JK_Czy_Demo())
        ' A licence made from any text other than the machine name plus the product name does not
        ' match, so demo stays on.
        Rejestr_Zapisz("Licencja", JK_Kr("inny komputer", True))
        Assert.True(JK_Czy_Demo())
    End Sub

    <Fact>
    Sub Ustal_Connection_zapisuje_domyslne_i_laczy()
        Nowe_Ustawienia()
        Dim forma As New Form_Pusta
        forma.DGV_Par_Dodatkowe.Add(New String() {"Parametr", "domyślny"})
        ' The fresh settings lack Parametr, so its default is written first; Tag must then hold
        ' the Boolean True that is set on connecting.
        Ustal_Connection(forma)
        Assert.True(forma.Tag)
        Assert.Equal("domyślny", Rejestr_Odczytaj("Parametr"))
    End Sub

    <Fact>
    Sub Ustal_Connection_bez_bazy_otwiera_opcje()
        Dim baza As String = Nowe_Ustawienia()
        Rejestr_Zapisz("Serwer_Baza", baza & ".brak")
        Dim forma As New Form_Pusta

        ' The timer must start before Ustal_Connection, because its ShowDialog blocks. The Tick
        ' presses Anuluj inside the modal loop, and that ends the loop with Tag False.
        Przy_Opcjach(Sub(opcje) opcje.Button_Anuluj.PerformClick())
        Ustal_Connection(forma)
        Assert.False(forma.Tag)

        Przy_Opcjach(Sub(opcje)
                         opcje.TB_Serwer_Baza.Text = baza
                         ' OK stores the path of a file that exists, so the loop's next attempt
                         ' connects.
                         opcje.Button_OK.PerformClick()
                     End Sub)
        Ustal_Connection(forma)
        Assert.True(forma.Tag)
        Assert.Equal(baza, Rejestr_Odczytaj("Serwer_Baza"))
    End Sub

    <Fact>
    Sub Opcje_OK_zapisuje_wpisane_a_Anuluj_nic()
        Nowe_Ustawienia()
        Dim forma As New Form_Pusta
        forma.DGV_Par_Dodatkowe.Add(New String() {"Parametr", "domyślny"})
        forma.Show()

        Przy_Opcjach(Sub(opcje)
                         opcje.TB_Serwer_Komputer.Text = "serwer"
                         opcje.TB_Serwer_Haslo.Text = "tajne hasło"
                         opcje.DGV_Parametry.Rows(0).Cells(1).Value = "nowy"
                         opcje.Button_OK.PerformClick()
                     End Sub)
        forma._Form_Opcje.PerformClick()
        Assert.Equal("serwer", Rejestr_Odczytaj("Serwer_Komputer"))
        Assert.NotEqual("tajne hasło", Rejestr_Odczytaj("Serwer_Haslo"))
        Assert.Equal("tajne hasło", JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False))
        Assert.Equal("nowy", Rejestr_Odczytaj("Parametr"))

        Przy_Opcjach(Sub(opcje)
                         opcje.TB_Serwer_Komputer.Text = "inny"
                         opcje.Button_Anuluj.PerformClick()
                     End Sub)
        forma._Form_Opcje.PerformClick()
        ' Only Button_OK_Click writes settings, so Anuluj leaves "serwer" in place.
        Assert.Equal("serwer", Rejestr_Odczytaj("Serwer_Komputer"))
        forma.Close()
    End Sub

    <Fact>
    Sub Tabela_Insert_i_Select()
        Nowe_Ustawienia()
        Ustal_Connection(New Form_Pusta)
        ' tw__Towar starts empty, so COALESCE(MAX(tw_Id), 0) + 1 gives 1, then 2. The apostrophe
        ' survives because the value goes in as a parameter.
        Assert.Equal(1, Tabela_Insert("tw__Towar", "tw_Nazwa", "O'Brien", "tw_Id", "tw_Id", False))
        Assert.Equal(2, Tabela_Insert("tw__Towar", "tw_Nazwa", "O'Brien", "tw_Id", "tw_Id", False))
        Assert.Equal("O'Brien", Tabela_Select("tw_Nazwa", "tw__Towar", "tw_Id = 2", "", False).Rows(0)(0))

        ' pokaz_blad False keeps a modal message from blocking the test. A missing table gives 0
        ' from the insert and an empty DataTable from the select.
        Assert.Equal(0, Tabela_Insert("brak_tabeli", "kolumna", 1, "id", "id", False))
        Assert.Equal(0, Tabela_Select("*", "brak_tabeli", "", "", False).Rows.Count)
    End Sub

End Class
