Imports System.Reflection

Public Module Module_JK_Update

    ' ===================================================================================================================================================
    ' Porównanie wersji programu z wersją zapisaną w pliku wskazanym w rejestrze ("Aktualizacje")
    ' ===================================================================================================================================================
    Public Sub Sprawdz_Aktualizacje()
        Dim _Obecna As Version = Pelna(Wersja_Programu())
        Dim _Dostepna As Version
        Try
            ' Throwing here routes a missing value into the same message as a failed read.
            If Not Rejestr_Czy_jest("Aktualizacje") Then Throw New Exception("Brak wartości Aktualizacje w rejestrze.")
            ' The registry value is a file path; only its first line is trimmed and parsed, so an
            ' empty file or bad text fails here.
            _Dostepna = Pelna(New Version(Trim(IO.File.ReadAllLines(Rejestr_Odczytaj("Aktualizacje"))(0))))
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Aktualizacje", "Nie można sprawdzić aktualizacji.||" & ex.Message, "", "ICO_OK", "", "")
            Exit Sub
        End Try

        If _Dostepna > _Obecna Then
            Komunikat("Zielone", "ICO_Informacja", "Aktualizacje", "Dostępna jest nowsza wersja programu: " & _Dostepna.ToString & "|Zainstalowana wersja: " & _Obecna.ToString, "", "ICO_OK", "", "")
        ElseIf _Dostepna < _Obecna Then
            Komunikat("", "ICO_Informacja", "Aktualizacje", "Zainstalowana wersja programu (" & _Obecna.ToString & ") jest nowsza|niż wersja w aktualizacjach (" & _Dostepna.ToString & ").", "", "ICO_OK", "", "")
        Else
            Komunikat("Zielone", "ICO_Informacja", "Aktualizacje", "Program jest aktualny (wersja " & _Obecna.ToString & ").", "", "ICO_OK", "", "")
        End If
    End Sub

    ' Wersja programu (assembly uruchomionego exe).
    Friend Function Wersja_Programu() As Version
        ' The version comes from the running exe, not from this library.
        Return Assembly.GetEntryAssembly().GetName().Version
    End Function

    ' "1.2" jako 1.2.0.0, żeby porównanie nie zależało od liczby części.
    Private Function Pelna(ByVal _Wersja As Version) As Version
        Return New Version(_Wersja.Major, _Wersja.Minor, Math.Max(_Wersja.Build, 0), Math.Max(_Wersja.Revision, 0))
    End Function

End Module
