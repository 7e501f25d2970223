' Małe okno postępu bez ramki: opis kroku (Label) i pasek przesuwany przez Timer1, dopóki jest włączony.
Public Class JK_Progres
    Inherits Form

    Public Label As New System.Windows.Forms.Label With {.Bounds = New Rectangle(12, 10, 296, 24), .TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True}
    ''' <summary>
    ''' Runs from construction every 80 ms, but the Tick handler does nothing while the window is
    ''' hidden; callers can stop it through this public field.
    ''' </summary>
    Public WithEvents Timer1 As New System.Windows.Forms.Timer With {.Interval = 80, .Enabled = True}

    Private _Tor As New Panel With {.Bounds = New Rectangle(12, 42, 296, 8), .BackColor = Color.Gainsboro}
    ''' <summary>
    ''' The block lives inside _Tor, so its Left is relative to the track and the track clips it.
    ''' </summary>
    Private _Klocek As New Panel With {.Bounds = New Rectangle(0, 0, 60, 8), .BackColor = Color.SteelBlue}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        BackColor = Color.White
        ClientSize = New Size(320, 62)
        _Tor.Controls.Add(_Klocek)
        Controls.Add(Label)
        Controls.Add(_Tor)
    End Sub

    ' Nie zabiera fokusu oknu programu.
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.DrawRectangle(Pens.SteelBlue, 0, 0, Width - 1, Height - 1)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        If Not Visible Then Exit Sub
        _Klocek.Left += 8
        ' Moving 8 px per tick, once past the 296 px track it restarts at -60, fully left of it,
        ' and slides in again.
        If _Klocek.Left > _Tor.Width Then _Klocek.Left = -_Klocek.Width
    End Sub

End Class

Public Module module_JK_Progres

    ' Pokazuje okno postępu bez blokowania: na środku właściciela albo ekranu (owner Nothing); można wołać wielokrotnie.
    Public Sub JK_Progres_Pokaz(ByVal _Wlasciciel As Form, ByVal _Progres As JK_Progres)
        Dim _Obszar As Rectangle = If(_Wlasciciel Is Nothing, Screen.PrimaryScreen.WorkingArea, _Wlasciciel.Bounds)
        ' Centres on the owner's outer bounds or the primary screen's working area; area 1920 wide
        ' and window 320 give x = 800.
        _Progres.Location = New Point(_Obszar.Left + (_Obszar.Width - _Progres.Width) \ 2, _Obszar.Top + (_Obszar.Height - _Progres.Height) \ 2)
        _Progres.TopMost = True
        ' Shown only when hidden, so repeated calls just move and repaint the window.
        If Not _Progres.Visible Then _Progres.Show()
        ' Repaints at once without waiting for the message loop, which matters while the caller
        ' keeps the UI thread busy.
        _Progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal _Progres As JK_Progres)
        ' Hides without disposing, so the same instance can be shown again with JK_Progres_Pokaz.
        _Progres.Hide()
    End Sub

End Module
