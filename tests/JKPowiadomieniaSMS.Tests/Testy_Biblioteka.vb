''' <summary>
''' Checks the shared library against the test environment: registry write, read and delete, the
''' JK_Kr round trip, the demo-licence rule, the three SQL helpers and their error path, and
''' Ustal_Connection's failure and success cases. Bodies that can show a message or need the
''' connection run through Na_UI, so each Komunikat is closed by the environment's timer and its
''' text lands in Komunikaty. Przygotuj or Forma at the start resets registry, files and Komunikaty,
''' and Forma also empties the tables, so counts refer to that test alone.
''' </summary>
Public Class Testy_Biblioteka

    <Fact>
    Public Sub Rejestr_zapis_odczyt_i_usuniecie_przez_Nothing()
        Na_UI(Sub()
                  Rejestr_Zapisz("Test_Wartosc", "abc")
                  Assert.True(Rejestr_Czy_jest("Test_Wartosc"))
                  Assert.Equal("abc", Rejestr_Odczytaj("Test_Wartosc"))
                  ' Writing Nothing deletes the value, so both existence and reading must report
                  ' it gone.
                  Rejestr_Zapisz("Test_Wartosc", Nothing)
                  Assert.False(Rejestr_Czy_jest("Test_Wartosc"))
                  Assert.Null(Rejestr_Odczytaj("Test_Wartosc"))
              End Sub)
    End Sub

    <Fact>
    Public Sub JK_Kr_szyfruje_i_odszyfrowuje()
        ' Polish letters and the euro sign check that multi-byte UTF-8 characters survive the
        ' round trip.
        Dim _Tekst As String = "Zażółć gęślą jaźń €"
        Dim _Szyfr As String = JK_Kr(_Tekst, True)
        Assert.NotEqual(_Tekst, _Szyfr)
        Assert.Equal(_Tekst, JK_Kr(_Szyfr, False))
        ' Empty input comes back unchanged in both directions without touching AES.
        Assert.Equal("", JK_Kr("", True))
        Assert.Equal("", JK_Kr("", False))
    End Sub

    <Fact>
    Public Sub JK_Czy_Demo_bez_licencji_i_ze_zla_licencja()
        Na_UI(Sub()
                  ' Przygotuj removes Licencja, so the first check runs with no licence at all.
                  Przygotuj()
                  Assert.True(JK_Czy_Demo())
                  Rejestr_Zapisz("Licencja", "zly-klucz")
                  Assert.True(JK_Czy_Demo())
                  ' Removes the value again so later tests start without it.
                  Rejestr_Zapisz("Licencja", Nothing)
              End Sub)
    End Sub

    <Fact>
    Public Sub Tabela_Insert_Select_i_WykonajPolecenie()
        Na_UI(Sub()
                  ' Forma connects and empties the tables, so the IDs depend only on these two
                  ' inserts.
                  Forma()
                  Dim _ID1 = Tabela_Insert("dbo.JK_SMS_O", "SMS_O_Pytanie, SMS_O_Aktywne, SMS_O_Odpowiedz", "'A',1,'x'", "SMS_O_ID", "SMS_O_ID", False)
                  Dim _ID2 = Tabela_Insert("dbo.JK_SMS_O", "SMS_O_Pytanie, SMS_O_Aktywne, SMS_O_Odpowiedz", "'B',0,'y'", "SMS_O_ID", "SMS_O_ID", False)
                  ' Tabela_Insert reports the highest ID, so the second insert must give a larger
                  ' one.
                  Assert.True(_ID2 > _ID1 AndAlso _ID1 > 0)
                  Tabela_WykonajPolecenie("update dbo.JK_SMS_O set SMS_O_Odpowiedz='z' where SMS_O_ID=" & _ID2, False)
                  Dim _Wiersze = Tabela_Select("SMS_O_ID, SMS_O_Pytanie, SMS_O_Odpowiedz", "dbo.JK_SMS_O", "SMS_O_Aktywne=0", "SMS_O_ID", False).Rows
                  Assert.Equal(1, _Wiersze.Count)
                  Assert.Equal(_ID2, CInt(_Wiersze(0)("SMS_O_ID")))
                  Assert.Equal("B", _Wiersze(0)("SMS_O_Pytanie"))
                  Assert.Equal("z", _Wiersze(0)("SMS_O_Odpowiedz"))
                  ' No SQL error, so no message window appeared.
                  Assert.Empty(Komunikaty)
              End Sub)
    End Sub

    <Fact>
    Public Sub Blad_SQL_pokazuje_komunikat_i_nie_rzuca()
        Na_UI(Sub()
                  Forma()
                  ' A missing table goes through Pokaz_Blad: an empty DataTable without columns
                  ' comes back instead of an exception.
                  Dim _Tabela = Tabela_Select("*", "dbo.Nie_Ma_Takiej", "", "", False)
                  Assert.Equal(0, _Tabela.Rows.Count)
                  Assert.Equal(0, _Tabela.Columns.Count)
                  Assert.Equal(0, Tabela_Insert("dbo.Nie_Ma_Takiej", "A", "1", "A", "A", False))
                  Tabela_WykonajPolecenie("update dbo.Nie_Ma_Takiej set A=1", True)
                  ' One message per failing call: Select, Insert, WykonajPolecenie.
                  Assert.Equal(3, Komunikaty.Count)
                  Assert.DoesNotContain("Nie_Ma_Takiej set", Komunikaty(0))
                  ' Only this call passed True, so its message, read from Label_Tekst, carries the
                  ' statement.
                  Assert.Contains("update dbo.Nie_Ma_Takiej set A=1", Komunikaty(2))
              End Sub)
    End Sub

    <Fact>
    Public Sub Ustal_Connection_bez_wartosci_i_z_zepsutym_haslem()
        Na_UI(Sub()
                  Przygotuj()
                  ' Without the password the check of the four names stops at Serwer_Haslo before
                  ' any connection attempt.
                  Rejestr_Zapisz("Serwer_Haslo", Nothing)
                  Dim _Forma As New Form
                  Ustal_Connection(_Forma)
                  Assert.Equal(False, _Forma.Tag)
                  Assert.Single(Komunikaty)
                  Assert.Contains("Serwer_Haslo", Komunikaty(0))

                  Przygotuj()
                  ' Text that is not Base64 throws in JK_Kr inside the Try, so it is reported as a
                  ' connection failure, not as a missing value.
                  Rejestr_Zapisz("Serwer_Haslo", "to nie jest szyfr")
                  Ustal_Connection(_Forma)
                  Assert.Equal(False, _Forma.Tag)
                  Assert.Single(Komunikaty)
                  Assert.StartsWith("Nie udało się połączyć z bazą danych.", Komunikaty(0))

                  ' Przygotuj restores the encrypted password, so this call connects and sets Tag
                  ' to True with no message.
                  Przygotuj()
                  Ustal_Connection(_Forma)
                  Assert.Equal(True, _Forma.Tag)
                  Assert.Empty(Komunikaty)
                  ' The form was never shown, so it is disposed by hand.
                  _Forma.Dispose()
              End Sub)
    End Sub

End Class
