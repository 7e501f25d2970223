Public Class Testy_Start

    <Fact>
    Public Sub Start_tworzy_tabele_zapisuje_domyslne_i_otwiera_port()
        Na_UI(Sub()
                  Przygotuj()
                  Rejestr_Zapisz("Czy_Optima", Nothing)
                  Rejestr_Zapisz("Czy_CRM", Nothing)
                  Dim f = Forma()
                  Assert.Equal("True", Rejestr_Odczytaj("Czy_Optima"))
                  Assert.True(_SerialPort.IsOpen)
                  Assert.Equal(Modem, _SerialPort.PortName)
                  Assert.Contains("połączony", f.TSL_Status1.Text)
                  Assert.Empty(Komunikaty)
              End Sub)
    End Sub

End Class
