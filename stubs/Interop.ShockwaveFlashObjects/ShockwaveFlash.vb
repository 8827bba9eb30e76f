' Stand-in for the Flash player's COM library (Interop.ShockwaveFlashObjects): this machine has no COM
' and no Flash. The player object holds the movie it is pointed at and whether it plays; no SWF is
' decoded or drawn.
Public Class ShockwaveFlash
    Public Property Movie As String
    Public Property Playing As Boolean

    Public Sub Play()
        Playing = True
    End Sub

    Public Sub [Stop]()
        Playing = False
    End Sub
End Class
