''' <summary>
''' Tests the SMS path from the modem to `dbo.JK_SMS_Z`: reading and decoding, phone recognition,
''' question matching with computed answers, the list and detail view, and sending answers by hand
''' or automatically. Each test starts the main form and calls the steps in cycle order. Results are
''' read from the table rows, the modem's outbox through `Wyslane` and its command log.
''' </summary>
Public Class Testy_SMS

    Private Function Polecenia_CMGD() As Integer
        ' In the GSM AT command set, `AT+CMGD=1,1` deletes all read messages, so each matching log
        ' line is one clean-up of the modem.
        Return Array.FindAll(File.ReadAllLines(Modem & ".log"), Function(l) l = "< AT+CMGD=1,1").Length
    End Function

    <Fact>
    Public Sub Odczyt_z_modemu_i_rozkodowanie_do_JK_SMS_Z()
        Na_UI(Sub()
                  Dim f = Forma()
                  ' The log keeps earlier commands, so counts are compared against this baseline.
                  Dim _CMGD = Polecenia_CMGD()
                  f.TSB_K.Checked = False
                  Dodaj_SMS("+48600100200", "Saldo")
                  ' This 51-character body is decoded as the error marker shown below.
                  Dodaj_SMS("+48600100300", New String("x"c, 51))
                  Odczytaj_SMSy()
                  ' With `TSB_K` off, reading sends no delete command.
                  Assert.Equal(_CMGD, Polecenia_CMGD())
                  Rozkoduj_SMS()
                  Dim r = Wiersze("")
                  Assert.Equal(2, r.Count)
                  Assert.Equal("+48600100200", r(0)("SMS_Z_Telefon"))
                  Assert.Equal("Saldo", r(0)("SMS_Z_Pytanie"))
                  ' The date is kept as the text stamp the modem reports.
                  Assert.Matches("^\d\d/\d\d/\d\d,\d\d:\d\d:\d\d[+-]\d\d$", r(0)("SMS_Z_Data"))
                  ' Phones stay unrecognised until `Rozpoznaj_Telefony` runs.
                  Assert.False(r(0)("SMS_Z_Tel_Rozp"))
                  Assert.Equal("!!! Błędna zawartość SMS-a !!!", r(1)("SMS_Z_Pytanie"))

                  ' Read SMS are not listed again; with TSB_K they are deleted from the modem.
                  f.TSB_K.Checked = True
                  Dodaj_SMS("+48600100300", "Stop")
                  Odczytaj_SMSy()
                  Rozkoduj_SMS()
                  ' One delete is sent, and only the new message is added: 3 rows, not 5.
                  Assert.Equal(_CMGD + 1, Polecenia_CMGD())
                  Assert.Equal(3, Wiersze("").Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub Rozpoznaje_telefony_kontrahentow()
        Na_UI(Sub()
                  Forma()
                  Dodaj_Kontrahenta()
                  Dodaj_Wiersz("+48600100200", "Saldo", 0, "")
                  Dodaj_Wiersz("+48221234567", "Saldo", 0, "")
                  Dodaj_Wiersz("+48600999999", "Saldo", 0, "")
                  Rozpoznaj_Telefony()
                  Dim r = Wiersze("")
                  ' Both the mobile and the landline number map to contractor 42, and the unknown
                  ' number keeps `KntID` 0.
                  Assert.Equal({True, True, False}, {r(0)("SMS_Z_Tel_Rozp"), r(1)("SMS_Z_Tel_Rozp"), r(2)("SMS_Z_Tel_Rozp")})
                  Assert.Equal({42, 42, 0}, {r(0)("SMS_Z_KntID"), r(1)("SMS_Z_KntID"), r(2)("SMS_Z_KntID")})
              End Sub)
    End Sub

    <Fact>
    Public Sub Rozpoznaje_pytania_i_wylicza_odpowiedzi()
        Na_UI(Sub()
                  Forma()
                  Dodaj_Kontrahenta()
                  ' The answer is an SQL expression in which `@TABELA`, `@KNTID` and `@TELEFON`
                  ' are replaced before it runs. For row 1 it yields "Saldo Firma tel.
                  ' +48600100200".
                  Tabela_Insert("dbo.JK_SMS_O", "SMS_O_Pytanie, SMS_O_Aktywne, SMS_O_Odpowiedz", "'saldo',1,'''Saldo '' + (SELECT RTRIM(Knt_Nazwa1) FROM @TABELA WHERE Knt_KntID=@KNTID) + '' tel. @TELEFON'''", "SMS_O_ID", "SMS_O_ID", False)
                  Tabela_Insert("dbo.JK_SMS_O", "SMS_O_Pytanie, SMS_O_Aktywne, SMS_O_Odpowiedz", "'stop',0,'''Nieaktywne'''", "SMS_O_ID", "SMS_O_ID", False)
                  Dodaj_Wiersz("+48600100200", "SALDO", 42, "")
                  Dodaj_Wiersz("+48600100200", "Stop", 42, "")
                  Dodaj_Wiersz("+48600999999", "saldo", 0, "")
                  ' "SALDO" matches "saldo", so matching ignores case. The inactive "stop" and a
                  ' question from an unknown phone stay unrecognised.
                  Rozpoznaj_Pytania()
                  Dim r = Wiersze("")
                  Assert.True(r(0)("SMS_Z_Rozpoznane"))
                  Assert.Equal("Saldo Firma tel. +48600100200", r(0)("SMS_Z_Odpowiedz"))
                  Assert.False(r(1)("SMS_Z_Rozpoznane"))
                  Assert.False(r(2)("SMS_Z_Rozpoznane"))
                  Assert.Empty(Komunikaty)
              End Sub)
    End Sub

    <Fact>
    Public Sub Lista_i_szczegoly_z_przyciskami()
        Na_UI(Sub()
                  Dim f = Forma()
                  Dodaj_Kontrahenta()
                  Dodaj_Wiersz("+48600100200", "Saldo", 42, "Saldo 5")
                  Dodaj_Wiersz("+48600999999", "Co?", 0, "")
                  Wczytaj_Pytania()
                  Assert.Equal(2, f.DGV_Pytania.Rows.Count)

                  f.DGV_Pytania.Rows(0).Selected = True
                  Assert.Equal("+48600100200", f.Label_nr_Telefonu.Text)
                  ' The contractor label joins the contractor's name fields with spaces.
                  Assert.Equal("Firma Jan Kowalski", f.Label_Kontrahent.Text)
                  Assert.Equal("Saldo 5", f.TextBox_Wyslana_ODP.Text)
                  Assert.True(f.Button_Oznacz_Wyslane.Enabled)
                  Assert.True(f.Button_Wyslij_Odp.Enabled)
                  ' Marking the answer as sent disables the "mark as sent" button.
                  f.CheckBox_Wyslano_ODP.Checked = True
                  Assert.False(f.Button_Oznacz_Wyslane.Enabled)
                  ' With a port error, clearing the mark re-enables marking but not sending.
                  _Blad_Portu = True
                  f.CheckBox_Wyslano_ODP.Checked = False
                  Assert.True(f.Button_Oznacz_Wyslane.Enabled)
                  Assert.False(f.Button_Wyslij_Odp.Enabled)
                  _Blad_Portu = False

                  f.DGV_Pytania.Rows(1).Selected = True
                  Assert.Equal("!!! Nie rozpoznano nr telefonu !!!", f.Label_Kontrahent.Text)
                  ' An unknown phone or question disables both buttons and shows warnings.
                  Assert.Equal("Co?" & vbCrLf & vbCrLf & "!!! Nie rozpoznano pytania !!!", f.Label_Pytanie.Text)
                  Assert.False(f.Button_Oznacz_Wyslane.Enabled)
                  Assert.False(f.Button_Wyslij_Odp.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub Wysylanie_odpowiedzi_recznie_i_oznaczanie()
        Na_UI(Sub()
                  Dim f = Forma()
                  Dodaj_Kontrahenta()
                  Dodaj_Wiersz("+48600100200", "Saldo", 42, "Saldo 5")
                  Dodaj_Wiersz("+48221234567", "Saldo", 42, "Saldo 7")
                  Wczytaj_Pytania()
                  f.DGV_Pytania.Rows(0).Selected = True
                  ' A send that the modem refuses leaves the answer unsent.
                  Bez_Zapisu(Modem & ".outbox", AddressOf f.Button_Wyslij_Odp.PerformClick)
                  ' `Timer1` is stopped after each click so that no check cycle runs during the
                  ' test.
                  f.Timer1.Enabled = False
                  Assert.Empty(Wiersze("SMS_Z_Wyslane=1"))
                  f.Button_Wyslij_Odp.PerformClick()
                  f.Timer1.Enabled = False
                  ' Only the selected row's answer goes to the modem.
                  Assert.Equal({"+48600100200" & vbTab & "Saldo 5"}, Wyslane())
                  f.DGV_Pytania.Rows(1).Selected = True
                  ' Marking sends nothing but flags the row, so both rows end up sent.
                  f.Button_Oznacz_Wyslane.PerformClick()
                  Assert.Single(Wyslane())
                  Assert.Equal(2, Wiersze("SMS_Z_Wyslane=1").Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub Odpowiedzi_automatyczne_raz_i_nie_w_wersji_demo()
        Na_UI(Sub()
                  Dim f = Forma()
                  Dodaj_Kontrahenta()
                  Tabela_Insert("dbo.JK_SMS_O", "SMS_O_Pytanie, SMS_O_Aktywne, SMS_O_Odpowiedz", "'saldo',1,'''Saldo 5'''", "SMS_O_ID", "SMS_O_ID", False)
                  Dodaj_Wiersz("+48600100200", "Saldo", 42, "Saldo 5")
                  Dodaj_Wiersz("+48600999999", "Co?", 0, "")
                  ' An answer that the modem refuses stays unsent and goes out on the next check.
                  Bez_Zapisu(Modem & ".outbox", AddressOf Wyslij_Odpowiedzi)
                  ' The failed send leaves the row unflagged, so the next run retries it.
                  Assert.Empty(Wiersze("SMS_Z_Wyslane=1"))
                  Wyslij_Odpowiedzi()
                  Wyslij_Odpowiedzi()
                  ' Two runs send it only once, and the unrecognised row is never sent.
                  Assert.Equal({"+48600100200" & vbTab & "Saldo 5"}, Wyslane())

                  ' A whole check cycle reads, matches and answers, but sends nothing in the demo.
                  File.WriteAllText(Modem & ".outbox", "")
                  Dodaj_SMS("+48221234567", "saldo")
                  Assert.True(JK_Czy_Demo())
                  ' `TSB_O` runs a whole cycle: read, decode, recognise, match and answer.
                  f.TSB_O.PerformClick()
                  Dim r = Wiersze("SMS_Z_Telefon='+48221234567'")
                  Assert.Equal(1, r.Count)
                  Assert.Equal("Saldo 5", r(0)("SMS_Z_Odpowiedz"))
                  ' In the demo version the answer is computed but not sent.
                  Assert.False(r(0)("SMS_Z_Wyslane"))
                  Assert.Empty(Wyslane())
                  ' The button is enabled again after the cycle.
                  Assert.True(f.TSB_O.Enabled)
              End Sub)
    End Sub

End Class
