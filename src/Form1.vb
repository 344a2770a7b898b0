' Links Subiekt GT e-mails to contractors by pulling a contractor symbol out of each message's
' source and looking it up in kh__Kontrahent. A sync run selects messages by a base filter plus
' subject phrases, then tries three extraction passes in turn (text after a body phrase, HTML link
' text after a body phrase, the sender's last name word) and stops at the first symbol that
' matches. Settings and phrases live in the registry through Rejestr_Odczytaj and Rejestr_Zapisz.
' Timer1 starts a run every interval while auto-sync is checked, and Timer2 drives the countdown
' label. The grid lists up to 2000 messages and shows the selected one's source, subject and
' sender.
Imports JK_Bibliotekax_3_5.Form_Pusta
Imports JK_Bibliotekax_3_5.Module_JK_Funkcje
Imports JK_Bibliotekax_3_5.Module_JK_Tabele
Imports JK_Bibliotekax_3_5.JK_Rejestry

Imports JK_Bibliotekax_3_5.JK_Module1
Imports JK_Bibliotekax_3_5.Module_JK_Licencja

Imports JK_Bibliotekax_3_5.Module_JK_SQL

Public Class Form1

    ''' <summary>
    ''' Set in Form1_Load; when True, each sync run first asks JK_Czy_Demo again and does nothing if
    ''' it still reports demo.
    ''' </summary>
    Public demo As Boolean
    ''' <summary>
    ''' Seconds left until the next automatic run; reset from Timer1.Interval and decremented by
    ''' Timer2.
    ''' </summary>
    Public __czas As Int64
    ''' <summary>
    ''' Stays True until Form1_Load has restored the interval, so the ValueChanged handler fired by
    ''' that restore neither resets the timer nor rewrites the registry.
    ''' </summary>
    Public _load As Boolean = True
    ''' <summary>
    ''' Extra subject condition for the grid only, built by Button4 and ANDed with the base filter
    ''' in Odswiez_DGV.
    ''' </summary>
    Public filtr_pom As String = ""

    Public Sub New()

        InitializeComponent()

        ' Pairs of registry parameter name and default value; the names must match the keys read
        ' in wykonaj_Synchronizacje and Odswiez_DGV.
        DGV_Par_Dodatkowe = New ArrayList
        DGV_Par_Dodatkowe.Add(New String() {"Podstawowy filtr wiadomości", " em_DeleteStat=0 and em_CustomerId is NULL "})
        DGV_Par_Dodatkowe.Add(New String() {"Frazy szukane w temacie, oddzielone znakiem #", "Marek"})
        DGV_Par_Dodatkowe.Add(New String() {"Frazy szukane w treści, oddzielone znakiem #", "Marek"})

        _Wspolpraca_Z_Optima = False
        _Wspolpraca_Z_Subiekt = True
        _Sprawdzac_Wersje = True
        Ustal_Connection(Me)
        ' Me.Tag is read as the result of Ustal_Connection(Me); when it is False, End stops the
        ' whole process before the form is shown.
        If Me.Tag = False Then
            End
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        wykonaj_Synchronizacje()

    End Sub


    Private Sub wykonaj_Synchronizacje()
        If demo Then
            If JK_Czy_Demo() Then
                Exit Sub
            End If
        End If

        Dim filtr1 As String = Rejestr_Odczytaj("Podstawowy filtr wiadomości").ToString.Trim

        ' Single quotes are doubled because each phrase is pasted into a SQL LIKE literal; '#'
        ' separates phrases and empty pieces are skipped below.
        Dim filtr_temat As String = Rejestr_Odczytaj("Frazy szukane w temacie, oddzielone znakiem #").ToString.Trim.Replace("'", "''")
        Dim temat() As String
        temat = filtr_temat.Split("#"c)

        Dim filtr_tekst As String = ""
        For Each fraza As String In temat
            If Not fraza.Trim = "" Then
                ' Builds an OR chain, e.g. "Marek#ABC" gives "em_Subject like '%Marek%' or
                ' em_Subject like '%ABC%'"; the phrase itself is not trimmed, so spaces around '#'
                ' become part of the pattern.
                filtr_tekst = filtr_tekst & IIf(Not filtr_tekst.Trim = "", " or  ", "") & " em_Subject like '%" & fraza & "%' "
            End If
        Next

        If Not filtr_tekst.Trim = "" Then
            filtr_tekst = " ( " & filtr_tekst & " ) "
        End If

        Dim filtr_tekst_body As String = Rejestr_Odczytaj("Frazy szukane w treści, oddzielone znakiem #").ToString.Trim.Replace("'", "''")
        Dim temat_body() As String
        temat_body = filtr_tekst_body.Split("#"c)

        Dim filtr_wlasciwy As String = ""

        ' WHERE is the base filter, plus " and " and the subject OR group only when each part is
        ' non-empty; newest received messages come first.
        Dim DT_Email As DataTable = Tabela_Select("*", "em__Email", filtr1 & IIf(Not filtr_tekst.Trim = "", IIf(Not filtr1 = "", " and ", "") & " ( " & filtr_tekst & " )", ""), "em_Received DESC", False)

        Dim Kontrahent_Ustawiony As Boolean = False

        For Each _wiersz As DataRow In DT_Email.Rows
            ' Reset per message so a match on an earlier row cannot carry over.
            Kontrahent_Ustawiony = False

            Dim Kontrahent_pom As String = ""
            Dim ind As Integer = 0
            Try
                Dim _tb() As Byte
                ' Source bytes are decoded as UTF-8 and all three passes search this one string.
                _tb = Module_JK_SubiektGT.SGT_Email_Odczytaj(_wiersz.Item("em_Id"), Module_JK_SubiektGT.SGT_Email_Property.Zrodlo)
                Dim _str As String = System.Text.Encoding.UTF8.GetString(_tb)

                For Each fraza As String In temat_body

                    If Not fraza.Trim = "" Then
                        ' InStr is 1-based and finds only the first occurrence, so ind points just
                        ' past the phrase, e.g. "Zlecenie Marek ABC12 x" with "Marek" gives InStr
                        ' 10 and ind 15.
                        ind = InStr(_str, fraza.Trim)
                        If ind > 0 Then
                            ind = ind + fraza.Trim.Length
                            ' Searching from ind+1 skips the space right after the phrase, so the
                            ' next space ends the token: above, the space at 21 gives Mid(15, 6) =
                            ' " ABC12", trimmed later to ABC12; with no later space the rest of
                            ' the text is taken.
                            If InStr(ind + 1, _str, " ") > 0 Then
                                Kontrahent_pom = Mid(_str.Trim, ind, InStr(ind + 1, _str, " ") - ind)
                            Else
                                Kontrahent_pom = Mid(_str.Trim, ind)
                            End If
                            ' A token that runs into a line break is cut before the CR.
                            If InStr(Kontrahent_pom, Chr(13)) > 0 Then
                                Kontrahent_pom = Mid(Kontrahent_pom, 1, InStr(Kontrahent_pom, Chr(13)) - 1)
                            End If

                            ' Only the first 20 characters, uppercased and with quotes doubled,
                            ' are compared with kh_Symbol; with several matching adr__Ewid rows of
                            ' adr_TypAdresu 1 the first adr_Id is used.
                            Dim DT_K As DataTable = Tabela_Select("adr_Id", "adr__Ewid INNER JOIN kh__Kontrahent ON adr__Ewid.adr_IdObiektu = kh__Kontrahent.kh_Id", "(adr_TypAdresu = 1) and kh_Symbol ='" & Mid(Kontrahent_pom.Trim.ToUpper, 1, 20).Replace("'", "''") & "'", "", False)
                            If DT_K.Rows.Count > 0 Then
                                Module_JK_SubiektGT.SGT_Email_Ustaw(_wiersz.Item("em_Id"), DT_K.Rows(0).Item("adr_Id"))
                                Kontrahent_Ustawiony = True
                                ' The first phrase that links the email ends the search, so no
                                ' later phrase or pass unsets or relinks it.
                                Exit For
                            Else
                                Kontrahent_Ustawiony = False
                            End If
                        End If
                    End If

                Next

                ' Second pass for HTML bodies where the symbol is link text after the phrase.
                If Not Kontrahent_Ustawiony Then
                    For Each fraza As String In temat_body

                        If Not fraza.Trim = "" Then
                            ind = InStr(_str, fraza.Trim)
                            If ind > 0 Then
                                ind = ind + fraza.Trim.Length
                                Kontrahent_pom = Mid(_str.Trim, ind)
                                If InStr(Kontrahent_pom, "</a>") > 0 Then
                                    ' E.g. "Marek <a href=x>abc7</a>": cutting before "</a>" and
                                    ' then keeping what follows the last ">" yields abc7, looked
                                    ' up as ABC7; with no ">" InStrRev gives 0 and the whole
                                    ' remainder is kept.
                                    Kontrahent_pom = Mid(Kontrahent_pom, 1, InStr(Kontrahent_pom, "</a>") - 1)
                                End If
                                Kontrahent_pom = Mid(Kontrahent_pom, InStrRev(Kontrahent_pom, ">") + 1)

                                Dim DT_K As DataTable = Tabela_Select("adr_Id", "adr__Ewid INNER JOIN kh__Kontrahent ON adr__Ewid.adr_IdObiektu = kh__Kontrahent.kh_Id", "(adr_TypAdresu = 1) and kh_Symbol ='" & Mid(Kontrahent_pom.Trim.ToUpper, 1, 20).Replace("'", "''") & "'", "", False)
                                If DT_K.Rows.Count > 0 Then
                                    Module_JK_SubiektGT.SGT_Email_Ustaw(_wiersz.Item("em_Id"), DT_K.Rows(0).Item("adr_Id"))
                                    Kontrahent_Ustawiony = True
                                    Exit For
                                Else
                                    Kontrahent_Ustawiony = False
                                End If
                            End If
                        End If

                    Next

                End If

                ' Last pass: the last word of the sender's display name, e.g. "From: Jan Kowalski
                ' <jan@x>" gives "Jan Kowalski" and then KOWALSKI.
                If Not Kontrahent_Ustawiony Then

                    ind = InStr(_str, "From: ")
                    If ind > 0 Then
                        ind = ind + "From: ".Length
                        Kontrahent_pom = Mid(_str.Trim, ind)
                        If InStr(Kontrahent_pom, " <") > 0 Then
                            Kontrahent_pom = Mid(Kontrahent_pom, 1, InStr(Kontrahent_pom, " <") - 1)
                        End If
                        Kontrahent_pom = Mid(Kontrahent_pom, InStrRev(Kontrahent_pom, " ") + 1)

                        Dim DT_K As DataTable = Tabela_Select("adr_Id", "adr__Ewid INNER JOIN kh__Kontrahent ON adr__Ewid.adr_IdObiektu = kh__Kontrahent.kh_Id", "(adr_TypAdresu = 1) and kh_Symbol ='" & Mid(Kontrahent_pom.Trim.ToUpper, 1, 20).Replace("'", "''") & "'", "", False)
                        If DT_K.Rows.Count > 0 Then
                            Module_JK_SubiektGT.SGT_Email_Ustaw(_wiersz.Item("em_Id"), DT_K.Rows(0).Item("adr_Id"))
                            Kontrahent_Ustawiony = True
                        Else
                            Kontrahent_Ustawiony = False
                        End If
                    End If
                End If

                ' Kontrahent_pom holds the last candidate tried, so the failure message shows the
                ' final string that did not match, both truncated to 20 characters and in full.
                If Kontrahent_Ustawiony Then
                    NotifyIcon1.ShowBalloonTip(60000, "SOLLAZO SGT Email", "Ustawiono kontrahenta" & vbCrLf & "dla wiadomości od " & _wiersz.Item("em_From") & vbCrLf & _
                                               "ustawiono kontrahenta " & Mid(Kontrahent_pom.Trim.ToUpper, 1, 20) & " (oryginalny kontrahent: " & Kontrahent_pom.Trim.ToUpper & ")", ToolTipIcon.Info)
