Public Class Testy_SMS

    <Fact>
    Public Sub Odczyt_z_modemu_i_rozkodowanie_do_JK_SMS_Z()
        Na_UI(Sub()
                  Dim f = Forma()
                  f.TSB_K.Checked = False
                  Dodaj_SMS("+48600100200", "Saldo")
                  Dodaj_SMS("+48600100300", New String("x"c, 51))
                  Odczytaj_SMSy()
                  Rozkoduj_SMS()
                  Dim r = Wiersze("")
                  Assert.Equal(2, r.Count)
                  Assert.Equal("+48600100200", r(0)("SMS_Z_Telefon"))
                  Assert.Equal("Saldo", r(0)("SMS_Z_Pytanie"))
                  Assert.Matches("^\d\d/\d\d/\d\d,\d\d:\d\d:\d\d[+-]\d\d$", r(0)("SMS_Z_Data"))
                  Assert.Equal("!!! Błędna zawartość SMS-a !!!", r(1)("SMS_Z_Pytanie"))
              End Sub)
    End Sub

End Class
