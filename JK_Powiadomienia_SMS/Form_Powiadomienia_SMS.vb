' Runs a window that opens a serial port from settings kept in the registry and, on a timer, calls
' Odczytaj_SMSy, Rozkoduj_SMS, Rozpoznaj_Telefony, Rozpoznaj_Pytania and Wczytaj_Pytania in that
' order, then Wyslij_Odpowiedzi outside demo mode. The grid DGV_Pytania lists the stored messages,
' and its selected row fills the detail labels, checkboxes and the reply box. The user can send a
' reply or mark a row as sent, and both set SMS_Z_Wyslane=1 in dbo.JK_SMS_Z. The shared state is
' _SerialPort, the _Blad_Portu flag and the TSB_C button, which gates every tick.
Imports JK_Biblioteka_1.Module_JK_Funkcje
Imports JK_Biblioteka_1.Module_JK_Update
Imports JK_Biblioteka_1.Module_JK_Tabele
Imports JK_Biblioteka_1.module_JK_Progres
Imports JK_Biblioteka_1.Module_JK_Drukowanie
Imports JK_Biblioteka_1.Form_Komunikat_Module
Imports JK_Biblioteka_1.JK_Rejestry
Imports System.IO.Ports

Public Class Form_Powiadomienia_SMS
    Inherits JK_Biblioteka_1.Form_Pusta

    ''' <summary>
    ''' Polling is paused while the dialog is open, because Tick exits whenever TSB_C is unchecked.
    ''' The user's previous TSB_C setting is restored afterwards, and the timer runs again.
    ''' </summary>
    Public Overrides Sub _TitleButton_Konfiguracja_Call()
        Dim _Wcisniety_TSB_C As Boolean = TSB_C.Checked

        TSB_C.Checked = False
        Timer1.Enabled = False
        Form_Konfiguracja.ShowDialog(Me)

        TSB_C.Checked = _Wcisniety_TSB_C
        ' The timer is re-enabled whatever its state was before the dialog opened; if TSB_C stays
        ' unchecked, each tick still returns at once.
        Timer1.Enabled = True

    End Sub
    Private Sub Form_Powiadomienia_SMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Powiadomienia SMS [ver." + My.Application.Info.Version.ToString + "]"
        Timer1.Enabled = False

        Me.Refresh()

        ' A missing registry key is written with its default and used at once: Czy_Optima defaults
        ' to True and Czy_CRM to False. CRM_Numeracja is read or created only when Czy_CRM already
        ' existed, so on a first run _Numeracja_CRM keeps its prior value.
        If Not Rejestr_Czy_jest("Czy_Optima") Then
            Rejestr_Zapisz("Czy_Optima", True)
            _Czy_Optima = True
        Else
            _Czy_Optima = Rejestr_Odczytaj("Czy_Optima")
        End If

        If Not Rejestr_Czy_jest("Czy_CRM") Then
            Rejestr_Zapisz("Czy_CRM", False)
            _Czy_CRM = False
        Else
            _Czy_CRM = Rejestr_Odczytaj("Czy_CRM")

            If Not Rejestr_Czy_jest("CRM_Numeracja") Then
                Rejestr_Zapisz("CRM_Numeracja", 0)
                _Numeracja_CRM = 0
            Else
                _Numeracja_CRM = Rejestr_Odczytaj("CRM_Numeracja")
            End If
        End If
        ' With Optima, the table and column names point at CDN.Kontrahenci; otherwise every name
        ' is set to an empty string.
        If _Czy_Optima Then
            _Tabela = "CDN.Kontrahenci"

            _Telefon1 = "Knt_Telefon1"
            _Telefon2 = "Knt_Telefon2"

            _Nazwa1 = "Knt_Nazwa1"
            _Nazwa2 = "Knt_Nazwa2"
            _Nazwa3 = "Knt_Nazwa3"

            _KNTID = "KNT_KNTID"
        Else
            _Tabela = ""

            _Telefon1 = ""
            _Telefon2 = ""

            _Nazwa1 = ""
            _Nazwa2 = ""
            _Nazwa3 = ""

            _KNTID = ""
        End If

        Form_Powiadomienia_SMS_Progress.Label.Text = "Inicjacja portu COM ..."
        TSL_Status2.Text = "Inicjacja portu COM ..."
        Call JK_Progres_Pokaz(Me, Form_Powiadomienia_SMS_Progress)

        Try

            ' SerialPort rejects a PortName change while open, so any open port is closed before
            ' it is reconfigured.
            If _SerialPort.IsOpen Then _SerialPort.Close()

            If Rejestr_Czy_jest("COM_Port") Then
                _SerialPort.PortName = Rejestr_Odczytaj("COM_Port")
                _SerialPort.DataBits = Rejestr_Odczytaj("COM_Bit_Danych")

                ' The registry holds the stop bits as text, and "1,5" uses a decimal comma; any
                ' other value leaves StopBits at its current setting.
                Dim _StopBits As Object = Rejestr_Odczytaj("COM_Bit_Stop")
                If _StopBits = "1" Then
                    _SerialPort.StopBits = StopBits.One
                ElseIf _StopBits = "1,5" Then
                    _SerialPort.StopBits = StopBits.OnePointFive
                ElseIf _StopBits = "2" Then
                    _SerialPort.StopBits = StopBits.Two
                End If

                ' The parity names are Polish labels, and an unmatched label leaves Parity
                ' unchanged.
                Dim _parzystosc As Object = Rejestr_Odczytaj("COM_Parzystosc")
                If _parzystosc = "Parzyste" Then
                    _SerialPort.Parity = Parity.Even
                ElseIf _parzystosc = "Nieparzyste" Then
                    _SerialPort.Parity = Parity.Odd
                ElseIf _parzystosc = "Brak" Then
                    _SerialPort.Parity = Parity.None
                ElseIf _parzystosc = "Znacznik" Then
                    _SerialPort.Parity = Parity.Mark
                ElseIf _parzystosc = "Spacja" Then
                    _SerialPort.Parity = Parity.Space
                End If

                _SerialPort.BaudRate = Rejestr_Odczytaj("COM_Szybkosc")
            Else
                ' Without a COM_Port key the port falls back to COM1 at 2400 baud, 8 data bits, no
                ' parity and one stop bit; the string "2400" is converted to Integer implicitly.
                _SerialPort.PortName = "COM1"
                _SerialPort.BaudRate = "2400"
                _SerialPort.Parity = Parity.None
                _SerialPort.DataBits = 8
                _SerialPort.StopBits = StopBits.One
            End If
            ' SerialPort allows the buffer size to be set only before Open, so this line must stay
            ' ahead of it.
            _SerialPort.ReadBufferSize = 1024
            _SerialPort.Open()

            Call JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)

            TSL_Status2.Text = "Status : czuwanie..."
            DGV_Pytania.Select()
            DGV_Pytania.Focus()
            Timer1.Enabled = True
            TSL_Status1.Text = "Port " & Rejestr_Odczytaj("COM_Port") & IIf(_SerialPort.IsOpen = True, " połączony", " nie połączony")

        Catch ex As Exception

            ' On any failure the port is flagged as broken, which keeps Button_Wyslij_Odp
            ' disabled, and ToolStrip2 is disabled. The timer is still enabled, so the polling
            ' chain keeps running whenever TSB_C is checked.
            Call JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
            TSL_Status2.Text = "Status : ..."
            TSL_Status1.Text = ex.Message
            _Blad_Portu = True
            ToolStrip2.Enabled = False
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.Message, "", "ICO_OK", "", "")
            Timer1.Enabled = True

        End Try

    End Sub
    ''' <summary>
    ''' If Me.Tag is False once the connection and table setup have run, End terminates the whole
    ''' process before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        _TitleButton_Autor._Button_Nr = 1
        _TitleButton_SprawdzAktualizacje._Button_Nr = 2
        _TitleButton_Wyslij_Poczte._Button_Nr = 3
        _TitleButton_Konfiguracja._Button_Nr = 4
        _TitleButton_Pomoc._Button_Nr = 5

        _Wspolpraca_Z_Optima = True
        _Sprawdzac_Wersje = False

        Ustal_Connection(Me)
        Sprawdz_Tabele()

        If Me.Tag = False Then End

    End Sub

    ''' <summary>
    ''' The timer is stopped so that no tick can run during the send. The row is marked sent only
    ''' when Wyslij_SMS returns True. Selection is restored by position rather than by ID, so it
    ''' relies on the reload keeping the same row order. A selected row is required, because
    ''' SelectedRows(0) is read first.
    ''' </summary>
    Private Sub Button_Wyslij_Odp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Wyslij_Odp.Click

        Timer1.Enabled = False
        Dim _index As Integer = DGV_Pytania.SelectedRows(0).Index
        If Wyslij_SMS(Label_nr_Telefonu.Text, TextBox_Wyslana_ODP.Text, DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_ID").Value) Then _
            Tabela_WykonajPolecenie("update dbo.JK_SMS_Z set SMS_Z_Wyslane=1 where SMS_Z_ID=" & CInt(DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_ID").Value), False)
        Call Wczytaj_Pytania()
        Timer1.Enabled = True
        DGV_Pytania.Rows(_index).Selected = True

    End Sub

    ''' <summary>
    ''' The first tick switches the interval to 180000 ms, so later polls run every 3 minutes. The
    ''' toolbar buttons are disabled for the duration of the chain and re-enabled afterwards. The
    ''' two action buttons are not re-enabled here; they wait for the checkbox handlers.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If Not TSB_C.Checked Then Exit Sub

        TSB_O.Enabled = False
        TSB_C.Enabled = False
        TSB_K.Enabled = False
        TSB_W.Enabled = False
        Button_Wyslij_Odp.Enabled = False
        Button_Oznacz_Wyslane.Enabled = False

        Timer1.Interval = 180000
        ' The progress form's own timer is paused while the chain runs and resumed after it.
        Form_Powiadomienia_SMS_Progress.Timer1.Enabled = False
        Odczytaj_SMSy()
        Rozkoduj_SMS()
        Rozpoznaj_Telefony()
        Rozpoznaj_Pytania()
        Wczytaj_Pytania()
        ' In demo mode messages are still read and listed, but no replies go out.
        If Not JK_Czy_Demo() Then Wyslij_Odpowiedzi()
        Form_Powiadomienia_SMS_Progress.Timer1.Enabled = True

        TSB_O.Enabled = True
        TSB_C.Enabled = True
        TSB_K.Enabled = True
        TSB_W.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills the detail panel from the selected row. The R flag (question recognized) appends a
    ''' warning to the question text when False. The RT flag (phone recognized) replaces the
    ''' contractor name with a warning when False. With no selection, every field is cleared.
    ''' </summary>
    Private Sub DGV_Pytania_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Pytania.SelectionChanged
        If DGV_Pytania.SelectedRows.Count > 0 Then

            Label_nr_Telefonu.Text = DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_TELEFON").Value
            Label_Data_SMSa.Text = DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_Data").Value
            Label_Pytanie.Text = DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_PYTANIE").Value

            If DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_R").Value = False Then

                Label_Pytanie.Text = Label_Pytanie.Text + vbCrLf + vbCrLf + _
                    "!!! Nie rozpoznano pytania !!!"
            End If

            If DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_RT").Value = False Then
                Label_Kontrahent.Text = "!!! Nie rozpoznano nr telefonu !!!"
            Else
                Label_Kontrahent.Text = JK_Null(DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_Kontrahent").Value, "")
            End If

            TextBox_Wyslana_ODP.Text = DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_ODPOWIEDZ").Value
            CheckBox_Rozpoznano_Pytanie.Checked = DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_R").Value
            CheckBox_Wyslano_ODP.Checked = DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_W").Value
        Else
            Label_nr_Telefonu.Text = ""
            Label_Data_SMSa.Text = ""
            Label_Pytanie.Text = ""
            Label_Kontrahent.Text = ""
            CheckBox_Rozpoznano_Pytanie.Checked = False
            CheckBox_Wyslano_ODP.Checked = False
            TextBox_Wyslana_ODP.Text = ""
        End If
    End Sub

    Private Sub CheckBox_Rozpoznano_Pytanie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Rozpoznano_Pytanie.CheckedChanged
        ' Marking as sent needs a recognized question that is not yet answered. Sending needs a
        ' recognized question and a working port; "True And Not _Blad_Portu" reduces to Not
        ' _Blad_Portu.
        If CheckBox_Rozpoznano_Pytanie.Checked And Not CheckBox_Wyslano_ODP.Checked Then
            Button_Oznacz_Wyslane.Enabled = True
        Else
            Button_Oznacz_Wyslane.Enabled = False
        End If

        If CheckBox_Rozpoznano_Pytanie.Checked Then
            Button_Wyslij_Odp.Enabled = True And Not _Blad_Portu
        Else
            Button_Wyslij_Odp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Repeats the rules of the other checkbox handler, so a change to either checkbox recomputes
    ''' both buttons.
    ''' </summary>
    Private Sub CheckBox_Wyslano_ODP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Wyslano_ODP.CheckedChanged
        If CheckBox_Rozpoznano_Pytanie.Checked And Not CheckBox_Wyslano_ODP.Checked Then
            Button_Oznacz_Wyslane.Enabled = True
        Else
            Button_Oznacz_Wyslane.Enabled = False
        End If

        If CheckBox_Rozpoznano_Pytanie.Checked Then
            Button_Wyslij_Odp.Enabled = True And Not _Blad_Portu
        Else
            Button_Wyslij_Odp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected row as sent without sending anything and then reloads the grid; a row
    ''' must be selected.
    ''' </summary>
    Private Sub Button_Oznacz_Wyslane_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Oznacz_Wyslane.Click
        Tabela_WykonajPolecenie("update dbo.JK_SMS_Z set SMS_Z_Wyslane=1 where SMS_Z_ID=" & CInt(DGV_Pytania.SelectedRows(0).Cells("DGV_Pytania_ID").Value), False)
        Call Wczytaj_Pytania()
    End Sub

    Private Sub TSB_Wiadomosc_SMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Wiadomosc_SMS.Click
        ' Tag works as a collapsed flag: True means collapsed, so a click expands the panel to 200
        ' px, and False collapses it back to 26 px.
        If TSB_Wiadomosc_SMS.Tag Then
            TSB_Wiadomosc_SMS.Tag = False
            TSB_Wiadomosc_SMS.Image = My.Resources.Resources.Zwin_16x16
            TSL_Wiadomosc_SMS.Text = "Ukryj szczegóły wiadopmości "
            Panel_Wiadomosc_SMS.Height = 200

        Else
            TSB_Wiadomosc_SMS.Tag = True
            TSB_Wiadomosc_SMS.Image = My.Resources.Resources.Rozwin_16x16
            TSL_Wiadomosc_SMS.Text = "Pokaż szczegóły wiadopmości "
            Panel_Wiadomosc_SMS.Height = 26
        End If
    End Sub

    Private Sub TSB_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_C.Click
        ' Manual run (TSB_O) and the TSB_W and TSB_K buttons are usable only while TSB_C, which
        ' also gates the timer, is checked.
        If TSB_C.Checked Then
            TSB_W.Enabled = True
            TSB_O.Enabled = True
            TSB_K.Enabled = True
        Else
            TSB_W.Enabled = False
            TSB_O.Enabled = False
            TSB_K.Enabled = False
        End If
    End Sub

    Private Sub TSB_O_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_O.Click
        ' A manual run reuses the tick handler, so it too does nothing while TSB_C is unchecked,
        ' and it also sets the 3-minute interval.
        Timer1_Tick(sender, e)

    End Sub

End Class
