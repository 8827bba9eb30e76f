' Stand-in for the Flash player's ActiveX control (AxInterop.ShockwaveFlashObjects): Mono's AxHost
' can't host a control, so this plain control hosts the player object and paints the current movie's
' file name and whether it plays.
Imports System.ComponentModel

Public Class AxShockwaveFlash
    Inherits Control
    Implements ISupportInitialize

    Private ReadOnly oynatici As New ShockwaveFlashObjects.ShockwaveFlash

    Public Property OcxState As AxHost.State

    Public Property Movie As String
        Get
            Return oynatici.Movie
        End Get
        Set(ByVal value As String)
            oynatici.Movie = value
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property Playing As Boolean
        Get
            Return oynatici.Playing
        End Get
    End Property

    Public Sub Play()
        oynatici.Play()
        Invalidate()
    End Sub

    Public Sub [Stop]()
        oynatici.Stop()
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        TextRenderer.DrawText(e.Graphics, Movie & If(Playing, " (playing)", " (stopped)"), Font, ClientRectangle, ForeColor)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
