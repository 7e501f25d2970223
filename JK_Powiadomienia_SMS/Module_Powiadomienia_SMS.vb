Imports JK_Biblioteka_1
Imports JK_Biblioteka_1.module_jk_progres

''' <summary>
''' The module runs the SMS question-and-answer cycle over a modem on one shared serial port. Rows
''' in dbo.JK_SMS_Z move through flags in this order: Odczytaj_SMSy fills pom_ListBox1, Rozkoduj_SMS
''' inserts rows with every flag at 0, Rozpoznaj_Telefony sets SMS_Z_Tel_Rozp, Rozpoznaj_Pytania
''' sets SMS_Z_Rozpoznane and the answer, and Wyslij_Odpowiedzi sets SMS_Z_Wyslane. Each step
''' selects only rows that the earlier step has flagged, so calling them out of order just leaves
''' rows waiting.
''' </summary>
Module Module_Powiadomienia_SMS

    ''' <summary>
    ''' Holds raw message blocks between Odczytaj_SMSy, which clears and fills it, and Rozkoduj_SMS,
    ''' which reads it. It is never shown on screen.
    ''' </summary>
    Private pom_ListBox1 As New ListBox

    ''' <summary>
    ''' The contractor table name. It and the column names below are spliced unquoted into SQL text,
    ''' so they must be valid identifiers for the joins in Wczytaj_Pytania and Rozpoznaj_Telefony.
    ''' </summary>
    Public _Tabela As String = ""
    Public _Telefon1 As String = ""
    Public _Telefon2 As String = ""
    Public _Nazwa1 As String = ""
    Public _Nazwa2 As String = ""
    Public _Nazwa3 As String = ""

    ''' <summary>
    ''' Column name of the contractor key. Rozpoznaj_Telefony also uses it as the alias it reads
    ''' back from each row.
    ''' </summary>
    Public _KNTID As String = ""
    Public _Czy_Optima As Boolean = False
    ''' <summary>
    ''' When False, both CRM document routines return at once.
    ''' </summary>
    Public _Czy_CRM As Boolean = False
    ''' <summary>
    ''' Passed unchanged as the numbering argument of every Generuj_Dokument call.
    ''' </summary>
    Public _Numeracja_CRM As Integer = 0

    ''' <summary>
    ''' When True, most routines here exit before touching the port or the database.
    ''' Wczytaj_Pytania, the CRM routines and Ustaw_Opis do not check it.
    ''' </summary>
    Public _Blad_Portu As Boolean = False

    ''' <summary>
    ''' Shared by every routine. Each one closes and reopens it before use, so leftover state from
    ''' an earlier call is discarded.
    ''' </summary>
    Public _SerialPort As New System.IO.Ports.SerialPort

    Public Form_Powiadomienia_SMS_Progress As New JK_Progres


    ' ===================================================================================================================================================
    ' Wysłane odpowiedzi
    ' ===================================================================================================================================================
    Public Sub Wyslij_Odpowiedzi()

        ' --- Jeżeli port na komputerze jest zajęty ... 

        If _Blad_Portu = True Then Exit Sub

        ' --- Wysłane powiadomienia ...

        If Form_Powiadomienia_SMS.TSB_W.Checked = True Then

            ' Any port or database exception ends the whole batch. Rows not yet reached keep
            ' SMS_Z_Wyslane=0 and are picked up on the next call.
            Try

                ' Only rows with a known sender and a matched answer that have not been sent yet.
                Dim Tabela As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("*", "dbo.JK_SMS_Z", "SMS_Z_Wyslane=0 and SMS_Z_Tel_Rozp=1 and SMS_Z_Rozpoznane=1", "", False)


                If Tabela.Rows.Count > 0 Then


                    ' The label is set on Form_Konfiguracja_Progress, and that is the form hidden
                    ' after the loop.
                    Form_Konfiguracja_Progress.Label.Text = "Wysyłanie odpowiedzi..."
                    Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Wysyłanie odpowiedzi..."
                    JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Konfiguracja_Progress)

                    ' Each message repeats the full AT sequence on a freshly opened port. There is
                    ' no reply handshake, so the fixed sleeps give the modem time to process each
                    ' command.
                    For Each Wiersz As DataRow In Tabela.Rows
                        Dim readserial As String

                        If _SerialPort.IsOpen Then _SerialPort.Close()
                        _SerialPort.Open()
                        _SerialPort.DiscardInBuffer()
                        _SerialPort.DiscardOutBuffer()

                        ' The plain AT checks the modem. AT+CMGF=1 then switches it to text mode,
                        ' so the body can be sent as plain characters.
                        _SerialPort.Write("AT" & vbCrLf)
                        System.Threading.Thread.Sleep(500)
                        Form_Konfiguracja_Progress.Refresh()

                        _SerialPort.Write("AT+CMGF=1" & vbCrLf)
                        System.Threading.Thread.Sleep(500)
                        Form_Konfiguracja_Progress.Refresh()

                        ' AT+CMGS opens a message to this number. The modem then takes the next
                        ' written text as the message body.
                        _SerialPort.Write("AT+CMGS= " & Chr(34) & Wiersz("SMS_Z_Telefon") & Chr(34) & vbCrLf)
                        System.Threading.Thread.Sleep(500)
                        Form_Konfiguracja_Progress.Refresh()

                        ' The body is cut to its first 160 characters. Chr(26), Ctrl-Z, ends the
                        ' body and tells the modem to send it.
                        _SerialPort.Write(Mid(Wiersz("SMS_Z_Odpowiedz"), 1, 160) & Chr(26) & vbCrLf)

                        System.Threading.Thread.Sleep(1000)

                        ' The reply is read 1 second after the body. The 5 second pause that
                        ' follows spaces out consecutive messages.
                        readserial = _SerialPort.ReadExisting()

                        System.Threading.Thread.Sleep(5000)

                        ' A send counts as successful only if "OK" appears in the last 11
                        ' characters of the reply. Otherwise the row stays unsent and is retried
                        ' on a later call.
                        If InStrRev(Right(readserial, 11), "OK") = 0 Then Continue For

                        ' The flag is written before the CRM step, so a CRM failure does not cause
                        ' the SMS to be sent again.
                        Tabela_WykonajPolecenie("update dbo.JK_SMS_Z set SMS_Z_Wyslane=1 where SMS_Z_ID=" & Wiersz("SMS_Z_ID"), False)

                        Dodaj_Dokument_CRM_W(Wiersz("SMS_Z_ID"))

                    Next

                End If
            Catch ex As Exception

                ' The error message is split by the "||" separator that Komunikat receives.
                Komunikat("Czerwone", "ICO_Uwaga", "Informacja", "Nie udało się wysłać SMS-a.||" & ex.Message, "", "ICO_OK", "", "")

            End Try

        End If

        ' Reached whether or not sending is enabled, so the list below is refreshed after every
        ' call that passes the port check.
        JK_Progres_Ukryj(Form_Konfiguracja_Progress)

        ' Refreshes the grid so the new SMS_Z_Wyslane values show up.
        Wczytaj_Pytania()

    End Sub


    ' ===================================================================================================================================================
    ' Odczytanie SMS-ów pytań
    ' ===================================================================================================================================================
    Public Sub Wczytaj_Pytania()

        ' Rebuilds the question grid and keeps the selected row position across the reload.
        Form_Powiadomienia_SMS_Progress.Label.Text = "Odświeżanie listy..."
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Odświeżanie listy..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)


        ' The selected row is remembered by index, not by ID. After the reload, the same position
        ' is selected even if the rows have shifted.
        Dim Wybrany As Integer = 0

        If Form_Powiadomienia_SMS.DGV_Pytania.SelectedRows.Count > 0 Then Wybrany = Form_Powiadomienia_SMS.DGV_Pytania.SelectedRows(0).Index


        ' With automatic columns off, only the designer-defined columns appear. The extra query
        ' columns stay reachable through each column's DataPropertyName.
        Form_Powiadomienia_SMS.DGV_Pytania.AutoGenerateColumns = False

        ' Each message is left-joined to the contractor whose first or second phone column equals
        ' the sender. Messages with an empty phone never match. KNTID is the contractor key and
        ' Kontrahent is the three name columns trimmed and joined by spaces. A sender that matches
        ' several contractor rows appears once per match.
        Form_Powiadomienia_SMS.DGV_Pytania.DataSource = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("JK_SMS_Z.*," & "(" & _Tabela & "." & _KNTID & ") as KNTID , " & "(RTRIM(" & _Tabela & "." & _Nazwa1 & ") + ' ' + RTRIM(" & _Tabela & "." & _Nazwa2 & ") + ' ' + RTRIM(" & _Tabela & "." & _Nazwa3 & ") ) as Kontrahent", "JK_SMS_Z LEFT OUTER JOIN " & _Tabela & " ON ((JK_SMS_Z.SMS_Z_Telefon = " & _Tabela & "." & _Telefon1 & " OR JK_SMS_Z.SMS_Z_Telefon = " & _Tabela & "." & _Telefon2 & ") and (JK_SMS_Z.SMS_Z_Telefon<>''))", "", "", False)

        Form_Powiadomienia_SMS.DGV_Pytania.ClearSelection()

        If Form_Powiadomienia_SMS.DGV_Pytania.Rows.Count > 0 Then
            ' Only an index above 0 is re-selected. If the first row was selected, the grid is
            ' left with no selection after ClearSelection.
            If Wybrany > 0 Then Form_Powiadomienia_SMS.DGV_Pytania.Rows(Wybrany).Selected = True
        End If

        ' --- Pozamykaj pomocnicze formularze oczekiwania ...

        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: czuwanie..."

    End Sub

    ' ===================================================================================================================================================
    ' Rozpoznanie odczytanych pytań
    ' ===================================================================================================================================================
    Public Sub Rozpoznaj_Pytania()

        ' --- Jeżeli port na komputerze jest zajęty ... 

        If _Blad_Portu = True Then Exit Sub

        ' --- Informacja w pasku ...

        Form_Powiadomienia_SMS_Progress.Label.Text = "Rozpoznawanie pytań..."
        ' Fills in answers for messages whose sender is known but whose question has not been
        ' matched yet.
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Rozpoznawanie pytań..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)


        ' The JOIN only adds SMS_O_Odpowiedz to the row. The answer actually used comes from the
        ' per-row query below, which also requires the rule to be active.
        Dim Tabela1 As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("*, UPPER(JK_SMS_Z.SMS_Z_Pytanie) as SMS_Z_Pytanie, JK_SMS_O.SMS_O_Odpowiedz", "JK_SMS_O RIGHT OUTER JOIN JK_SMS_Z ON UPPER(JK_SMS_O.SMS_O_Pytanie) = UPPER(JK_SMS_Z.SMS_Z_Pytanie)", "(JK_SMS_Z.SMS_Z_Rozpoznane = 0) and (JK_SMS_Z.SMS_Z_Tel_Rozp = 1)", "", False)

        For Each Wiersz As DataRow In Tabela1.Rows
            Form_Powiadomienia_SMS_Progress.Refresh()

            ' Matching ignores case because both sides are upper-cased. Quotes in the question are
            ' doubled so the text stays inside the SQL literal.
            Dim Tabela2 As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("*", "dbo.JK_SMS_O", "UPPER(SMS_O_Pytanie)='" & Replace(UCase(Wiersz("SMS_Z_Pytanie")), "'", "''") & "' and SMS_O_Aktywne=1", "", False)

            Form_Powiadomienia_SMS_Progress.Refresh()

            ' With no active rule for the question, the row keeps SMS_Z_Rozpoznane=0 and is
            ' checked again on every call.
            If Tabela2.Rows.Count > 0 Then

                ' The stored answer is a SQL expression template. Placeholders are replaced with
                ' text, and the result is evaluated by the UPDATE below.
                Dim Odpowiedz As String = Tabela2.Rows(0)("SMS_O_Odpowiedz")

                ' @TABELA becomes the contractor table name, so a template can query that table.
                Odpowiedz = Replace(Odpowiedz, "@TABELA", _Tabela)
                ' The phone column is found through the grid column's DataPropertyName, so the
                ' grid binding and this query must name the same field. Quotes are doubled because
                ' the template is expected to place @TELEFON inside a SQL literal. The binary
                ' compare makes placeholder matching case-sensitive.
                Odpowiedz = Replace(Odpowiedz, "@TELEFON", Replace(CStr(Wiersz(Form_Powiadomienia_SMS.DGV_Pytania.Columns("DGV_Pytania_TELEFON").DataPropertyName)), "'", "''"), 1, , CompareMethod.Binary)
                ' @KNTID is inserted as raw text, without quoting.
                Odpowiedz = Replace(Odpowiedz, "@KNTID", Wiersz(Form_Powiadomienia_SMS.DGV_Pytania.Columns("DGV_Pytania_KNTID").DataPropertyName), 1, , CompareMethod.Binary)

                ' The template sits inside parentheses, so SQL Server evaluates it and stores the
                ' result as SMS_Z_Odpowiedz. If the template does not produce a valid expression,
                ' the command fails for that row.
                Tabela_WykonajPolecenie("update dbo.JK_SMS_Z set  SMS_Z_Rozpoznane=1, SMS_Z_Odpowiedz=(" & Odpowiedz & ")  where SMS_Z_ID=" & Wiersz("SMS_Z_ID"), False)

            End If

        Next Wiersz

        ' Hides the progress form once every row has been processed.
        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)

        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: czuwanie..."

    End Sub


    ' ===================================================================================================================================================
    ' Rozpoznanie numerów telefonów
    ' ===================================================================================================================================================
    Public Sub Rozpoznaj_Telefony()

        ' --- Jeżeli port na komputerze jest zajęty ... 

        If _Blad_Portu = True Then Exit Sub

        ' --- Informacja ...

        Form_Powiadomienia_SMS_Progress.Label.Text = "Rozpoznawanie nr telefonów..."
        ' Links each stored message to a contractor by phone number.
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Rozpoznawanie nr telefonów..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)

        ' The LEFT JOIN combined with "Nazwa1 IS NOT NULL" keeps only messages that found a
        ' contractor. Rows already marked are not excluded, so every call processes them again.
        Dim Tabela As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("JK_SMS_Z.SMS_Z_ID, " & _Tabela & "." & _KNTID & " as " & _KNTID, "JK_SMS_Z LEFT OUTER JOIN " & _Tabela & " ON ((JK_SMS_Z.SMS_Z_Telefon = " & _Tabela & "." & _Telefon1 & " OR JK_SMS_Z.SMS_Z_Telefon = " & _Tabela & "." & _Telefon2 & ") and (JK_SMS_Z.SMS_Z_Telefon<>''))", "(NOT (" & _Tabela & "." & _Nazwa1 & " IS NULL))", "", False)

        For Each Wiersz As DataRow In Tabela.Rows
            Form_Powiadomienia_SMS_Progress.Refresh()
            ' If a phone matches several contractor rows, each row runs its update. Whichever runs
            ' last decides SMS_Z_KntID.
            JK_Biblioteka_1.Module_JK_Tabele.Tabela_WykonajPolecenie("update dbo.JK_SMS_Z set SMS_Z_KntID=" & Wiersz(_KNTID) & ", SMS_Z_Tel_Rozp=1 where SMS_Z_ID=" & Wiersz("SMS_Z_ID"), False)
            ' Repeated calls do not create duplicate CRM documents, because Dodaj_Dokument_CRM_O
            ' only acts while SMS_Z_CRM_O=0.
            Dodaj_Dokument_CRM_O(Wiersz("SMS_Z_ID"))
        Next Wiersz

        ' Hides the progress form and returns the status bar to idle.
        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)

        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: czuwanie..."


    End Sub

    ' ===================================================================================================================================================
    ' Odczytanie SMS-ów z telefonu
    ' ===================================================================================================================================================
    Public Sub Odczytaj_SMSy()

        ' --- Jeżeli port na komputerze jest zajęty ... 

        If _Blad_Portu = True Then Exit Sub


        ' --- Inicjacja portu Modemu ...

        Form_Powiadomienia_SMS_Progress.Label.Text = "Inicjacja telefonu ..."
        ' Reads the unread messages from the SIM card into pom_ListBox1 as one text block per
        ' message.
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Inicjacja telefonu ..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)

        ' Cleared first so Rozkoduj_SMS sees only the messages from this read.
        pom_ListBox1.Items.Clear()

        If _SerialPort.IsOpen Then _SerialPort.Close()
        ' Reopening and discarding both buffers removes replies left from earlier commands.
        _SerialPort.Open()

        _SerialPort.DiscardInBuffer()
        _SerialPort.DiscardOutBuffer()
        Form_Powiadomienia_SMS.Refresh()

        _SerialPort.Write("AT" & vbCrLf)
        System.Threading.Thread.Sleep(500)

        _SerialPort.Write("AT+CMGF=1" & vbCrLf)
        System.Threading.Thread.Sleep(500)

        ' AT+CPMS="SM" selects SIM storage for the list and delete commands that follow.
        _SerialPort.Write("AT+CPMS=" & Chr(34) & "SM" & Chr(34) & vbCrLf)
        System.Threading.Thread.Sleep(500)

        ' Throws away the replies to the setup commands, so the buffer below holds only the
        ' listing.
        _SerialPort.ReadExisting()

        ' AT+CMGL="rec unread" lists unread messages. The modem treats the listed messages as read
        ' afterwards.
        _SerialPort.Write("AT+CMGL=" & Chr(34) & "rec unread" & Chr(34) & vbCrLf)
        System.Threading.Thread.Sleep(500)


        ' --- Odczyt odpowiedzi ...

        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
        Form_Powiadomienia_SMS_Progress.Label.Text = "Buforowanie danych ..."
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Buforowanie danych ..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)

        Dim Buffer As String = ""
        Dim Odczyt_Z_Bufora As String
        ' Reads in one-second steps and stops at the first read that returns nothing. Collection
        ' therefore ends after about one second with no new data.
        Do While True
            Odczyt_Z_Bufora = _SerialPort.ReadExisting
            Form_Powiadomienia_SMS_Progress.Refresh()
            System.Threading.Thread.Sleep(1000)
            If Odczyt_Z_Bufora <> "" Then
                Buffer = Buffer & Odczyt_Z_Bufora
            Else
                Exit Do
            End If
        Loop

        ' --- Problem po resecie telefonu ...

        If InStr(Buffer, "+CMGL:") = 0 Then Buffer = ""

        ' The port is closed before parsing. The delete step below opens it again on its own.
        _SerialPort.Close()


        ' --- Rozbicie na elementy ...

        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
        Form_Powiadomienia_SMS_Progress.Label.Text = "Odczyt SMS-ów ..."
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Odczyt SMS-ów ..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)

        ' False_Start is always 1 inside the loop, so each extracted block starts at the first
        ' character of the trimmed buffer.
        Dim False_Start As Integer = 0
        Dim Start As Integer = 0
        Dim Next_SMS As Integer = 0

        Start = InStr(Buffer, "+CMGL:")

        If Start > 0 Then

            ' Drops anything before the first "+CMGL:" header.
            Buffer = Mid(Buffer, Start)
            Do While True

                Start = InStr(Buffer, "+CMGL:")
                Buffer = Mid(Buffer, Start)

                False_Start = 1

                ' Finds the line break before the next header. For "+CMGL: 1…CRLF+CMGL: 2…",
                ' everything before that CRLF is one message, and the buffer then restarts at the
                ' CRLF.
                Next_SMS = InStr(Buffer, vbCrLf & "+CMGL:")

                If Next_SMS > False_Start Then
                    pom_ListBox1.Items.Add(Mid(Buffer, False_Start, Next_SMS - 1))
                    Buffer = Mid(Buffer, Next_SMS)
                Else
                    ' The last message ends at the CRLF before "OK". The reply has a blank line
                    ' there, so Next_SMS - 3 also drops the preceding CRLF. In "X CR LF CR LF OK",
                    ' Next_SMS is 4 and only "X" is kept.
                    Next_SMS = InStr(Buffer, vbCrLf & "OK")
                    If Next_SMS > 0 Then
                        pom_ListBox1.Items.Add(Mid(Buffer, False_Start, Next_SMS - 3))
                    Else
                        pom_ListBox1.Items.Add(Mid(Buffer, False_Start))
                    End If
                    Buffer = ""
                End If

                ' Once no header is left, the loop ends.
                If InStr(Buffer, "+CMGL:") = 0 Then Exit Do

            Loop

        End If

        If Buffer.Length <> 0 Then
            pom_ListBox1.Items.Add(Buffer)
        End If

        ' --- Czy kasować SMS-y ...

        If Form_Powiadomienia_SMS.TSB_K.Checked = True Then

            ' Deletion runs only when the toolbar option is checked, after the messages have been
            ' read.
            Form_Powiadomienia_SMS_Progress.Label.Text = "Kasowanie SMS-ów ..."
            Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Kasowanie SMS-ów ..."
            JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)

            If _SerialPort.IsOpen Then _SerialPort.Close()

            _SerialPort.Open()
            _SerialPort.Write("AT" & vbCrLf)
            System.Threading.Thread.Sleep(500)

            ' AT+CMGD=1,1 deletes every read message from the selected storage, which includes the
            ' ones just listed. The 5 second sleep gives the modem time to finish.
            _SerialPort.Write("AT+CMGD=1,1" & vbCrLf)
            System.Threading.Thread.Sleep(5000)

            _SerialPort.DiscardInBuffer()
            _SerialPort.Close()

        End If

        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: czuwanie..."


    End Sub

    ' ===================================================================================================================================================
    ' Rozkodowanie SMS-ów
    ' ===================================================================================================================================================
    Public Sub Rozkoduj_SMS()

        ' --- Jeżeli port na komputerze jest zajęty ... 

        If _Blad_Portu = True Then Exit Sub

        ' --- Informacja w pasku ...

        Form_Powiadomienia_SMS_Progress.Label.Text = "Rozkodowywanie SMS-ów..."
        ' Parses each block from pom_ListBox1 into a new JK_SMS_Z row. This must run after
        ' Odczytaj_SMSy in the same cycle.
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Rozkodowywanie SMS-ów..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)

        ' Each item is expected to look like +CMGL: idx,"status","number",alpha,"stamp" CRLF text.
        For Each SMS As Object In pom_ListBox1.Items

            Dim SMS_Tekst As String
            Dim d1, d2 As Integer

            SMS_Tekst = SMS
            d1 = 0
            d2 = 0

            Dim Telefon As String = ""
            Dim Data_SMS_Odebrania As String = ""
            Dim Zawartosc As String = ""


            ' --- Telefon ...

            d1 = InStr(SMS_Tekst, Chr(34) & "," & Chr(34), CompareMethod.Binary) + 3
            ' The quote-comma-quote pair after the status is found, and adding 3 moves past it to
            ' the first character of the number. d2 is the quote that closes the number. If the
            ' pair is missing, d1 is 3.
            d2 = InStr(d1, SMS_Tekst, Chr(34), CompareMethod.Binary)

            ' When no closing quote is found, d2 is 0 and smaller than d1, so Telefon stays empty
            ' and the block is skipped.
            If d2 < d1 Then

                Zawartosc = ""

            Else

                Telefon = Mid(SMS_Tekst, d1, d2 - d1)
                ' The rest of the text starts right after the number's closing quote, for example
                ' ,,"stamp" CRLF text.
                SMS_Tekst = Mid(SMS_Tekst, d2 + 1)

            End If

            If Telefon <> "" Then

                ' --- Odebrano dnia ...

                d1 = InStr(SMS_Tekst, "," & Chr(34)) + 2
                ' For ,,"stamp" the comma-quote pair starts at position 2, so d1 is 4 and the text
                ' now starts at the stamp. When the pair is missing, d1 is 2.
                SMS_Tekst = Mid(SMS_Tekst, d1)

                ' The date is read only when the pair begins at position 2 or later. A pair at
                ' position 1 gives d1=3, and the date stays empty.
                If d1 >= 4 Then
                    d1 = 1
                    d2 = InStr(SMS_Tekst, Chr(34), CompareMethod.Binary)
                    Data_SMS_Odebrania = Mid(SMS_Tekst, d1, d2 - d1)

                Else

                    Data_SMS_Odebrania = ""

                End If

                ' --- Zawartość ...

                d1 = InStr(SMS_Tekst, vbCrLf, CompareMethod.Binary) + 2
                ' The message text is everything after the first line break, which follows the
                ' stamp.
                Zawartosc = Mid(SMS_Tekst, d1)

                ' Texts longer than 50 characters would not fit SMS_Z_Pytanie, which is
                ' nvarchar(50), so a marker text is stored in their place.
                If Zawartosc.Length > 50 Then Zawartosc = "!!! Błędna zawartość SMS-a !!!"

                ' --- Dodanie wiadomości do bazy ...

                JK_Biblioteka_1.Module_JK_Tabele.Tabela_Insert("dbo.JK_SMS_Z", "SMS_Z_Telefon, SMS_Z_Tel_Rozp, SMS_Z_Data, SMS_Z_Pytanie, SMS_Z_Rozpoznane, SMS_Z_Odpowiedz, SMS_Z_Wyslane, SMS_Z_KntID, SMS_Z_CRM_O, SMS_Z_CRM_W", "'" & Replace(Telefon, "'", "''") & "',0,'" & Replace(Data_SMS_Odebrania, "'", "''") & "','" & Replace(Zawartosc, "'", "''") & "',0,'',0,0,0,0", "SMS_Z_ID", "SMS_Z_ID", False)

            End If

        Next SMS

        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: czuwanie..."

    End Sub


    ' ===================================================================================================================================================
    ' Sprawdzenie tabeli połączeniowej i ew. stworzenie tabeli
    ' ===================================================================================================================================================
    Public Sub Sprawdz_Tabele()

        ' --- Jeżeli port na komputerze jest zajęty ... 

        If _Blad_Portu = True Then Exit Sub

        ' --- Sprawdzenie istnienia tabeli ...

        Form_Powiadomienia_SMS_Progress.Label.Text = "Kontrola bazy danych..."
        ' Creates both SMS tables if they do not exist, so calling it repeatedly changes nothing.
        ' The progress form has no owner here.
        JK_Progres_Pokaz(Nothing, Form_Powiadomienia_SMS_Progress)

        ' Both IF NOT EXISTS checks run as one batch. Either table can therefore be created alone.
        Dim SqlQuery As String = ""

        SqlQuery = SqlQuery & "SET ANSI_NULLS ON" & vbCrLf
        SqlQuery = SqlQuery & "SET QUOTED_IDENTIFIER ON" & vbCrLf
        SqlQuery = SqlQuery & "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_SMS_Z]') AND type in (N'U'))" & vbCrLf
        SqlQuery = SqlQuery & "CREATE TABLE [dbo].[JK_SMS_Z](" & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_Telefon] [nvarchar](50) NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_Tel_Rozp] [bit] NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_Data] [nvarchar](50) NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_Pytanie] [nvarchar](50) NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_Rozpoznane] [bit] NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_Odpowiedz] [text] NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_Wyslane] [bit] NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_KntID] [int] NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_CRM_O] [int] NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_CRM_W] [int] NOT NULL" & vbCrLf
        SqlQuery = SqlQuery & "CONSTRAINT [PK_JK_SMS_Z] PRIMARY KEY CLUSTERED " & vbCrLf
        SqlQuery = SqlQuery & "(" & vbCrLf
        SqlQuery = SqlQuery & "[SMS_Z_ID] Asc" & vbCrLf
        SqlQuery = SqlQuery & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
        SqlQuery = SqlQuery & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" & vbCrLf
        SqlQuery = SqlQuery & "" & vbCrLf
        SqlQuery = SqlQuery & "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_SMS_O]') AND type in (N'U'))" & vbCrLf
        SqlQuery = SqlQuery & "CREATE TABLE [dbo].[JK_SMS_O](" & vbCrLf
        SqlQuery = SqlQuery & "[SMS_O_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_O_Pytanie] [nvarchar](50) NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_O_Aktywne] [bit] NOT NULL," & vbCrLf
        SqlQuery = SqlQuery & "[SMS_O_Odpowiedz] [text] NOT NULL" & vbCrLf
        SqlQuery = SqlQuery & "CONSTRAINT [PK_JK_SMS_O] PRIMARY KEY CLUSTERED " & vbCrLf
        SqlQuery = SqlQuery & "(" & vbCrLf
        SqlQuery = SqlQuery & "[SMS_O_ID] Asc" & vbCrLf
        SqlQuery = SqlQuery & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
        SqlQuery = SqlQuery & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]" & vbCrLf

        ' A single call runs both table checks.
        Tabela_WykonajPolecenie(SqlQuery, False)

        ' Hides the progress form; this routine never writes to the status bar.
        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)

    End Sub

    ' ===================================================================================================================================================
    ' Wysłanie SMS-a
    ' ===================================================================================================================================================
    Public Function Wyslij_SMS(ByVal _numer As String, ByVal _wiadomosc As String, ByVal _ID_Wiadomosci As Integer) As Boolean

        ' The result stays False on a port error, on an exception, and when the reply lacks OK.
        ' The database row is not changed here.
        Wyslij_SMS = False

        ' --- Jeżeli port na komputerze jest zajęty ... 

        If _Blad_Portu = True Then Exit Function

        ' --- Wysłanie ...

        Form_Powiadomienia_SMS_Progress.Label.Text = "Wysyłanie SMS-a..."
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Wysyłanie SMS-a..."
        JK_Progres_Pokaz(Form_Powiadomienia_SMS, Form_Powiadomienia_SMS_Progress)

        Try

            Dim readserial As String

            ' The same AT sequence as in Wyslij_Odpowiedzi, but the message is not cut to 160
            ' characters.
            If _SerialPort.IsOpen Then _SerialPort.Close()
            _SerialPort.Open()
            _SerialPort.DiscardInBuffer()
            _SerialPort.DiscardOutBuffer()

            Form_Konfiguracja_Progress.Refresh()

            _SerialPort.Write("AT" & vbCrLf)
            System.Threading.Thread.Sleep(500)
            Form_Konfiguracja_Progress.Refresh()

            _SerialPort.Write("AT+CMGF=1" & vbCrLf)
            System.Threading.Thread.Sleep(500)
            Form_Konfiguracja_Progress.Refresh()

            _SerialPort.Write("AT+CMGS= " & Chr(34) & _numer & Chr(34) & vbCrLf)
            System.Threading.Thread.Sleep(500)
            Form_Konfiguracja_Progress.Refresh()

            _SerialPort.Write(_wiadomosc & Chr(26) & vbCrLf)
            System.Threading.Thread.Sleep(1000)

            JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
            Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: czuwanie..."

            ' The modem reply is read 1 second after the body. The port is left open, and the next
            ' routine that uses it closes it first.
            readserial = _SerialPort.ReadExisting()

            System.Threading.Thread.Sleep(5000)

            ' As in Wyslij_Odpowiedzi, success means "OK" appears in the last 11 characters of the
            ' reply.
            If InStrRev(Right(readserial, 11), "OK") <> 0 Then


                Wyslij_SMS = True

            Else

                Wyslij_SMS = False

            End If

            ' The sent-answer CRM document is added only after a confirmed send.
            If Wyslij_SMS Then Dodaj_Dokument_CRM_W(_ID_Wiadomosci)

        Catch ex As Exception

            ' An exception shows a message and leaves the result False.
            Komunikat("Czerwone", "ICO_Uwaga", "Informacja", "Nie udało się wysłać SMS-a.||" & ex.Message.ToString, "", "ICO_OK", "", "")

        End Try


        JK_Progres_Ukryj(Form_Powiadomienia_SMS_Progress)
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: czuwanie..."


    End Function

    ' ===================================================================================================================================================
    ' Dodanie dowumentu CRM - wysłana odpowiedź ...
    ' ===================================================================================================================================================
    Public Sub Dodaj_Dokument_CRM_W(ByVal _ID_Wiadomosci As Integer)

        ' Creates the CRM document for a sent answer. It uses the question and the answer text,
        ' and the last Generuj_Dokument argument is False.
        If _Czy_CRM = False Then Exit Sub

        ' --- Stosowne zabezpieczenie gdy wywołanie nie ma wiadomości do dodania do CRM-u ...

        If _ID_Wiadomosci <> 0 Then

            ' The current progress text is saved so it can be put back afterwards, leaving the
            ' caller's status unchanged.
            Dim Info_Poprzednie As String = Form_Powiadomienia_SMS_Progress.Label.Text

            Form_Powiadomienia_SMS_Progress.Label.Text = "Dodawanie zapisu do CRM-u..."
            Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Dodawanie zapisu do CRM-u..."

            ' Only rows still marked SMS_Z_CRM_W=0 produce a document. This routine does not
            ' change that flag.
            Dim Tabela As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("*", "dbo.JK_SMS_Z", "SMS_Z_CRM_W=0 and SMS_Z_ID=" & _ID_Wiadomosci, "", False)

            If Tabela.Rows.Count > 0 Then

                ' --- Dodanie do CRM ...

                Generuj_Dokument(_ID_Wiadomosci, _Numeracja_CRM, Tabela.Rows(0)("SMS_Z_KntID"), Tabela.Rows(0)("SMS_Z_Pytanie"), "Pytanie: " & Tabela.Rows(0)("SMS_Z_Pytanie") & vbCrLf & vbCrLf & "Odpowiedź: " & Tabela.Rows(0)("SMS_Z_Odpowiedz"), False)

            End If

            Form_Powiadomienia_SMS_Progress.Label.Text = Info_Poprzednie
            ' The status bar gets the restored text with the "Status: " prefix added.
            Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: " & Info_Poprzednie

        End If

    End Sub

    ' ===================================================================================================================================================
    ' Dodanie dowumentu CRM - odebrane pytanie ...
    ' ===================================================================================================================================================
    Public Sub Dodaj_Dokument_CRM_O(ByVal _ID_Wiadomosci As Integer)

        ' Creates the CRM document for a received question. Its last Generuj_Dokument argument is
        ' True.
        If _Czy_CRM = False Then Exit Sub

        ' The current progress text is saved so it can be restored after the CRM write.
        Dim Info_Poprzednie As String = Form_Powiadomienia_SMS_Progress.Label.Text

        Form_Powiadomienia_SMS_Progress.Label.Text = "Dodawanie zapisu do CRM-u..."
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: Dodawanie zapisu do CRM-u..."

        ' Only runs while SMS_Z_CRM_O=0, which keeps repeated calls from Rozpoznaj_Telefony from
        ' creating duplicates.
        Dim Tabela As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("*", "dbo.JK_SMS_Z", "SMS_Z_CRM_O=0 and SMS_Z_ID=" & _ID_Wiadomosci, "", False)

        If Tabela.Rows.Count > 0 Then

            ' --- Dodanie do CRM ...

            Generuj_Dokument(_ID_Wiadomosci, _Numeracja_CRM, Tabela.Rows(0)("SMS_Z_KntID"), Tabela.Rows(0)("SMS_Z_Pytanie"), "Pytanie: " & Tabela.Rows(0)("SMS_Z_Pytanie"), True)
            ' The flag is set only after Generuj_Dokument returns, so a failure there leaves the
            ' row eligible for the next call.
            JK_Biblioteka_1.Module_JK_Tabele.Tabela_WykonajPolecenie("update dbo.JK_SMS_Z set SMS_Z_CRM_O=1 where SMS_Z_ID=" & _ID_Wiadomosci, False)

        End If

        Form_Powiadomienia_SMS_Progress.Label.Text = Info_Poprzednie
        ' The status bar gets the saved text back with the "Status: " prefix.
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: " & Info_Poprzednie

    End Sub

    ' ===================================================================================================================================================
    ' Stan oczekiwania ...
    ' ===================================================================================================================================================
    Public Sub Ustaw_Opis(ByVal _Opis As String)

        ' Puts the same text in the progress form and, with a "Status: " prefix, in the status
        ' bar.
        Form_Powiadomienia_SMS_Progress.Label.Text = _Opis
        Form_Powiadomienia_SMS.TSL_Status2.Text = "Status: " & _Opis
        ' Refresh repaints at once, so the text appears even while the caller keeps the thread
        ' busy.
        Form_Powiadomienia_SMS_Progress.Refresh()

    End Sub

End Module
