' Creates one contact entry linked to a contractor through the CDNBase COM objects and saves it to
' the database. Generuj_Dokument runs the steps in order: LogowanieAutomatyczne logs in and opens
' a session, Dodaj_Pozycje fills a new contact, Zapis_Sesji saves the session, and Wylogowanie
' unlocks and releases the application. The steps pass state only through the public module
' fields, so each step needs the fields set by the step before it.
Imports CDNBase
Imports JK_Biblioteka_1.Module_JK_Funkcje
Imports JK_Biblioteka_1.JK_Rejestry
Imports CDNHeal
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports JK_Biblioteka_1.Form_Komunikat_Module

Module GenerujDokumenty

    ''' <summary>
    ''' LogowanieAutomatyczne sets this and Wylogowanie clears it. The login, the session and the
    ''' collections below all come from it.
    ''' </summary>
    Public Application As Application
    Public Login As ILogin
    Public Sesja As AdoSession
    Public Kontrahenci As ICollection
    Public Kontrahent As IKontrahent
    Public Kontakty As OP_CCRMLib.Kontakty
    Public Kontakt As OP_CCRMLib.Kontakt

    Public Sub LogowanieAutomatyczne()
        Ustaw_Opis("Logowanie do Opt!my...")
        Dim UZYTKOWNIK, HASLO, BAZA As String
        UZYTKOWNIK = Rejestr_Odczytaj("Nakladka_Operator")
        HASLO = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"), False)
        ' The stored database name loses its "CDN_" prefix before login, e.g. "CDN_Firma" becomes
        ' "Firma".
        BAZA = Replace(Rejestr_Odczytaj("Serwer_Baza"), "CDN_", "")
        Application = New Application

        ' The working directory moves to the install folder before LockApp and Login run. If
        ' neither folder exists, it stays unchanged.
        If DirectoryExists("C:\Program Files\CDN OPT!MA") = True Then
            Environment.CurrentDirectory = "C:\Program Files\CDN OPT!MA"
            My.Computer.FileSystem.CurrentDirectory = "C:\Program Files\CDN OPT!MA"
        ElseIf DirectoryExists("C:\Program Files (x86)\CDN OPT!MA") = True Then
            Environment.CurrentDirectory = "C:\Program Files (x86)\CDN OPT!MA"
            My.Computer.FileSystem.CurrentDirectory = "C:\Program Files (x86)\CDN OPT!MA"
        End If

        Application.LockApp(513, 5000)
        Login = Application.Login(UZYTKOWNIK, HASLO, BAZA)
        Ustaw_Opis("Otwieram sesję...")
        Sesja = Login.CreateSession

        Kontakty = Sesja.CreateObject("CDN.KONTAKTY")
        Kontrahenci = Sesja.CreateObject("CDN.Kontrahenci")

        Ustaw_Opis("Otworzyłem sesję.")
    End Sub

    Public Sub Dodaj_Pozycje(ByVal _ID_Wiadomosci As Integer, ByVal _Numeracja As Integer, _
    ByVal _Kontrahent As Integer, ByVal _Temat As String, ByVal _Opis As String, ByVal _Czy_Pytanie As Boolean)
        ' Finds the contractor with a filter string, e.g. _Kontrahent = 42 gives "Knt_KntID='42'".
        Kontrahent = Kontrahenci("Knt_KntID='" & CStr(_Kontrahent) & "'")

        ' The new contact copies the contractor's subject type and ID. It reaches the database
        ' only when Zapis_Sesji saves the session.
        Kontakt = Kontakty.AddNew
        Kontakt.PodmiotTyp = Kontrahent.PodmiotTyp
        Kontakt.PodID = Kontrahent.ID
        Kontakt.Temat = _Temat
        Kontakt.Opis = _Opis
    End Sub


    Public Sub Zapis_Sesji()
        Ustaw_Opis("Zapisuję do bazy...")
        Sesja.Save()
        Ustaw_Opis("Zapisano do bazy.")
    End Sub

    Public Sub Wylogowanie()
        Ustaw_Opis("Wylogowanie z Opt!my...")
        Login = Nothing
        Application.UnlockApp()
        Application = Nothing
        Ustaw_Opis("Wylogowano z Opt!my.")
    End Sub

    Public Sub Generuj_Dokument(ByVal _ID_Wiadomosci As Integer, ByVal _Numeracja As Integer, _
    ByVal _Kontrahent As Integer, ByVal _Temat As String, ByVal _Opis As String, ByVal _Czy_Pytanie As Boolean)
        Try
            LogowanieAutomatyczne()
            Dodaj_Pozycje(_ID_Wiadomosci, _Numeracja, _Kontrahent, _Temat, _Opis, _Czy_Pytanie)
            Zapis_Sesji()
        Catch ex As Exception
            ' Uses the inner exception's message when there is one, else the outer message, for
            ' both the status text and the message box.
            If IsNothing(ex.InnerException) = False Then
                Ustaw_Opis("Błąd: " & ex.InnerException.Message)
                Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.InnerException.Message, "", "ICO_OK", "", "")
            Else
                Ustaw_Opis("Błąd: " & ex.Message)
                Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.Message, "", "ICO_OK", "", "")
            End If
        End Try

        ' Logout runs in its own Try after any failure above, so an unlock is still attempted when
        ' login or saving failed. Errors during logout are ignored.
        Try
            Wylogowanie()
        Catch ex As Exception
        End Try

    End Sub

End Module
