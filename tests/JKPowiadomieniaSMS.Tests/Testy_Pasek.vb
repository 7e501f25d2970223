''' <summary>
''' Checks the toolbar of the main form. `TSB_C` gates the `TSB_O`, `TSB_K` and `TSB_W` buttons, and
''' `TSB_Wiadomosc_SMS` collapses and expands the message panel. Opening the configuration pauses
''' checking, and closing it restores the earlier state.
''' </summary>
Public Class Testy_Pasek

    <Fact>
    Public Sub Pasek_panel_i_przycisk_konfiguracji()
        Na_UI(Sub()
                  Dim f = Forma()
                  ' Unchecking `TSB_C` disables all three check buttons, and checking it enables
                  ' them again.
                  f.TSB_C.PerformClick()
                  Assert.False(f.TSB_C.Checked)
                  Assert.False(f.TSB_O.Enabled Or f.TSB_K.Enabled Or f.TSB_W.Enabled)
                  f.TSB_C.PerformClick()
                  Assert.True(f.TSB_O.Enabled And f.TSB_K.Enabled And f.TSB_W.Enabled)

                  f.TSB_Wiadomosc_SMS.PerformClick()
                  ' The panel toggles between 26 and 200 pixels.
                  Assert.Equal(26, f.Panel_Wiadomosc_SMS.Height)
                  f.TSB_Wiadomosc_SMS.PerformClick()
                  Assert.Equal(200, f.Panel_Wiadomosc_SMS.Height)

                  ' While the configuration is open, checking is paused; afterwards TSB_C is as it was
                  ' and the timer runs again.
                  Dim _W_Trakcie As Boolean() = Nothing
                  ' The click does not return while the configuration is open. A form timer ticks
                  ' on the same UI message loop, records the paused state and closes the form.
                  Using _Zamykanie As New Timer With {.Interval = 300}
                      AddHandler _Zamykanie.Tick, Sub()
                                                      Dim _Konfiguracja As Form = Application.OpenForms("Form_Konfiguracja")
                                                      ' Only the first tick that finds the form records
                                                      ' and closes it.
                                                      If _Konfiguracja Is Nothing OrElse _W_Trakcie IsNot Nothing Then Exit Sub
                                                      _W_Trakcie = {f.TSB_C.Checked, f.Timer1.Enabled}
                                                      _Konfiguracja.Close()
                                                  End Sub
                      _Zamykanie.Start()
                      ' `Timer1` is started first so the test can see it paused and then
                      ' restarted.
                      f.Timer1.Enabled = True
                      f._TitleButton_Konfiguracja.PerformClick()
                  End Using
                  Assert.Equal({False, False}, _W_Trakcie)
                  Assert.True(f.TSB_C.Checked)
                  Assert.True(f.Timer1.Enabled)
                  f.Timer1.Enabled = False
              End Sub)
    End Sub

End Class
