''' <summary>
''' Builds and shows a modal message window in code. Komunikat passes colour, icon, title, two texts
''' and three button names to Form_Komunikat, waits in ShowDialog, then reads the clicked button's
''' name from _Wynik before the Using block disposes the form. The constructor lays out a coloured
''' strip with a system icon and one or two measured labels stacked downwards. It places the buttons
''' right-aligned under the lowest label, then sizes the window to fit them. Closing the window
''' without a button leaves _Wynik at its initial empty string.
''' </summary>
Public Module Form_Komunikat_Module

    ' ===================================================================================================================================================
    ' Komunikat: modalne okno z ikoną, tekstem i do trzech przycisków; zwraca nazwę wciśniętego przycisku ("ICO_OK") lub ""
    ' ===================================================================================================================================================
    Public Function Komunikat(ByVal _Kolor As String, ByVal _Ikona As String, ByVal _Tytul As String, ByVal _Tekst As String, ByVal _Tekst2 As String,
                              ByVal _Przycisk1 As String, ByVal _Przycisk2 As String, ByVal _Przycisk3 As String) As String
        Using _Forma As New Form_Komunikat(_Kolor, _Ikona, _Tytul, _Tekst, _Tekst2, {_Przycisk1, _Przycisk2, _Przycisk3})
            _Forma.ShowDialog()
            ' Read inside the Using block; when the window was closed by its title bar no Click
            ' ran, so "" comes back.
            Return _Forma._Wynik
        End Using
    End Function

End Module

Friend Class Form_Komunikat
    Inherits Form

    ''' <summary>
    ''' Set only by a button's Click handler; stays "" when the window closes any other way.
    ''' </summary>
    Friend _Wynik As String = ""

    Public Sub New(ByVal _Kolor As String, ByVal _Ikona As String, ByVal _Tytul As String, ByVal _Tekst As String, ByVal _Tekst2 As String, ByVal _Przyciski As String())
        Name = "Form_Komunikat"
        Text = _Tytul
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        BackColor = Color.White

        ' --- Pasek z lewej w kolorze komunikatu, na nim ikona ...
        Dim _Pasek As New Panel With {.Dock = DockStyle.Left, .Width = 64}
        ' Any colour name other than these two, including "", gets the neutral blue-grey strip.
        Select Case _Kolor
            Case "Czerwone" : _Pasek.BackColor = Color.FromArgb(200, 40, 40)
            Case "Zielone" : _Pasek.BackColor = Color.FromArgb(40, 150, 60)
            Case Else : _Pasek.BackColor = Color.FromArgb(90, 110, 140)
        End Select
        ' Only "ICO_Uwaga" gives the warning icon; every other value, e.g. "ICO_Informacja", shows
        ' the information icon.
        Dim _Obraz As Icon = If(_Ikona = "ICO_Uwaga", SystemIcons.Warning, SystemIcons.Information)
        _Pasek.Controls.Add(New PictureBox With {.Image = _Obraz.ToBitmap, .SizeMode = PictureBoxSizeMode.CenterImage, .Bounds = New Rectangle(0, 12, 64, 40)})
        Controls.Add(_Pasek)

        ' --- Teksty ("|" łamie wiersz) ...
        Dim _Etykieta As Label = Etykieta("Label_Tekst", _Tekst, 20)
        ' _Dol and _Prawa track the lowest bottom and furthest right edge of the labels; buttons
        ' go under _Dol and the window width derives from _Prawa.
        Dim _Dol As Integer = _Etykieta.Bottom
        Dim _Prawa As Integer = _Etykieta.Right
        ' The second text is optional; when given it sits 10 px under the first and is greyed.
        If _Tekst2 <> "" Then
            Dim _Etykieta2 As Label = Etykieta("Label_Tekst2", _Tekst2, _Dol + 10)
            _Etykieta2.ForeColor = Color.DimGray
            _Dol = _Etykieta2.Bottom
            _Prawa = Math.Max(_Prawa, _Etykieta2.Right)
        End If

        ' --- Przyciski od prawej; nazwa przycisku to jego ikona, np. "ICO_OK" ...
        Dim _Szerokosc As Integer = Math.Max(320, _Prawa + 20)
        Dim _X As Integer = _Szerokosc - 12
        ' Going from last to first puts the last button rightmost, each earlier one 80+8 px
        ' further left; width 320 with one button puts it at x=228 (320-12-80).
        For _i As Integer = _Przyciski.Length - 1 To 0 Step -1
            Dim _Nazwa As String = _Przyciski(_i)
            ' Empty names are skipped, so unused slots leave no gaps.
            If _Nazwa = "" Then Continue For
            ' The caption drops "ICO_", so "ICO_OK" shows "OK", while Name keeps the full text
            ' that Komunikat returns and Controls.Find can look up.
            Dim _Przycisk As New Button With {.Name = _Nazwa, .Text = Replace(_Nazwa, "ICO_", ""), .Size = New Size(80, 26)}
            _X -= _Przycisk.Width
            _Przycisk.Location = New Point(_X, _Dol + 20)
            _X -= 8
            AddHandler _Przycisk.Click, Sub(s, e)
                                            ' s is an untyped lambda parameter, so s.Name is
                                            ' resolved late-bound to the clicked button's Name.
                                            _Wynik = s.Name
                                            Close()
                                        End Sub
            Controls.Add(_Przycisk)
            ' Reassigned on every pass, so Enter ends on the last button created, which is the
            ' leftmost one, i.e. the first non-empty name.
            AcceptButton = _Przycisk
        Next
        ' Below _Dol come a 20 px gap, the 26 px button and a margin; the floor of 76 keeps the
        ' icon (top 12, height 40) visible for one-line texts.
        ClientSize = New Size(_Szerokosc, Math.Max(_Dol + 60, 76))
    End Sub

    ' Etykieta o rozmiarze policzonym dla tekstu zawijanego do 420 pikseli szerokości.
    Private Function Etykieta(ByVal _Nazwa As String, ByVal _Tekst As String, ByVal _Gora As Integer) As Label
        ' "|" becomes a line break before measuring, so "a||b" leaves an empty line between a and
        ' b.
        _Tekst = Replace(_Tekst, "|", vbCrLf)
        ' Height 0 in the proposed size lets the text grow downward while WordBreak wraps it at
        ' 420 px.
        Dim _Rozmiar As Size = TextRenderer.MeasureText(_Tekst, Font, New Size(420, 0), TextFormatFlags.WordBreak)
        ' Labels start at x=80, right of the 64 px strip; the extra 8 and 4 px keep the measured
        ' text from being clipped inside the Label.
        Dim _Etykieta As New Label With {.Name = _Nazwa, .Text = _Tekst, .Location = New Point(80, _Gora), .Size = New Size(_Rozmiar.Width + 8, _Rozmiar.Height + 4)}
        Controls.Add(_Etykieta)
        Return _Etykieta
    End Function

End Class
