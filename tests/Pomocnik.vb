Imports System.IO
Imports Microsoft.Win32
Imports Mono.Data.Sqlite
Imports JK_Bibliotekax_3_5
Imports JK_SGT_Email

' The forms share one UI state, so the tests run one after another.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Module Pomocnik

    ''' <summary>
    ''' Clears the program's settings and points them at a fresh sample database made from
    ''' stubs/sgt.sql and src/JK_KNT.sql, as the options window would; returns its path.
    ''' </summary>
    Function Nowe_Ustawienia() As String
        ' Under the test runner the library's Application.ProductName is the library's own name.
        Registry.CurrentUser.DeleteSubKeyTree("Software\JK\" & GetType(Form_Pusta).Assembly.GetName().Name, False)
        Dim baza As String = Path.Combine(Path.GetTempPath(), "jk_sgt_" & Guid.NewGuid.ToString("N") & ".db")
        Using polaczenie As New SqliteConnection("Data Source=" & baza)
            polaczenie.Open()
            Using polecenie As SqliteCommand = polaczenie.CreateCommand()
                polecenie.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sgt.sql")) & File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_KNT.sql"))
                polecenie.ExecuteNonQuery()
            End Using
        End Using
        JK_Rejestry.Rejestr_Zapisz("Serwer_Baza", baza)
        JK_Rejestry.Rejestr_Zapisz("Serwer_Konfiguracja", baza)
        JK_Rejestry.Rejestr_Zapisz("Serwer_Integrated_Security", True)
        Return baza
    End Function

    ''' <summary>
    ''' Starts the program on fresh settings as My.MyApplication does: Form1's default instance,
    ''' shown, so that Form1_Load runs.
    ''' </summary>
    Function Uruchom_Form1() As Form1
        Nowe_Ustawienia()
        Dim glowna As Form1 = JK_SGT_Email.My.Forms.Form1
        glowna.Show()
        Application.DoEvents()
        Return glowna
    End Function

    ''' <summary>
    ''' Handles the window events until warunek holds, for 5 seconds at most.
    ''' </summary>
    Sub Czekaj(warunek As Func(Of Boolean))
        Dim koniec As Date = Now.AddSeconds(5)
        While Not warunek() And Now < koniec
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Runs akcja on the options window once it is open (it opens modal).
    ''' </summary>
    Sub Przy_Opcjach(akcja As Action(Of Form_Opcje))
        Dim zegar As New Timer With {.Interval = 100}
        AddHandler zegar.Tick, Sub()
                                   Dim opcje As Form_Opcje = Application.OpenForms.OfType(Of Form_Opcje).FirstOrDefault()
                                   If opcje Is Nothing Then Exit Sub
                                   zegar.Dispose()
                                   akcja(opcje)
                               End Sub
        zegar.Start()
    End Sub

End Module
