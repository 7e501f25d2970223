Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

' The tests' surroundings. test.sh starts the stand-ins and hands them over in environment variables:
' JK_SQL (the SQL Server stand-in), JK_MODEM and JK_MODEM2 (two GSM modem stand-ins, each with its
' .inbox and .outbox file), ERP_KONTAKTY (the file of the ERP stand-in's CRM contacts) and HOME (so
' the registry is the tests' own). All forms live on one UI thread, where a timer closes every
' Komunikat and keeps its text in Komunikaty.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Srodowisko

    Public ReadOnly Modem As String = Environment.GetEnvironmentVariable("JK_MODEM")
    Public ReadOnly Modem2 As String = Environment.GetEnvironmentVariable("JK_MODEM2")
    Public ReadOnly Kontakty_CRM As String = Environment.GetEnvironmentVariable("ERP_KONTAKTY")
    Public ReadOnly Komunikaty As New List(Of String)

    Private ReadOnly Zadania As New BlockingCollection(Of Action)
    Private ReadOnly Watek_UI As Thread = Uruchom_Watek_UI()

    Private Function Uruchom_Watek_UI() As Thread
        Dim _Watek As New Thread(Sub()
                                     Dim _Zamykanie As New System.Windows.Forms.Timer With {.Interval = 100}
                                     AddHandler _Zamykanie.Tick, AddressOf Zamknij_Komunikat
                                     _Zamykanie.Start()
                                     For Each _Zadanie In Zadania.GetConsumingEnumerable()
                                         _Zadanie()
                                     Next
                                 End Sub)
        _Watek.IsBackground = True
        _Watek.SetApartmentState(ApartmentState.STA)
        _Watek.Start()
        Return _Watek
    End Function

    Private Sub Zamknij_Komunikat(ByVal sender As Object, ByVal e As EventArgs)
        Dim _Forma As Form = Application.OpenForms("Form_Komunikat")
        If _Forma Is Nothing Then Exit Sub
        Komunikaty.Add(_Forma.Controls.Find("Label_Tekst", True)(0).Text)
        CType(_Forma.Controls.Find("ICO_OK", True)(0), Button).PerformClick()
    End Sub

    ' Runs a test's body on the UI thread and hands back its failure.
    Public Sub Na_UI(ByVal _Akcja As Action)
        Dim _Blad As ExceptionDispatchInfo = Nothing
        Using _Gotowe As New ManualResetEventSlim
            Zadania.Add(Sub()
                            Try
                                _Akcja()
                            Catch ex As Exception
                                _Blad = ExceptionDispatchInfo.Capture(ex)
                            End Try
                            _Gotowe.Set()
                        End Sub)
            _Gotowe.Wait()
        End Using
        If _Blad IsNot Nothing Then _Blad.Throw()
    End Sub

    ' The registry as an installation that points at the stand-ins has it; empty modem files.
    Public Sub Przygotuj()
        Rejestr_Zapisz("Serwer_Nazwa", Environment.GetEnvironmentVariable("JK_SQL"))
        Rejestr_Zapisz("Serwer_Baza", "CDN_Firma")
        Rejestr_Zapisz("Serwer_Uzytkownik", "sa")
        Rejestr_Zapisz("Serwer_Haslo", JK_Kr("haslo", True))
        Rejestr_Zapisz("COM_Port", Modem)
        Rejestr_Zapisz("COM_Bit_Danych", "8")
        Rejestr_Zapisz("COM_Bit_Stop", "1")
        Rejestr_Zapisz("COM_Parzystosc", "Brak")
        Rejestr_Zapisz("COM_Szybkosc", "9600")
        Rejestr_Zapisz("Czy_Optima", True)
        Rejestr_Zapisz("Czy_CRM", False)
        Rejestr_Zapisz("Licencja", Nothing)
        For Each _Plik In {Modem & ".inbox", Modem & ".outbox", Modem2 & ".outbox", Kontakty_CRM}
            File.WriteAllText(_Plik, "")
        Next
        Komunikaty.Clear()
    End Sub

    ' A new main form through the program's default instance (constructor, Load), its timer stopped,
    ' over empty tables; _Ustaw changes the registry before.
    Public Function Forma(Optional ByVal _Ustaw As Action = Nothing) As Form_Powiadomienia_SMS
        JK_Powiadomienia_SMS.My.MyProject.Forms.Form_Powiadomienia_SMS = Nothing
        _Blad_Portu = False
        Przygotuj()
        If _Ustaw IsNot Nothing Then _Ustaw()
        Dim _Forma As Form_Powiadomienia_SMS = JK_Powiadomienia_SMS.My.MyProject.Forms.Form_Powiadomienia_SMS
        _Forma.Show()
        _Forma.Timer1.Enabled = False
        Tabela_WykonajPolecenie("delete from dbo.JK_SMS_Z", False)
        Tabela_WykonajPolecenie("delete from dbo.JK_SMS_O", False)
        Tabela_WykonajPolecenie("delete from CDN.Kontrahenci", False)
        Return _Forma
    End Function

    Public Sub Dodaj_SMS(ByVal _Numer As String, ByVal _Tekst As String)
        File.AppendAllText(Modem & ".inbox", _Numer & " " & _Tekst & vbLf)
    End Sub

    ' Runs _Akcja while _Plik can't be written (a folder stands in its place), then leaves it empty.
    Public Sub Bez_Zapisu(ByVal _Plik As String, ByVal _Akcja As Action)
        File.Delete(_Plik)
        Directory.CreateDirectory(_Plik)
        Try
            _Akcja()
        Finally
            Directory.Delete(_Plik)
            File.WriteAllText(_Plik, "")
        End Try
    End Sub

    Public Function Wyslane(Optional ByVal _Modem As String = Nothing) As String()
        Return File.ReadAllLines(If(_Modem, Modem) & ".outbox")
    End Function

    ' A row of dbo.JK_SMS_Z as Rozkoduj_SMS and the later steps leave it.
    Public Function Dodaj_Wiersz(ByVal _Telefon As String, ByVal _Pytanie As String, ByVal _KntID As Integer, ByVal _Odpowiedz As String) As Integer
        Return Tabela_Insert("dbo.JK_SMS_Z", "SMS_Z_Telefon, SMS_Z_Tel_Rozp, SMS_Z_Data, SMS_Z_Pytanie, SMS_Z_Rozpoznane, SMS_Z_Odpowiedz, SMS_Z_Wyslane, SMS_Z_KntID, SMS_Z_CRM_O, SMS_Z_CRM_W",
                      "'" & _Telefon & "'," & If(_KntID <> 0, 1, 0) & ",'26/12/15,10:00:00+04','" & _Pytanie & "'," & If(_Odpowiedz <> "", 1, 0) & ",'" & _Odpowiedz & "',0," & _KntID & ",0,0", "SMS_Z_ID", "SMS_Z_ID", False)
    End Function

    Public Sub Dodaj_Kontrahenta()
        Tabela_WykonajPolecenie("insert into CDN.Kontrahenci (Knt_KntID, Knt_Nazwa1, Knt_Nazwa2, Knt_Nazwa3, Knt_Telefon1, Knt_Telefon2) values (42,'Firma','Jan','Kowalski','+48221234567','+48600100200')", False)
    End Sub

    Public Function Wiersze(ByVal _Warunek As String) As DataRowCollection
        Return Tabela_Select("*", "dbo.JK_SMS_Z", _Warunek, "SMS_Z_ID", False).Rows
    End Function

End Module