#Disable Warning BC42016 ' Niejawna konwersja z typu „String” na typ „Object”.
                    dodajopis("Ustawiono kontrahenta" & vbCrLf & "dla wiadomości od " & _wiersz.Item("em_From") & vbCrLf & _
                                             "ustawiono kontrahenta " & Mid(Kontrahent_pom.Trim.ToUpper, 1, 20) & " (oryginalny kontrahent: " & Kontrahent_pom.Trim.ToUpper & ")")
#Enable Warning BC42016 ' Niejawna konwersja z typu „String” na typ „Object”.

                Else
                    NotifyIcon1.ShowBalloonTip(60000, "SOLLAZO SGT Email", "Brak kontrahenta" & vbCrLf & "dla wiadomości od " & _wiersz.Item("em_From") & vbCrLf & _
                                               " NIE znaleziono kontrahenta " & Mid(Kontrahent_pom.Trim.ToUpper, 1, 20) & " (oryginalny kontrahent: " & Kontrahent_pom.Trim.ToUpper & ")", ToolTipIcon.Info)
#Disable Warning BC42016 ' Niejawna konwersja z typu „String” na typ „Object”.
                    ' Failures and exceptions are logged with a "#C" prefix, successes without it.
                    dodajopis("#CBrak kontrahenta" & vbCrLf & "dla wiadomości od " & _wiersz.Item("em_From") & vbCrLf & _
                                            " NIE znaleziono kontrahenta " & Mid(Kontrahent_pom.Trim.ToUpper, 1, 20) & " (oryginalny kontrahent: " & Kontrahent_pom.Trim.ToUpper & ")")
