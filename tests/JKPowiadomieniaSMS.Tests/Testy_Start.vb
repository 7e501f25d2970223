''' <summary>
''' Checks what starting the main form does. It creates the SMS tables, writes default settings and
''' opens the serial port from the registry. When the port cannot open, it shows one message,
''' disables the toolbar and leaves the serial jobs idle. The setup passed to `Forma` runs before
''' the form starts and removes the state to be rebuilt.
''' </summary>
Public Class Testy_Start

    <Fact>
    Public Sub Start_tworzy_tabele_zapisuje_domyslne_i_otwiera_port()
        Na_UI(Sub()
                  Dim f = Forma(Sub()
                                    Ustal_Connection(New Form)
                                    ' The tables are dropped so the start must recreate them with
                                    ' their current columns.
                                    Tabela_WykonajPolecenie("drop table if exists dbo.JK_SMS_Z", False)
                                    Tabela_WykonajPolecenie("drop table if exists dbo.JK_SMS_O", False)
                                    Rejestr_Zapisz("Czy_Optima", Nothing)
                                    Rejestr_Zapisz("Czy_CRM", Nothing)
                                End Sub)
                  Assert.True(Tabela_Select("*", "dbo.JK_SMS_O", "", "", False).Columns.Contains("SMS_O_Odpowiedz"))
                  Assert.True(Tabela_Select("*", "dbo.JK_SMS_Z", "", "", False).Columns.Contains("SMS_Z_CRM_W"))
                  ' Missing keys are saved as Optima on and CRM off.
                  Assert.Equal("True", Rejestr_Odczytaj("Czy_Optima"))
                  Assert.Equal("False", Rejestr_Odczytaj("Czy_CRM"))
                  Assert.True(_SerialPort.IsOpen)
                  Assert.Equal(Modem, _SerialPort.PortName)
                  ' With `COM_Port` saved, the port opens on `Modem` at 9600 baud.
                  Assert.Equal(9600, _SerialPort.BaudRate)
                  Assert.Equal("Port " & Modem & " połączony", f.TSL_Status1.Text)
                  Assert.True(f.ToolStrip2.Enabled)
                  Assert.Empty(Komunikaty)
              End Sub)
    End Sub

    <Fact>
    Public Sub Bez_COM_Port_COM1_2400_8N1_a_blad_portu_wylacza_pasek()
        Na_UI(Sub()
                  ' With no saved port, the start uses COM1 at 2400 baud, 8N1. COM1 does not open
                  ' here, which sets `_Blad_Portu` and disables the toolbar.
                  Dim f = Forma(Sub() Rejestr_Zapisz("COM_Port", Nothing))
                  Assert.Equal("COM1", _SerialPort.PortName)
                  Assert.Equal(2400, _SerialPort.BaudRate)
                  Assert.Equal(8, _SerialPort.DataBits)
                  Assert.Equal(Ports.Parity.None, _SerialPort.Parity)
                  Assert.Equal(Ports.StopBits.One, _SerialPort.StopBits)
                  Assert.True(_Blad_Portu)
                  Assert.False(f.ToolStrip2.Enabled)
                  Assert.Single(Komunikaty)
                  ' The serial jobs then do nothing.
                  Dodaj_SMS("+48600100200", "Saldo")
                  Odczytaj_SMSy()
                  ' Reading with the port in error sends nothing to the modem.
                  Assert.Empty(Wyslane())
              End Sub)
    End Sub

End Class
