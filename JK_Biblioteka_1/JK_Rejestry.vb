Imports Microsoft.Win32

' Ustawienia programu w HKEY_CURRENT_USER\Software\JK\<nazwa produktu>.
Public Module JK_Rejestry

    Private Function Klucz() As String
        Return "Software\JK\" & Application.ProductName
    End Function

    Public Function Rejestr_Czy_jest(ByVal _Nazwa As String) As Boolean
        Using _Klucz = Registry.CurrentUser.OpenSubKey(Klucz())
            Return _Klucz IsNot Nothing AndAlso _Klucz.GetValue(_Nazwa) IsNot Nothing
        End Using
    End Function

    ' Zwraca wartość tak, jak jest zapisana (np. Boolean wraca jako "True"), Nothing gdy jej brak.
    Public Function Rejestr_Odczytaj(ByVal _Nazwa As String) As Object
        Using _Klucz = Registry.CurrentUser.OpenSubKey(Klucz())
            If _Klucz Is Nothing Then Return Nothing
            Return _Klucz.GetValue(_Nazwa)
        End Using
    End Function

    ' Zapis Nothing usuwa wartość.
    Public Sub Rejestr_Zapisz(ByVal _Nazwa As String, ByVal _Wartosc As Object)
        Using _Klucz = Registry.CurrentUser.CreateSubKey(Klucz())
            If _Wartosc Is Nothing Then
                _Klucz.DeleteValue(_Nazwa, False)
            Else
                _Klucz.SetValue(_Nazwa, _Wartosc)
            End If
        End Using
    End Sub

End Module
