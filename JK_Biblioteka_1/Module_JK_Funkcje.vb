Imports System.Security.Cryptography
Imports System.Text

Public Module Module_JK_Funkcje

    ' Połączenie z bazą, używane przez Module_JK_Tabele.
    Friend _Polaczenie As SqlConnection

    ''' <summary>
    ''' Source of the AES key in JK_Kr; changing it leaves every stored password and licence
    ''' unreadable.
    ''' </summary>
    Private Const _Fraza As String = "JK_Biblioteka_1 / klucz ustawień"

    ' ===================================================================================================================================================
    ' Połączenie z serwerem SQL wg ustawień w rejestrze; Tag formy: True gdy się udało, False gdy nie
    ' ===================================================================================================================================================
    Public Sub Ustal_Connection(ByVal _Forma As Form)
        ' False first, so every early exit and failure leaves False; only a successful Open sets
        ' True.
        _Forma.Tag = False
        ' All four values must exist; the first missing one is named in the message and nothing is
        ' opened.
        For Each _Nazwa In {"Serwer_Nazwa", "Serwer_Baza", "Serwer_Uzytkownik", "Serwer_Haslo"}
            If Not Rejestr_Czy_jest(_Nazwa) Then
                Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Brak ustawień połączenia z bazą danych.||Brakuje wartości " & _Nazwa & " w rejestrze.", "", "ICO_OK", "", "")
                Exit Sub
            End If
        Next
        Try
            Dim _Ustawienia As New SqlConnectionStringBuilder
            ' Rejestr_Odczytaj returns Object; these assignments convert it implicitly to String.
            _Ustawienia.DataSource = Rejestr_Odczytaj("Serwer_Nazwa")
            _Ustawienia.InitialCatalog = Rejestr_Odczytaj("Serwer_Baza")
            _Ustawienia.UserID = Rejestr_Odczytaj("Serwer_Uzytkownik")
            ' The stored password is kept as JK_Kr(…, True) output; a value that does not decrypt
            ' throws here and is reported like a failed connection.
            _Ustawienia.Password = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)
            ' The previous shared connection is disposed before being replaced, so repeated calls
            ' leave at most one open.
            If _Polaczenie IsNot Nothing Then _Polaczenie.Dispose()
            _Polaczenie = New SqlConnection(_Ustawienia.ConnectionString)
            _Polaczenie.Open()
            _Forma.Tag = True
        Catch ex As Exception
            ' With Nothing here, Polecenie in Module_JK_Tabele throws, so later queries report a
            ' missing connection.
            _Polaczenie = Nothing
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Nie udało się połączyć z bazą danych.||" & ex.Message, "", "ICO_OK", "", "")
        End Try
    End Sub

    ' ===================================================================================================================================================
    ' Szyfrowanie (True) / odszyfrowanie (False) zapisanych haseł: AES, klucz ze stałej frazy, tekst w Base64
    ' ===================================================================================================================================================
    Public Function JK_Kr(ByVal _Tekst As String, ByVal _Szyfruj As Boolean) As String
        ' Empty input returns "" in both directions, so an empty stored value decrypts to an empty
        ' password.
        If _Tekst = "" Then Return ""
        Using _Aes = Aes.Create(), _Sha = SHA256.Create(), _Md5 = MD5.Create()
            ' SHA-256 gives 32 bytes, so AES runs with a 256-bit key.
            _Aes.Key = _Sha.ComputeHash(Encoding.UTF8.GetBytes(_Fraza))
            ' MD5 yields 16 bytes, exactly the AES block size an IV needs.
            _Aes.IV = _Md5.ComputeHash(_Aes.Key)     ' stały wektor: ten sam tekst daje ten sam szyfr
            If _Szyfruj Then
                Dim _Bajty = Encoding.UTF8.GetBytes(_Tekst)
                ' Default CBC with PKCS7 padding: e.g. 5 UTF-8 bytes become one 16-byte block, 24
                ' Base64 characters.
                Return Convert.ToBase64String(_Aes.CreateEncryptor().TransformFinalBlock(_Bajty, 0, _Bajty.Length))
            Else
                Dim _Bajty = Convert.FromBase64String(_Tekst)
                ' Text that is not Base64 or was made with another key throws here; callers catch
                ' it, as Ustal_Connection does.
                Return Encoding.UTF8.GetString(_Aes.CreateDecryptor().TransformFinalBlock(_Bajty, 0, _Bajty.Length))
            End If
        End Using
    End Function

    Public Function JK_Null(ByVal _Wartosc As Object, ByVal _Domyslna As Object) As Object
        ' Both Nothing and DBNull from a database read map to _Domyslna.
        If _Wartosc Is Nothing OrElse IsDBNull(_Wartosc) Then Return _Domyslna
        Return _Wartosc
    End Function

    ' ===================================================================================================================================================
    ' Licencja: bez klucza tej instalacji w wartości "Licencja" program działa jako wersja demo
    ' ===================================================================================================================================================
    Public Function JK_Czy_Demo() As Boolean
        ' Missing values become ""; assigning to String converts the Object.
        Dim _Baza As String = JK_Null(Rejestr_Odczytaj("Serwer_Baza"), "")
        Dim _Licencja As String = JK_Null(Rejestr_Odczytaj("Licencja"), "")
        ' The licence must equal the encrypted upper-cased database name, so "cdn_firma" and
        ' "CDN_FIRMA" share one key; no database name always means demo.
        Return _Baza = "" OrElse _Licencja <> JK_Kr(UCase(_Baza), True)
    End Function

End Module
