Imports System.Reflection

' Mały przycisk na górze formy; _Button_Nr ustala kolejność (0 = ukryty).
Public Class JK_TitleButton
    Inherits Button

    ''' <summary>
    ''' 0 hides the button in Uloz_Przyciski; other values only set the left-to-right order, and
    ''' equal numbers get no defined order.
    ''' </summary>
    Public Property _Button_Nr As Integer

    Public Sub New(ByVal _Napis As String, ByVal _Nr As Integer)
        Text = _Napis
        _Button_Nr = _Nr
        Size = New Size(24, 20)
        Font = New Font("Microsoft Sans Serif", 7.0!, FontStyle.Bold)
        FlatStyle = FlatStyle.Flat
        TabStop = False
        ' Top|Right anchoring keeps the row on the right edge between layouts.
        Anchor = AnchorStyles.Top Or AnchorStyles.Right
    End Sub

End Class

' ===================================================================================================================================================
' Forma bazowa programów: rząd przycisków Autor / Aktualizacje / Poczta / Konfiguracja / Pomoc w prawym górnym rogu
' ===================================================================================================================================================
Public Class Form_Pusta
    Inherits Form

    ''' <summary>
    ''' Default numbers 1–5 put A, U, @, K, ? from left to right; ReadOnly fixes the instances, but
    ''' a derived form can still change _Button_Nr.
    ''' </summary>
    Public ReadOnly _TitleButton_Autor As New JK_TitleButton("A", 1)
    Public ReadOnly _TitleButton_SprawdzAktualizacje As New JK_TitleButton("U", 2)
    Public ReadOnly _TitleButton_Wyslij_Poczte As New JK_TitleButton("@", 3)
    Public ReadOnly _TitleButton_Konfiguracja As New JK_TitleButton("K", 4)
    Public ReadOnly _TitleButton_Pomoc As New JK_TitleButton("?", 5)

    ''' <summary>
    ''' Only adds a sentence to the Autor message.
    ''' </summary>
    Public _Wspolpraca_Z_Optima As Boolean = False
    ''' <summary>
    ''' When True, OnLoad runs Sprawdz_Aktualizacje once as the form loads.
    ''' </summary>
    Public _Sprawdzac_Wersje As Boolean = False

    Private ReadOnly _Podpowiedz As New ToolTip

    ''' <summary>
    ''' Each button gets its tooltip, click handler and place in Controls here; positions come later
    ''' from Uloz_Przyciski.
    ''' </summary>
    Public Sub New()
        Dodaj(_TitleButton_Autor, "Autor", Sub() _TitleButton_Autor_Call())
        Dodaj(_TitleButton_SprawdzAktualizacje, "Sprawdź aktualizacje", Sub() _TitleButton_SprawdzAktualizacje_Call())
        Dodaj(_TitleButton_Wyslij_Poczte, "Wyślij pocztę", Sub() _TitleButton_Wyslij_Poczte_Call())
        Dodaj(_TitleButton_Konfiguracja, "Konfiguracja", Sub() _TitleButton_Konfiguracja_Call())
        Dodaj(_TitleButton_Pomoc, "Pomoc", Sub() _TitleButton_Pomoc_Call())
    End Sub

    Private Sub Dodaj(ByVal _Przycisk As JK_TitleButton, ByVal _Opis As String, ByVal _Akcja As Action)
        _Podpowiedz.SetToolTip(_Przycisk, _Opis)
        ' The lambda calls the Overridable *_Call method, so a derived form's override is what
        ' runs on click.
        AddHandler _Przycisk.Click, Sub() _Akcja()
        Controls.Add(_Przycisk)
    End Sub

    ' Numery przycisków forma pochodna ustawia po konstruktorze bazowym, dlatego układ dopiero przy Load i zmianie rozmiaru.
    Private Sub Uloz_Przyciski()
        If _TitleButton_Pomoc Is Nothing Then Exit Sub   ' OnResize z konstruktora Form, zanim powstały przyciski
        Dim _Wszystkie As JK_TitleButton() = {_TitleButton_Autor, _TitleButton_SprawdzAktualizacje, _TitleButton_Wyslij_Poczte, _TitleButton_Konfiguracja, _TitleButton_Pomoc}
        ' Buttons numbered 0 drop out of the layout and are hidden by the loop below.
        Dim _Przyciski As JK_TitleButton() = Array.FindAll(_Wszystkie, Function(p) p._Button_Nr <> 0)
        Array.Sort(_Przyciski, Function(a, b) a._Button_Nr.CompareTo(b._Button_Nr))
        For Each _Przycisk In _Wszystkie
            _Przycisk.Visible = _Przycisk._Button_Nr <> 0
        Next
        ' Visible buttons form a block flush right, 26 px each (24 wide plus 2 gap) after a 2 px
        ' margin; width 600 with all five puts the first at x=468.
        Dim _X As Integer = ClientSize.Width - 2 - _Przyciski.Length * 26
        For Each _Przycisk In _Przyciski
            _Przycisk.Location = New Point(_X, 2)
            ' Keeps the buttons above controls added to the form after them.
            _Przycisk.BringToFront()
            _X += 26
        Next
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Layout runs before MyBase.OnLoad raises Load, so Load handlers see placed buttons; the
        ' version check runs after them.
        Uloz_Przyciski()
        MyBase.OnLoad(e)
        If _Sprawdzac_Wersje Then Sprawdz_Aktualizacje()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        ' Base first, so ClientSize already holds the new size when the buttons are placed.
        MyBase.OnResize(e)
        Uloz_Przyciski()
    End Sub

    ' --- Akcje przycisków; forma pochodna może je nadpisać ...

    Public Overridable Sub _TitleButton_Autor_Call()
        Dim _Tekst As String = Application.ProductName & "|wersja " & Wersja_Programu().ToString & "||" &
                               Atrybut(Of AssemblyCopyrightAttribute)(Function(a) a.Copyright) & "|" & Application.CompanyName
        If _Wspolpraca_Z_Optima Then _Tekst &= "||Program współpracuje z Optimą."
        Komunikat("", "ICO_Informacja", "Autor", _Tekst, "", "ICO_OK", "", "")
    End Sub

    Public Overridable Sub _TitleButton_SprawdzAktualizacje_Call()
        Sprawdz_Aktualizacje()
    End Sub

    Public Overridable Sub _TitleButton_Wyslij_Poczte_Call()
        Try
            ' An empty mailto: opens the system's mail handler; any exception is shown instead of
            ' thrown.
            Process.Start("mailto:")
        Catch ex As Exception
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Nie można otworzyć programu pocztowego.||" & ex.Message, "", "ICO_OK", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Empty by default, so clicking K does nothing unless a derived form overrides it.
    ''' </summary>
    Public Overridable Sub _TitleButton_Konfiguracja_Call()
    End Sub

    Public Overridable Sub _TitleButton_Pomoc_Call()
        Dim _Opis As String = Atrybut(Of AssemblyDescriptionAttribute)(Function(a) a.Description)
        ' An empty or missing description shows a fixed text instead.
        Komunikat("", "ICO_Informacja", "Pomoc", If(_Opis = "", "Brak opisu programu.", _Opis), "", "ICO_OK", "", "")
    End Sub

    ' Tekst atrybutu z assembly uruchomionego programu, "" gdy go nie ma.
    Private Function Atrybut(Of T As Attribute)(ByVal _Pole As Func(Of T, String)) As String
        Dim _Program As Assembly = Assembly.GetEntryAssembly()
        ' GetEntryAssembly can be Nothing, e.g. without a managed entry point; the attribute then
        ' reads as "".
        If _Program Is Nothing Then Return ""
        Dim _Atrybut As T = Attribute.GetCustomAttribute(_Program, GetType(T))
        Return If(_Atrybut Is Nothing, "", _Pole(_Atrybut))
    End Function

End Class
