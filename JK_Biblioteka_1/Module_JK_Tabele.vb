' Zapytania na połączeniu z Ustal_Connection. Błąd SQL jest pokazywany, a funkcja zwraca pusty wynik, żeby program szedł dalej.
Public Module Module_JK_Tabele

    Public Function Tabela_Select(ByVal _Kolumny As String, ByVal _Tabela As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Pokaz_SQL As Boolean) As DataTable
        ' Parts are joined as given, so columns, condition and sorting must already be valid SQL
        ' text.
        Dim _SQL As String = "SELECT " & _Kolumny & " FROM " & _Tabela
        If _Warunek <> "" Then _SQL &= " WHERE " & _Warunek
        If _Sortowanie <> "" Then _SQL &= " ORDER BY " & _Sortowanie
        Try
            Dim _Wynik As New DataTable
            Using _Adapter As New SqlDataAdapter(Polecenie(_SQL))
                _Adapter.Fill(_Wynik)
            End Using
            Return _Wynik
        Catch ex As Exception
            Pokaz_Blad(ex, _SQL, _Pokaz_SQL)
            ' On error the result has no rows and no columns.
            Return New DataTable
        End Try
    End Function

    ' Zwraca kolumnę ID ostatniego (wg kolumny sortowania) wiersza, czyli dodanego.
    Public Function Tabela_Insert(ByVal _Tabela As String, ByVal _Kolumny As String, ByVal _Wartosci As String, ByVal _Kolumna_ID As String, ByVal _Kolumna_Sortowania As String, ByVal _Pokaz_SQL As Boolean) As Integer
        Dim _SQL As String = "INSERT INTO " & _Tabela & " (" & _Kolumny & ") VALUES (" & _Wartosci & ")"
        Try
            Polecenie(_SQL).ExecuteNonQuery()
            ' The ID is the top row by the sort column descending, so it is the inserted row only
            ' when that column grows with each insert.
            _SQL = "SELECT TOP 1 " & _Kolumna_ID & " FROM " & _Tabela & " ORDER BY " & _Kolumna_Sortowania & " DESC"
            ' An empty table or NULL ID gives 0 through JK_Null.
            Return CInt(JK_Null(Polecenie(_SQL).ExecuteScalar(), 0))
        Catch ex As Exception
            Pokaz_Blad(ex, _SQL, _Pokaz_SQL)
            ' 0 also comes back when the insert succeeded but the ID query failed.
            Return 0
        End Try
    End Function

    Public Sub Tabela_WykonajPolecenie(ByVal _SQL As String, ByVal _Pokaz_SQL As Boolean)
        Try
            Polecenie(_SQL).ExecuteNonQuery()
        Catch ex As Exception
            Pokaz_Blad(ex, _SQL, _Pokaz_SQL)
        End Try
    End Sub

    Private Function Polecenie(ByVal _SQL As String) As SqlCommand
        ' Throwing lets the callers' Catch show this like any SQL error.
        If _Polaczenie Is Nothing Then Throw New InvalidOperationException("Brak połączenia z bazą danych.")
        Return New SqlCommand(_SQL, _Polaczenie)
    End Function

    Private Sub Pokaz_Blad(ByVal ex As Exception, ByVal _SQL As String, ByVal _Pokaz_SQL As Boolean)
        ' With _Pokaz_SQL the statement follows the message after an empty line.
        Komunikat("Czerwone", "ICO_Uwaga", "Błąd", ex.Message & If(_Pokaz_SQL, "||" & _SQL, ""), "", "ICO_OK", "", "")
    End Sub

End Module