#Enable Warning BC42016 ' Niejawna konwersja z typu „String” na typ „Object”.

                End If

            Catch ex As Exception
#Disable Warning BC42016 ' Niejawna konwersja z typu „String” na typ „Object”.
                ' An error on one message is logged and the loop moves on to the next message.
                dodajopis("#C" & ex.Message)
#Enable Warning BC42016 ' Niejawna konwersja z typu „String” na typ „Object”.
            Finally

            End Try

        Next

        ' Reloads the grid so linked messages drop out of it when the base filter excludes them.
        Odswiez_DGV()


    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the shared Gestor object opened in Form1_Load.
        Module_JK_SubiektGT.SGT_Zamknij(SGT_ObiektGlowny_Gestor)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both timers stay off while settings are restored; the checkbox restore below turns them
        ' back on.
        Timer1.Enabled = False
        Timer2.Enabled = False

        Label_kolejne.Text = ""

        JK_Status_Bar.Visible = True
        TSL_Status.Visible = True

        demo = JK_Czy_Demo()

        ' Written on every start with a value derived from the current time through JK_Kr.
        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True), True))

        Text = "SOLLAZO SGT Email " & "[ver." & My.Application.Info.Version.ToString & "]" & IIf(demo, "  wersja demo", "")

        If Not Rejestr_Czy_jest("Interwal") Then
            ' Default interval of 2 seconds when the key is missing.
            Rejestr_Zapisz("Interwal", 2)
        End If

        ' Raises ValueChanged, which returns at once because _load is still True.
        NumericUpDown1.Value = Rejestr_Odczytaj("Interwal")

        Timer1.Interval = NumericUpDown1.Value * 1000
        Me.__czas = Timer1.Interval / 1000

        If Not Rejestr_Czy_jest("Automatyczna synchronizacja") Then
            Rejestr_Zapisz("Automatyczna synchronizacja", "0")
        End If

        ' Checking the box here raises CheckedChanged, which enables both timers and writes the
        ' setting back.
        CheckBox_SprawdzajAutomatycznie.Checked = IIf(Rejestr_Odczytaj("Automatyczna synchronizacja").ToString = "1", True, False)

        _load = False

        ' The Gestor is started only once; if it cannot start, the grid is left empty.
        If IsNothing(SGT_ObiektGlowny_Gestor) Then
            If Not SGT_UruchomGestorGT() Then
                Exit Sub
            End If
        End If

        Odswiez_DGV()


    End Sub

    Private Sub Odswiez_DGV()

        TextBox1.Text = ""

        Dim filtr1 As String = Rejestr_Odczytaj("Podstawowy filtr wiadomości").ToString.Trim

        ' Up to 2000 rows matching the base filter and the optional subject filter from Button4,
        ' newest em_Date first.
        Dim DT As DataTable = Tabela_Select("top (2000) *", "em__Email", filtr1 & IIf(Not filtr_pom.Trim = "", IIf(Not filtr1.Trim = "", " and ", "") & filtr_pom, ""), "em_Date DESC", False)

        ' Only the columns defined on the grid are shown, not every column of em__Email.
        DGV.AutoGenerateColumns = False
        DGV.DataSource = DT
        DGV.Refresh()

    End Sub

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged

        If DGV.SelectedCells.Count > 0 Then
            Try

                Dim bytearray() As Byte
                ' The value in DGV_Column2 is passed as the e-mail id, the same way em_Id is in
                ' the sync loop.
                bytearray = Module_JK_SubiektGT.SGT_Email_Odczytaj(DGV.SelectedRows(0).Cells("DGV_Column2").Value, Module_JK_SubiektGT.SGT_Email_Property.Zrodlo)
                Dim str As String = System.Text.Encoding.UTF8.GetString(bytearray)
                TextBox1.Text = str

                TextBox2.Text = Module_JK_SubiektGT.SGT_Email_Odczytaj(DGV.SelectedRows(0).Cells("DGV_Column2").Value, Module_JK_SubiektGT.SGT_Email_Property.Temat)
                TextBox3.Text = Module_JK_SubiektGT.SGT_Email_Odczytaj(DGV.SelectedRows(0).Cells("DGV_Column2").Value, Module_JK_SubiektGT.SGT_Email_Property.Nadawca)

            Catch ex As Exception
            End Try

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Odswiez_DGV()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim tek_tekst As String = TSL_Status.Text

        Refresh()
        TSP1.Visible = True
        TS_Lewy.Refresh()
        ' Timer1 stays off during the run so no new tick starts until the sync finishes and the
        ' interval starts again.
        Timer1.Enabled = False

        Label_kolejne.Visible = False

        TS_Lewy.Refresh()
        TS_Lewy.Refresh()

        wykonaj_Synchronizacje()

        ' Re-armed only if auto-sync is still checked, and the countdown restarts from the full
        ' interval.
        Timer1.Enabled = CheckBox_SprawdzajAutomatycznie.Checked
        If CheckBox_SprawdzajAutomatycznie.Checked Then
            Label_kolejne.Visible = True
            __czas = Timer1.Interval / 1000
        End If
        TSP1.Visible = False
        ' Restores the status text saved at the start of the tick.
        TSL_Status.Text = tek_tekst
    End Sub

    Private Sub CheckBox_SprawdzajAutomatycznie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SprawdzajAutomatycznie.CheckedChanged
        Timer1.Enabled = CheckBox_SprawdzajAutomatycznie.Checked
        Timer2.Enabled = CheckBox_SprawdzajAutomatycznie.Checked

        Label_kolejne.Visible = CheckBox_SprawdzajAutomatycznie.Checked
        __czas = Timer1.Interval / 1000
        Label_kolejne.Text = "Kojejna synchronizacja za " & __czas & " sekund."

        TSL_Status.Text = "Status " & IIf(CheckBox_SprawdzajAutomatycznie.Checked, " - czuwanie ", " - czuwanie wstrzymane")

        ' Stored as 1 or 0; Form1_Load compares its string form with "1".
        Rejestr_Zapisz("Automatyczna synchronizacja", IIf(CheckBox_SprawdzajAutomatycznie.Checked, 1, 0))

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' Shows the value before decrementing, so the label lags one step behind __czas.
        Label_kolejne.Text = "Kojejna synchronizacja za " & __czas & " sekund."
        __czas = __czas - 1
        Label_kolejne.Refresh()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If _load Then
            Exit Sub
        End If
        ' NumericUpDown1 holds seconds and Timer1 needs milliseconds, e.g. 5 gives 5000.
        Timer1.Interval = NumericUpDown1.Value * 1000
        __czas = Timer1.Interval / 1000
        Rejestr_Zapisz("Interwal", NumericUpDown1.Value)
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Minimized Then
            ' Minimizing hides the form to the tray icon; a double-click on the icon brings it
            ' back.
            Me.Hide()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Selects only the first match in each box; InStr is 1-based and Select is 0-based, hence
        ' the -1.
        If InStr(TextBox1.Text, TextBox4.Text.Trim) > 0 Then
            TextBox1.Select(InStr(TextBox1.Text, TextBox4.Text.Trim) - 1, TextBox4.Text.Length)
            TextBox1.ScrollToCaret()
        End If
        If InStr(TextBox2.Text, TextBox4.Text.Trim) > 0 Then
            TextBox2.Select(InStr(TextBox2.Text, TextBox4.Text.Trim) - 1, TextBox4.Text.Length)
            TextBox2.ScrollToCaret()
        End If
        If InStr(TextBox3.Text, TextBox4.Text.Trim) > 0 Then
            TextBox3.Select(InStr(TextBox3.Text, TextBox4.Text.Trim) - 1, TextBox4.Text.Length)
            TextBox3.ScrollToCaret()
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If Not TextBox5.Text.Trim = "" Then
            ' Quotes are doubled because the text becomes a SQL LIKE literal used only by the
            ' grid, not by the sync.
            filtr_pom = " (em_Subject like '%" & TextBox5.Text.Trim.Replace("'", "''") & "%') "
        Else
            filtr_pom = ""
        End If


        Odswiez_DGV()
    End Sub
End Class
