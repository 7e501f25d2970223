''' <summary>
''' Checks that questions and answers reach the CRM contact file only when `_Czy_CRM` is on. Each
''' test runs on the UI thread and starts the main form. It adds the contractor with ID 42 and then
''' calls the processing steps in the same order as a check cycle. Results are read back from the
''' `Kontakty_CRM` file, the `SMS_Z_CRM_O` flag of the row and the `Komunikaty` list.
''' </summary>
Public Class Testy_CRM

    <Fact>
    Public Sub Rozpoznany_telefon_zapisuje_pytanie_w_CRM_raz()
        Na_UI(Sub()
                  Dim f = Forma()
                  ' With `TSB_K` off, messages read from the modem are not deleted there.
                  f.TSB_K.Checked = False
                  Dodaj_Kontrahenta()
                  _Czy_CRM = True
                  Dodaj_SMS("+48600100200", "Saldo")
                  Odczytaj_SMSy()
                  Rozkoduj_SMS()
                  ' The contact is written while phones are recognised, so no separate CRM call is
                  ' needed for the question to be saved.
                  Rozpoznaj_Telefony()
                  Dim _Kontakty = File.ReadAllLines(Kontakty_CRM)
                  Assert.Single(_Kontakty)
                  ' The line is a timestamp followed by tab-separated fields, and `PodID=42` is
                  ' the contractor matched by phone.
                  Assert.Matches("^[\d-]+ [\d:]+\tFirma\tPodmiotTyp=1\tPodID=42\tTemat=Saldo\tOpis=Pytanie: Saldo$", _Kontakty(0))
                  Dim _Wiersz = Wiersze("")(0)
                  Assert.Equal(1, CInt(_Wiersz("SMS_Z_CRM_O")))
                  ' The row is already flagged with `SMS_Z_CRM_O = 1`, so calling again for the
                  ' same row adds no second line.
                  Dodaj_Dokument_CRM_O(_Wiersz("SMS_Z_ID"))
                  Assert.Single(File.ReadAllLines(Kontakty_CRM))
                  Assert.Empty(Komunikaty)
              End Sub)
    End Sub

    <Fact>
    Public Sub Wyslana_odpowiedz_zapisuje_pytanie_i_odpowiedz_w_CRM()
        Na_UI(Sub()
                  Forma()
                  Dodaj_Kontrahenta()
                  _Czy_CRM = True
                  Dim _ID = Dodaj_Wiersz("+48600100200", "Saldo", 42, "Saldo 100 PLN")
                  ' ID 0 matches no row, so nothing is written.
                  Dodaj_Dokument_CRM_W(0)
                  Assert.Empty(File.ReadAllLines(Kontakty_CRM))
                  ' A contact that the ERP can't save is reported.
                  Bez_Zapisu(Kontakty_CRM, Sub() Dodaj_Dokument_CRM_W(_ID))
                  Assert.Single(Komunikaty)
                  Komunikaty.Clear()
                  Dodaj_Dokument_CRM_W(_ID)
                  Dim _Kontakty = File.ReadAllLines(Kontakty_CRM)
                  Assert.Single(_Kontakty)
                  ' The description joins the question and the answer with " |  | ".
                  Assert.EndsWith(vbTab & "PodID=42" & vbTab & "Temat=Saldo" & vbTab & "Opis=Pytanie: Saldo |  | Odpowiedź: Saldo 100 PLN", _Kontakty(0))
                  Assert.Empty(Komunikaty)
              End Sub)
    End Sub

    <Fact>
    Public Sub Bez_CRM_nic_nie_jest_zapisywane()
        Na_UI(Sub()
                  Forma()
                  Dodaj_Kontrahenta()
                  _Czy_CRM = False
                  Dim _ID = Dodaj_Wiersz("+48600100200", "Saldo", 42, "Saldo 100 PLN")
                  Dodaj_Dokument_CRM_O(_ID)
                  Dodaj_Dokument_CRM_W(_ID)
                  Assert.Empty(File.ReadAllLines(Kontakty_CRM))
                  ' With CRM off, the question flag also stays 0.
                  Assert.Equal(0, CInt(Wiersze("")(0)("SMS_Z_CRM_O")))
              End Sub)
    End Sub

End Class
