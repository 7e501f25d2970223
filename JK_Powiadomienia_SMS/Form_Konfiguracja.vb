' Edits the settings of an SMS program: serial-port parameters, the Optima and CRM switches with a
' CRM numbering choice, and question/answer pairs stored in dbo.JK_SMS_O. Load fills the controls
' from JK_Rejestry keys and falls back to defaults when a key is absent, and Button_Zapisz writes
' the same keys back before closing. Picking a grid row copies it into the edit boxes, and any
' edit enables saving. Saving then inserts (after Dodaj) or updates the selected row and reloads
' the grid. The COM test opens the entered port, sends AT and looks for OK in the reply.
Imports System.Threading
Imports JK_Biblioteka_1

Public Class Form_Konfiguracja
    Dim _Load As Boolean = True

    Private Sub Form_Konfiguracja_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        _Load = True

        ' Each read is guarded by an existence check, so a first run with no saved keys gets
        ' defaults instead of a failed read.
        If JK_Biblioteka_1.JK_Rejestry.Rejestr_Czy_jest("Czy_Optima") Then
            Me.RadioButton_Optima.Checked = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("Czy_Optima")
        Else
            Me.RadioButton_Optima.Checked = False
        End If

        ' This must come after RadioButton_Optima is set. Turning the checkbox on fires
        ' CheckBox_CRM_CheckedChanged, which reads the radio button to decide whether to bind the
        ' numbering combo, and that binding must exist before CRM_Numeracja is selected below.
        If JK_Biblioteka_1.JK_Rejestry.Rejestr_Czy_jest("Czy_CRM") Then
            Me.CheckBox_CRM.Checked = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("Czy_CRM")
        Else
            Me.CheckBox_CRM.Checked = False
        End If

        If JK_Biblioteka_1.JK_Rejestry.Rejestr_Czy_jest("CRM_Numeracja") Then
            ' SelectedValue is matched against DDf_DDfID, the ValueMember set in
            ' CheckBox_CRM_CheckedChanged.
            Me.ComboBox_CRM_Numeracja.SelectedValue = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("CRM_Numeracja")
        Else
            Me.ComboBox_CRM_Numeracja.SelectedIndex = -1
        End If

        ' This parses as Enabled = (_Blad_Portu = False), so the test-SMS panel is usable only
        ' while _Blad_Portu is False.
        Me.Panel_Wyslij_SMS_Testowy.Enabled = _Blad_Portu = False

        ' Only COM_Port is checked. The other four COM keys are assumed to exist with it, as
        ' Button_Zapisz always writes all five together.
        If JK_Biblioteka_1.JK_Rejestry.Rejestr_Czy_jest("COM_Port") Then
            Me.TextBox_Port_COM.Text = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("COM_Port")
            Me.ComboBox_Bit_Danych_COM.Text = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("COM_Bit_Danych")
            Me.ComboBox_Bit_Stop_COM.Text = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("COM_Bit_Stop")
            Me.ComboBox_Parzystosc_COM.Text = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("COM_Parzystosc")
            Me.ComboBox_Szybkosc_COM.Text = JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("COM_Szybkosc")
        Else
            ' The defaults are COM1 and the first item of each COM combo.
            Me.TextBox_Port_COM.Text = "COM1"
            Me.ComboBox_Bit_Danych_COM.SelectedIndex = 0
            Me.ComboBox_Bit_Stop_COM.SelectedIndex = 0
            Me.ComboBox_Parzystosc_COM.SelectedIndex = 0
            Me.ComboBox_Szybkosc_COM.SelectedIndex = 0
        End If

        Wczytaj_Odpowiedzi()

    End Sub

    Private Sub Button_Wyslij_SMS_test_Click(sender As System.Object, e As System.EventArgs) Handles Button_Wyslij_SMS_test.Click
        Wyslij_SMS(Me.TextBox_Nr_Wiadomosc_Testowa.Text, Me.TextBox_Wiadomosc_Testowa.Text, 0)
    End Sub
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        _TitleButton_Autor._Button_Nr = 1
        _TitleButton_SprawdzAktualizacje._Button_Nr = 2
        _TitleButton_Wyslij_Poczte._Button_Nr = 3
        _TitleButton_Konfiguracja._Button_Nr = 0
        _TitleButton_Pomoc._Button_Nr = 4

    End Sub
    Private Sub Button_Zapisz_Pytanie_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zapisz_Pytanie.Click

        ' _Dodawanie chooses between inserting a new row and updating the row selected in the
        ' grid. With neither, nothing is written.
        If _Dodawanie Then
            ' Single quotes are doubled so the text stays inside the SQL literal, for example it's
            ' becomes 'it''s'. IIf turns the checkbox into 1 or 0.
            Tabela_Insert("dbo.JK_SMS_O", "SMS_O_Pytanie, SMS_O_Aktywne, SMS_O_Odpowiedz", "'" & Replace(Me.TextBox_Pytanie.Text, "'", "''") & "'," & IIf(Me.CheckBox_Pytanie_Aktywne.Checked, 1, 0) & ",'" & Replace(Me.TextBox_Odpowiedz.Text, "'", "''") & "'", "SMS_O_ID", "SMS_O_ID", False)
        ElseIf Me.DGV_Odpowiedz.SelectedRows.Count > 0 Then
            Tabela_WykonajPolecenie("update dbo.JK_SMS_O set SMS_O_Pytanie='" & Replace(Me.TextBox_Pytanie.Text, "'", "''") & "', SMS_O_Aktywne=" & IIf(Me.CheckBox_Pytanie_Aktywne.Checked, 1, 0) & ", SMS_O_Odpowiedz=N'" & Replace(Me.TextBox_Odpowiedz.Text, "'", "''") & "' where SMS_O_ID=" & Me.DGV_Odpowiedz.SelectedRows(0).Cells.Item("SMS_O_ID").Value, False)
        End If
        ' The form returns to edit mode after every save, whether or not anything was written.
        _Dodawanie = False

        Button_Zapisz_Pytanie.Enabled = False
        ' Reloading the grid can change its selection, which refills the boxes through
        ' DGV_Odpowiedz_SelectionChanged.
        Wczytaj_Odpowiedzi()

    End Sub

    ''' <summary>
    ''' This is True from a Dodaj click until the next save or grid selection change.
    ''' </summary>
    Private _Dodawanie As Boolean = False

    Private Sub Button_Dodaj_Pytanie_Click(sender As System.Object, e As System.EventArgs) Handles Button_Dodaj_Pytanie.Click

        TextBox_Pytanie.Text = ""
        TextBox_Odpowiedz.Text = ""
        CheckBox_Pytanie_Aktywne.Checked = False
        ' Clearing the boxes above fires their change handlers, which enable saving. Disabling it
        ' here keeps Save off until the user actually types.
        Button_Zapisz_Pytanie.Enabled = False

        _Dodawanie = True
    End Sub

    Private Sub Button_Test_COM_Click(sender As System.Object, e As System.EventArgs) Handles Button_Test_COM.Click

        Form_Konfiguracja_Progress.Label.Text = "Test portu COM..."
        JK_Progres_Pokaz(Me, Form_Konfiguracja_Progress)

        ' A port equal to the saved one is reported as in use and is not opened.
        If Me.TextBox_Port_COM.Text = JK_Rejestry.Rejestr_Odczytaj("COM_Port") Then
            JK_Progres_Ukryj(Form_Konfiguracja_Progress)
            Komunikat("Zielone", "ICO_Informacja", "Informacja", "Ten port COM jest właśnie używany.", "", "ICO_OK", "", "")
        Else

            Try
                Dim SerialPort_1 As IO.Ports.SerialPort = New Ports.SerialPort
                SerialPort_1.PortName = Me.TextBox_Port_COM.Text
                ' DataBits and BaudRate are converted from combo text, so non-numeric text throws
                ' and lands in the Catch below.
                SerialPort_1.DataBits = Me.ComboBox_Bit_Danych_COM.Text
                ' Text matching no case leaves the SerialPort default in place.
                Select Case Me.ComboBox_Bit_Stop_COM.Text
                    Case "1"
                        SerialPort_1.StopBits = Ports.StopBits.One
                    Case "1,5"
                        SerialPort_1.StopBits = Ports.StopBits.OnePointFive
                    Case "2"
                        SerialPort_1.StopBits = Ports.StopBits.Two
                End Select
                Select Case Me.ComboBox_Parzystosc_COM.Text
                    Case "Parzyste"
                        SerialPort_1.Parity = Ports.Parity.Even
                    Case "Nieparzyste"
                        SerialPort_1.Parity = Ports.Parity.Odd
                    Case "Brak"
                        SerialPort_1.Parity = Ports.Parity.None
                    Case "Znacznik"
                        SerialPort_1.Parity = Ports.Parity.Mark
                    Case "Spacja"
                        SerialPort_1.Parity = Ports.Parity.Space
                End Select
                SerialPort_1.BaudRate = Me.ComboBox_Szybkosc_COM.Text
                SerialPort_1.ReadBufferSize = 1024
                SerialPort_1.Open()

                SerialPort_1.Write("AT" & vbNewLine)

                ' The wait gives the device time to answer, because ReadExisting returns only what
                ' is already buffered and does not wait.
                Thread.Sleep(500)
                Form_Konfiguracja_Progress.Refresh()

                Dim Odpowiedz As String = SerialPort_1.ReadExisting

                Thread.Sleep(500)

                If SerialPort_1.IsOpen Then
                    SerialPort_1.Close()
                End If

                JK_Progres_Ukryj(Form_Konfiguracja_Progress)
                ' InStrRev returns OK's position, or 0 when it is absent, so any reply containing
                ' OK counts as success.
                If InStrRev(Odpowiedz, "OK") Then
                    Komunikat("Zielone", "ICO_Informacja", "Informacja", "Port COM skonfigurowano poprawnie." & "||" & "Nowe ustawienia będą zastosowane |przy ponownym urychomieniu programu.", "", "ICO_OK", "", "")
                Else
                    Komunikat("Czerwone", "ICO_Informacja", "Informacja", "Brak poprawnej odpowiedzi z portu COM.", "", "ICO_OK", "", "")
                End If

            Catch ex As Exception
                JK_Progres_Ukryj(Form_Konfiguracja_Progress)
                Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.Message, "", "ICO_OK", "", "")
            End Try

        End If

    End Sub

    Private Sub DGV_Odpowiedz_SelectionChanged(sender As Object, e As System.EventArgs) Handles DGV_Odpowiedz.SelectionChanged

        If Me.DGV_Odpowiedz.SelectedRows.Count > 0 Then
            TextBox_Pytanie.Text = Me.DGV_Odpowiedz.SelectedRows(0).Cells.Item("DGV_Odpowiedz_PYTANIE").Value
            TextBox_Odpowiedz.Text = Me.DGV_Odpowiedz.SelectedRows(0).Cells.Item("DGV_Odpowiedz_ODPOWIEDZ").Value
            ' The cell value is converted to Boolean for the checkbox.
            CheckBox_Pytanie_Aktywne.Checked = Me.DGV_Odpowiedz.SelectedRows(0).Cells.Item("DGV_Odpowiedz_A").Value
        Else
            TextBox_Pytanie.Text = ""
            TextBox_Odpowiedz.Text = ""
            CheckBox_Pytanie_Aktywne.Checked = False
        End If
        ' Filling the boxes above fires the change handlers. Save is disabled afterwards so a mere
        ' selection does not count as an edit.
        Button_Zapisz_Pytanie.Enabled = False
        ' Selecting a row cancels any pending add, so a later save updates that row.
        _Dodawanie = False
    End Sub

    ''' <summary>
    ''' Any edit of question, answer or active flag enables saving.
    ''' </summary>
    Private Sub TextBox_Pytanie_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Pytanie.TextChanged
        Me.Button_Zapisz_Pytanie.Enabled = True
    End Sub

    Private Sub TextBox_Odpowiedz_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Odpowiedz.TextChanged
        Me.Button_Zapisz_Pytanie.Enabled = True

    End Sub

    Private Sub CheckBox_Pytanie_Aktywne_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Pytanie_Aktywne.CheckedChanged
        Me.Button_Zapisz_Pytanie.Enabled = True
    End Sub

    Private Sub Button_Zapisz_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zapisz.Click

        JK_Rejestry.Rejestr_Zapisz("COM_Port", Me.TextBox_Port_COM.Text)
        JK_Rejestry.Rejestr_Zapisz("COM_Parzystosc", Me.ComboBox_Parzystosc_COM.Text)
        JK_Rejestry.Rejestr_Zapisz("COM_Bit_Danych", Me.ComboBox_Bit_Danych_COM.Text)
        JK_Rejestry.Rejestr_Zapisz("COM_Bit_Stop", Me.ComboBox_Bit_Stop_COM.Text)
        JK_Rejestry.Rejestr_Zapisz("COM_Szybkosc", Me.ComboBox_Szybkosc_COM.Text)
        JK_Rejestry.Rejestr_Zapisz("Czy_Optima", Me.RadioButton_Optima.Checked)
        JK_Rejestry.Rejestr_Zapisz("Czy_CRM", Me.CheckBox_CRM.Checked)
        ' SelectedValue is Nothing when the combo is unbound or nothing is selected, and that is
        ' what gets stored.
        JK_Rejestry.Rejestr_Zapisz("CRM_Numeracja", Me.ComboBox_CRM_Numeracja.SelectedValue)

        Me.Close()
    End Sub

    Private Sub CheckBox_CRM_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_CRM.CheckedChanged
        If Me.CheckBox_CRM.Checked Then
            Me.Panel_CRM.Enabled = True
            If Me.RadioButton_Optima.Checked Then
                ' Rows of CDN.DokDefinicje with DDf_Klasa=700 are shown as "Symbol - Nazwa", keyed
                ' by DDf_DDfID.
                Me.ComboBox_CRM_Numeracja.DataSource = Tabela_Select("*, (DDf_Symbol + ' - ' + DDf_Nazwa) as numer", "CDN.DokDefinicje", "DDf_Klasa=700", "", False)
                Me.ComboBox_CRM_Numeracja.DisplayMember = "numer"
                Me.ComboBox_CRM_Numeracja.ValueMember = "DDf_DDfID"
            Else
                ' Without Optima there is no definition list, so the combo is emptied.
                Me.ComboBox_CRM_Numeracja.DataSource = Nothing
            End If
        Else
            ' Unchecking only disables the panel. The combo keeps its binding and selection.
            Me.Panel_CRM.Enabled = False
        End If
    End Sub

End Class
