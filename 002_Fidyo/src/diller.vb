''' <summary>
''' Shows a draggable form with one button for each file in fidyo\diller under Program Files, and
''' copies the chosen file over fidyo\dil.xml. The Load handler takes each file's first-row second
''' column as the caption and passes the file path to Addbutton, which places the button in columns
''' of sixteen and keeps the path in Tag. Clicking a button runs dilayarla with that path, and the
''' mouse overrides move the form while a button is held.
''' </summary>
Public Class diller
    Public But As New Button
    Public BCount As Integer
    Private _StartXY As Point
    Private _MouseDown As Boolean
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim Move As Boolean = True
        If Move Then
            _StartXY = Control.MousePosition
            _MouseDown = True
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _MouseDown Then
            Dim dX As Integer = Control.MousePosition.X - _StartXY.X
            Dim dY As Integer = Control.MousePosition.Y - _StartXY.Y
            Me.Left = Me.Left + dX
            Me.Top = Me.Top + dY
            ' Resetting the start point makes each move apply only the new delta: from (100,100)
            ' to (105,98), the form shifts by +5 and -2.
            _StartXY = Control.MousePosition
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        _MouseDown = False
    End Sub

    Public Sub Addbutton(ByVal text As String, ByVal tag As String)
        But = New Button()
        But.AutoSize = True
        But.Text = text
        But.Height = 30
        But.Font = New System.Drawing.Font("Trebuchet MS", 10, FontStyle.Bold)
        But.ForeColor = Color.Black
        But.ImeMode = Windows.Forms.ImeMode.NoControl

        But.Margin = New Padding(0)

        But.UseVisualStyleBackColor = True
        ' Slots 1 to 16 go at left 20, 17 to 32 at 220, and later ones at 440; BCount 17 gives top
        ' 0 again.
        If (BCount <= 16) Then
            But.Top = (BCount - 1) * 32
            But.Left = 20
        Else
            If (BCount <= 32) Then
                But.Top = (BCount - 17) * 32
                But.Left = 220
            Else
                But.Top = (BCount - 33) * 32
                But.Left = 440
            End If
        End If

        But.Tag = tag
        AddHandler But.Click, AddressOf dilayarla
        Me.Controls.Add(But)
    End Sub
    Private Sub dilayarla(ByVal sender As Object, ByVal e As EventArgs)
        System.IO.File.Copy(CStr(sender.tag), Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\fidyo\dil.xml", True)
        Form1.dilleribindir()
        Me.Close()
    End Sub

    Private Sub diller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim di As New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\fidyo\diller\")
        Dim diar As IO.FileInfo() = di.GetFiles()
        Dim dra As IO.FileInfo
        For Each dra In diar
            ' The count rises even for a file with no rows, which leaves an empty slot in the
            ' layout.
            BCount += 1
            Dim ds As New DataSet()
            ds.ReadXml(dra.FullName)
            If (ds.Tables(0).Rows.Count > 0) Then
                Addbutton(ds.Tables(0).Rows(0).Item(1).ToString, dra.FullName)
            End If
            ds.Dispose()
        Next
        ' Height is set only for sixteen or fewer files; above thirty-two files the size stays as
        ' designed.
        If (di.GetFiles().Length <= 16) Then
            Me.Width = 220
            Me.Height = di.GetFiles().Length * 32
        Else
            If (di.GetFiles().Length <= 32) Then
                Me.Width = 440
            End If
        End If

    End Sub

End Class
