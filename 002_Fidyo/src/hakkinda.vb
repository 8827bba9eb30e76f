''' <summary>
''' Lets the user drag the form by pressing the mouse on the form or on lbl_hakkinda, and fills the
''' button and label text from keyed entries in an XML file at load. A press records the screen
''' cursor position in _StartXY and sets _MouseDown. Each move while the flag is set shifts the form
''' by the cursor delta and records the new position. Release clears the flag. The form and label
''' handlers share these two fields.
''' </summary>
Public Class hakkinda

    ''' <summary>
    ''' Holds screen coordinates from Control.MousePosition rather than event coordinates, so the
    ''' delta stays correct after the form has moved under the cursor.
    ''' </summary>
    Dim _StartXY As Point
    Dim _MouseDown As Boolean

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)

        'Form taşımayı aktifleştirmek için buraya bir şart eklenebilir
        Dim Move As Boolean = True

        If Move = True Then
            _StartXY = Control.MousePosition
            _MouseDown = True
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)

        If _MouseDown = True Then
            ' For example, a press at (100,200) and a move to (105,190) shift the form 5 pixels
            ' right and 10 pixels up.
            Dim Diff_X As Integer = Control.MousePosition.X - _StartXY.X
            Dim Diff_Y As Integer = Control.MousePosition.Y - _StartXY.Y

            Me.Left = Me.Left + Diff_X
            Me.Top = Me.Top + Diff_Y
            ' Records the new position so the next move adds only its own delta; otherwise every
            ' move would re-add the full distance since the press.
            _StartXY = Control.MousePosition
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        _MouseDown = False
    End Sub

    Private Sub lbl_hakkinda_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_hakkinda.MouseDown
        MyBase.OnMouseDown(e)

        'Form taşımayı aktifleştirmek için buraya bir şart eklenebilir
        Dim Move As Boolean = True

        If Move = True Then
            _StartXY = Control.MousePosition
            _MouseDown = True
        End If
    End Sub

    Private Sub lbl_hakkinda_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_hakkinda.MouseMove
        MyBase.OnMouseMove(e)

        If _MouseDown = True Then
            Dim Diff_X As Integer = Control.MousePosition.X - _StartXY.X
            Dim Diff_Y As Integer = Control.MousePosition.Y - _StartXY.Y

            Me.Left = Me.Left + Diff_X
            Me.Top = Me.Top + Diff_Y
            _StartXY = Control.MousePosition
        End If
    End Sub

    Private Sub lbl_hakkinda_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_hakkinda.MouseUp
        MyBase.OnMouseUp(e)
        _MouseDown = False
    End Sub

    Private Sub btn_kapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kapat.Click
        Close()
    End Sub

    Private Sub hakkinda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the path from the Program Files folder, so the text depends on dil.xml being
        ' present there.
        Dim diloku As New cokdil.diloku(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\fidyo\dil.xml") ' dil dosyasının yolu
        btn_kapat.Text = diloku.item("kapat")
        lbl_hakkinda.Text = diloku.item("hakkindametin")

    End Sub
End Class
