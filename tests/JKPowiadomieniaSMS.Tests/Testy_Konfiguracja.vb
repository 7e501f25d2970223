''' <summary>
''' Drives the configuration form through its controls and checks what it loads and saves. Settings
''' go to the registry and questions to `dbo.JK_SMS_O`. Each test opens a fresh form instance so
''' that `Load` reads the current registry. Tests that change registry keys or `CDN.DokDefinicje`
''' restore them at the end, mostly through `Przygotuj`, so later tests start from the usual
''' settings.
''' </summary>
Public Class Testy_Konfiguracja

    ' A fresh configuration form through the program's default instance, shown so Load runs.
    Private Shared Function Konfiguracja() As Form_Konfiguracja
        ' Clearing the default instance makes the next read of the property build a new form, so
        ' no controls keep values from an earlier test.
        JK_Powiadomienia_SMS.My.MyProject.Forms.Form_Konfiguracja = Nothing
        Dim _Forma = JK_Powiadomienia_SMS.My.MyProject.Forms.Form_Konfiguracja
        _Forma.Show()
        Return _Forma
    End Function

    <Fact>
    Public Sub Load_wczytuje_ustawienia_COM_albo_domyslne()
        Na_UI(Sub()
                  Forma()
                  Dim k = Konfiguracja()
                  ' After `Forma()`, the saved port is `Modem` and the lists show 8 data bits, 1
                  ' stop bit, no parity and 9600 baud. Optima is selected and CRM is off.
                  Assert.Equal(Modem, k.TextBox_Port_COM.Text)
                  Assert.Equal("8", k.ComboBox_Bit_Danych_COM.Text)
                  Assert.Equal("1", k.ComboBox_Bit_Stop_COM.Text)
                  Assert.Equal("Brak", k.ComboBox_Parzystosc_COM.Text)
                  Assert.Equal("9600", k.ComboBox_Szybkosc_COM.Text)
                  Assert.True(k.RadioButton_Optima.Checked)
                  Assert.False(k.CheckBox_CRM.Checked)
                  Assert.True(k.Panel_Wyslij_SMS_Testowy.Enabled)

                  ' With no saved port and a port error, `Load` falls back to COM1 and the first
                  ' entry of each list, and disables the test SMS panel.
                  Rejestr_Zapisz("COM_Port", Nothing)
                  _Blad_Portu = True
                  k = Konfiguracja()
                  ' The error flag is cleared right after loading so that it affects only this
                  ' form.
                  _Blad_Portu = False
                  Assert.Equal("COM1", k.TextBox_Port_COM.Text)
                  For Each _Lista In {k.ComboBox_Bit_Danych_COM, k.ComboBox_Bit_Stop_COM, k.ComboBox_Parzystosc_COM, k.ComboBox_Szybkosc_COM}
                      Assert.Equal(0, _Lista.SelectedIndex)
                  Next
                  Assert.False(k.Panel_Wyslij_SMS_Testowy.Enabled)
                  k.Close()
                  ' `Przygotuj` runs again because this test deleted `COM_Port`.
                  Przygotuj()
              End Sub)
    End Sub

    <Fact>
    Public Sub Dodanie_i_edycja_pytania_w_JK_SMS_O()
        Na_UI(Sub()
                  Forma()
                  Dim k = Konfiguracja()
                  k.Button_Dodaj_Pytanie.PerformClick()
                  k.TextBox_Pytanie.Text = "Saldo"
                  k.TextBox_Odpowiedz.Text = "select 'x'"
                  k.CheckBox_Pytanie_Aktywne.Checked = True
                  ' Saving a new question inserts one row and lists it in the grid.
                  k.Button_Zapisz_Pytanie.PerformClick()
                  Dim _O = Tabela_Select("*", "dbo.JK_SMS_O", "", "", False).Rows
                  Assert.Equal(1, _O.Count)
                  Assert.Equal("Saldo", _O(0)("SMS_O_Pytanie"))
                  Assert.Equal("select 'x'", _O(0)("SMS_O_Odpowiedz"))
                  Assert.True(CBool(_O(0)("SMS_O_Aktywne")))
                  Assert.Equal(1, k.DGV_Odpowiedz.Rows.Count)

                  ' Selecting the grid row loads its fields back into the editor.
                  k.DGV_Odpowiedz.Rows(0).Selected = True
                  Assert.Equal("Saldo", k.TextBox_Pytanie.Text)
                  ' Values containing apostrophes must come back unchanged, so the save has to
                  ' quote them for SQL.
                  k.TextBox_Pytanie.Text = "O'Neil"
                  k.TextBox_Odpowiedz.Text = "select 'O''Neil'"
                  k.CheckBox_Pytanie_Aktywne.Checked = False
                  k.Button_Zapisz_Pytanie.PerformClick()
                  _O = Tabela_Select("*", "dbo.JK_SMS_O", "", "", False).Rows
                  ' The count stays at 1, so saving a selected question updates it instead of
                  ' adding a row.
                  Assert.Equal(1, _O.Count)
                  Assert.Equal("O'Neil", _O(0)("SMS_O_Pytanie"))
                  Assert.Equal("select 'O''Neil'", _O(0)("SMS_O_Odpowiedz"))
                  Assert.False(CBool(_O(0)("SMS_O_Aktywne")))
                  Assert.Empty(Komunikaty)
                  k.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub Zapisz_zapisuje_ustawienia_i_usuwa_numeracje_bez_listy()
        Na_UI(Sub()
                  Forma()
                  ' This value is seeded so the test can check that saving removes it.
                  Rejestr_Zapisz("CRM_Numeracja", 5)
                  Dim k = Konfiguracja()
                  k.TextBox_Port_COM.Text = "/dev/ttyX"
                  ' These indexes are saved as "7", "1,5", "Nieparzyste" and "2400".
                  k.ComboBox_Bit_Danych_COM.SelectedIndex = 0
                  k.ComboBox_Bit_Stop_COM.SelectedIndex = 1
                  k.ComboBox_Parzystosc_COM.SelectedIndex = 1
                  k.ComboBox_Szybkosc_COM.SelectedIndex = 0
                  k.RadioButton_XL.Checked = True
                  k.CheckBox_CRM.Checked = True
                  k.Button_Zapisz.PerformClick()
                  ' Saving also hides the form.
                  Assert.False(k.Visible)
                  Assert.Equal("/dev/ttyX", Rejestr_Odczytaj("COM_Port"))
                  Assert.Equal("7", Rejestr_Odczytaj("COM_Bit_Danych"))
                  Assert.Equal("1,5", Rejestr_Odczytaj("COM_Bit_Stop"))
                  Assert.Equal("Nieparzyste", Rejestr_Odczytaj("COM_Parzystosc"))
                  Assert.Equal("2400", Rejestr_Odczytaj("COM_Szybkosc"))
                  ' Booleans are stored as the strings "True" and "False".
                  Assert.Equal("False", Rejestr_Odczytaj("Czy_Optima"))
                  Assert.Equal("True", Rejestr_Odczytaj("Czy_CRM"))
                  ' With XL chosen, no numbering list is bound, so the key is removed even though
                  ' CRM is on.
                  Assert.False(Rejestr_Czy_jest("CRM_Numeracja"))
                  Przygotuj()
              End Sub)
    End Sub

    <Fact>
    Public Sub CRM_z_Optima_wiaze_liste_definicji_klasy_700()
        Na_UI(Sub()
                  Forma()
                  Tabela_WykonajPolecenie("delete from CDN.DokDefinicje", False)
                  ' Two of these definitions have class 700, and only those may be offered for
                  ' CRM.
                  Tabela_WykonajPolecenie("insert into CDN.DokDefinicje (DDf_DDfID, DDf_Symbol, DDf_Nazwa, DDf_Klasa) values (1,'KON','Kontakt',700), (2,'FA','Faktura',302), (3,'ZAD','Zadanie',700)", False)
                  Dim k = Konfiguracja()
                  ' The list is bound only once CRM is checked.
                  Assert.Null(k.ComboBox_CRM_Numeracja.DataSource)
                  k.CheckBox_CRM.Checked = True
                  Assert.True(k.Panel_CRM.Enabled)
                  Dim _Lista = k.ComboBox_CRM_Numeracja
                  Assert.Equal(2, _Lista.Items.Count)
                  ' Items are shown as "Symbol - Name", in ID order here.
                  Assert.Equal("KON - Kontakt", _Lista.GetItemText(_Lista.Items(0)))
                  Assert.Equal("ZAD - Zadanie", _Lista.GetItemText(_Lista.Items(1)))
                  _Lista.SelectedIndex = 1
                  k.Button_Zapisz.PerformClick()
                  ' Index 1 is "ZAD - Zadanie", whose ID 3 is the value that gets stored.
                  Assert.Equal(3, CInt(Rejestr_Odczytaj("CRM_Numeracja")))

                  k = Konfiguracja()
                  Assert.True(k.CheckBox_CRM.Checked)
                  ' Reopening the form restores the choice by the stored value.
                  Assert.Equal(3, CInt(k.ComboBox_CRM_Numeracja.SelectedValue))
                  k.Close()
                  Tabela_WykonajPolecenie("delete from CDN.DokDefinicje", False)
                  Przygotuj()
                  Rejestr_Zapisz("CRM_Numeracja", Nothing)
              End Sub)
    End Sub

    <Fact>
    Public Sub Test_COM_dobry_port_zly_port_i_port_w_uzyciu()
        Na_UI(Sub()
                  Forma()
                  Dim k = Konfiguracja()
                  ' `Modem2` is free, the path does not exist, and `Modem` is held open by the
                  ' main form, so the three clicks give three different messages.
                  k.TextBox_Port_COM.Text = Modem2
                  k.Button_Test_COM.PerformClick()
                  k.TextBox_Port_COM.Text = "/nie/ma/takiego/portu"
                  k.Button_Test_COM.PerformClick()
                  k.TextBox_Port_COM.Text = Modem
                  k.Button_Test_COM.PerformClick()
                  Assert.Equal(3, Komunikaty.Count)
                  Assert.StartsWith("Port COM skonfigurowano poprawnie.", Komunikaty(0))
                  Assert.DoesNotContain("poprawn", Komunikaty(1))
                  ' The error text depends on the platform, so the test only checks that it is not
                  ' empty and not a success message.
                  Assert.NotEqual("", Komunikaty(1))
                  Assert.Equal("Ten port COM jest właśnie używany.", Komunikaty(2))
                  k.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub Testowy_SMS_trafia_do_modemu()
        Na_UI(Sub()
                  Forma()
                  Dim k = Konfiguracja()
                  k.TextBox_Nr_Wiadomosc_Testowa.Text = "+48600100200"
                  k.TextBox_Wiadomosc_Testowa.Text = "Test SMS"
                  k.Button_Wyslij_SMS_test.PerformClick()
                  ' `Wyslane(Modem)` returns each sent message as phone, tab, text.
                  Assert.Equal({"+48600100200" & vbTab & "Test SMS"}, Wyslane(Modem))
                  ' The progress form is hidden again once the send ends.
                  Assert.False(Form_Powiadomienia_SMS_Progress.Visible)
                  Assert.Empty(Komunikaty)
                  k.Close()
              End Sub)
    End Sub

End Class
