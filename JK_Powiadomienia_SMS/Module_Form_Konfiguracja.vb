' Keeps a shared progress object for the configuration form and fills its reply grid from
' dbo.JK_SMS_O.
Imports JK_Biblioteka_1
Imports JK_Biblioteka_1.Module_JK_Tabele

Module Module_Form_Konfiguracja
    'Kontrolki formularza -> Form_Konfiguracja

    Public Form_Konfiguracja_Progress As New JK_Progres

    Sub Wczytaj_Odpowiedzi()
        ' Assigning DataSource replaces the grid's previous binding, so calling this again reloads
        ' the rows.
        Form_Konfiguracja.DGV_Odpowiedz.DataSource = Tabela_Select("*", "dbo.JK_SMS_O", "", "", False)
    End Sub

End Module
