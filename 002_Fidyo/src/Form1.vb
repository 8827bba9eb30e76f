' Plays FLV files through a Shockwave Flash control. On load, it writes an embedded intro movie to
' a folder under local application data and points the control at it. It also applies button texts
' from a language file and creates shortcuts on the desktop and in the Programs menu. Choosing FLV
' files builds an XML playlist, writes it and a second embedded movie into that same folder, and
' switches the control to that movie. Dragging the form or its top picture moves the window, and
' both sets of handlers share _StartXY and _MouseDown. Both close controls delete the playlist
' files before closing.
Imports System.IO
Public Class Form1


    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Records the screen position of the press; MouseMove then moves the window by each change
        ' from it.
        _StartXY = MousePosition
        _MouseDown = True
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _MouseDown Then
            ' MousePosition is in screen coordinates, so the offsets stay correct while the form
            ' moves under the cursor; e.g. start (100,100) and cursor now at (105,98) moves the
            ' form 5 right and 2 up.
            Dim intX As Integer = MousePosition.X - _StartXY.X
            Dim intY As Integer = MousePosition.Y - _StartXY.Y

            Me.Left += intX
            Me.Top += intY

            ' Resetting the start point makes each move apply only the change since the previous
            ' event, not the total since the press.
            _StartXY = MousePosition
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        _MouseDown = False

    End Sub

   
    Private Sub resim_kapa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles resim_kapa.Click
        kapatkardes()
    End Sub
    ''' <summary>
    ''' Shared by the form's and resim_tepearka's mouse handlers, so a drag works from either
    ''' surface.
    ''' </summary>
    Private _StartXY As Point
    Private _MouseDown As Boolean
    ''' <summary>
    ''' Set in Form1_Load; btn_play_Click and kapatkardes build their file paths from it.
    ''' </summary>
    Public sistemyolu As String
    ''' <summary>
    ''' Built when the form is created, so Form1_Load can read the "dosyaadi" entry for the ad
    ''' address before dilleribindir replaces this instance.
    ''' </summary>
    Dim diloku As New cokdil.diloku(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\dil.xml")
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Making the label a child of the top picture lets Transparent show the picture behind it
        ' rather than the form.
        lbl_baslik.Parent = resim_tepearka
        lbl_baslik.BackColor = Color.Transparent
        lbl_baslik.Text = "Fidyo 2.0"

        Dim adres As New Uri("http://ads.example/reklamlar/alt_1.aspx?versiyon=2.0&dil=" & diloku.item("dosyaadi"))
        wb_reklam.Url = adres
        ' The movies and the playlist go to the user's own folder, which needs no administrator rights.
        sistemyolu = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "fidyo")
        Directory.CreateDirectory(sistemyolu)
        ' FileMode.Create truncates any existing copy, so every start rewrites fidyo.swf from the
        ' resource; the stream is disposed before the control loads the file.
        Dim dosya As New FileStream(sistemyolu & "\fidyo.swf", FileMode.Create, FileAccess.Write)
        dosya.Write(My.Resources.fidyo, 0, My.Resources.fidyo.Length)
        dosya.Dispose()
        AxShockwaveFlash1.Stop()
        AxShockwaveFlash1.Movie = sistemyolu & "\fidyo.swf"
        AxShockwaveFlash1.Play()
        dilleribindir()
        kisayolyap()
    End Sub

    Private Sub btn_play_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_play.Click
        flvac.Filter = "*.flv|*.flv"
        flvac.Title = diloku.item("birdosyasecin")
        flvac.Multiselect = True
        flvac.RestoreDirectory = True


        ' With several files chosen, the loop below leaves the window and label titles set to the
        ' last file's name.
        If flvac.ShowDialog() = DialogResult.OK Then
            If flvac.FileNames.Length = 1 Then
                Me.Text = dosyadial(flvac.FileNames(0))
                lbl_baslik.Text = dosyadial(flvac.FileNames(0))
            End If
            Dim clipsxml As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>"



            clipsxml &= "<Play_list>"
            For zmd As Integer = 0 To flvac.FileNames.Length - 1
                Me.Text = dosyadial(flvac.FileNames(zmd))
                lbl_baslik.Text = dosyadial(flvac.FileNames(zmd))

                ' Escape turns quotes, ampersands and angle brackets into entities so a path can't
                ' end the attribute early; e.g. C:\v\a.flv gives <Clip><Chemin
                ' value="C:\v\a.flv"/><Titre value="a"/></Clip>.
                clipsxml &= "<Clip><Chemin value=" & Chr(34) & Security.SecurityElement.Escape(flvac.FileNames(zmd)) & Chr(34) & "/><Titre value=" & Chr(34) & Security.SecurityElement.Escape(dosyadial(flvac.FileNames(zmd))) & Chr(34) & "/></Clip>"


            Next
            clipsxml &= "</Play_list>"

            ' Clips.xml is written next to Clips.swf, in the same folder.
            Dim dosya As New FileStream(sistemyolu & "\Clips.swf", FileMode.Create, FileAccess.Write)
            dosya.Write(My.Resources.clips, 0, My.Resources.clips.Length)
            dosya.Dispose()
            ' The control switches to Clips.swf only if the playlist was written; otherwise the
            ' current movie keeps playing and the "mesaj5" text is shown.
            If txtkaydet(clipsxml, sistemyolu & "\Clips.xml") = True Then
                AxShockwaveFlash1.Stop()
                AxShockwaveFlash1.Movie = sistemyolu & "\Clips.swf"
                AxShockwaveFlash1.Play()
            Else
               MsgBox(diloku.item("mesaj5"))
            End If
            
        End If


    End Sub
    '//////////////////////
    Public Function dosyaoku(ByVal FullPath As String) As String
        Try
            Dim objReader As New IO.StreamReader(FullPath)
            Dim AryText As String

            AryText = objReader.ReadToEnd
            objReader.Close()
            Return AryText

        Catch ex As Exception
            ' On failure the error text, prefixed by the "hata" entry, comes back in place of the
            ' content, so a caller gets a string either way.
            Return diloku.item("hata") & ex.Message
        End Try
    End Function

    Public Function txtkaydet(ByVal strData As String, ByVal FullPath As String) As Boolean
        Try
            ' This StreamWriter constructor overwrites the file and writes UTF-8 without a byte
            ' order mark, matching the header declared in btn_play_Click.
            Dim objWriter As New System.IO.StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            Return True


        Catch ex As Exception
            ' Any failure, such as a locked file or missing folder, is reported only as False.
            Return False
        End Try

    End Function
    
    Private Sub resim_tepearka_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles resim_tepearka.MouseDown
        MyBase.OnMouseDown(e)
        _StartXY = MousePosition
        _MouseDown = True
    End Sub

    Private Sub resim_tepearka_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles resim_tepearka.MouseMove
        MyBase.OnMouseMove(e)
        If _MouseDown Then
            Dim intX As Integer = MousePosition.X - _StartXY.X
            Dim intY As Integer = MousePosition.Y - _StartXY.Y

            Me.Left += intX
            Me.Top += intY

            _StartXY = MousePosition
        End If
    End Sub

    Private Sub resim_tepearka_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles resim_tepearka.MouseUp
        MyBase.OnMouseUp(e)
        _MouseDown = False
    End Sub
    Private Sub kapatkardes()
        ' File.Delete does not throw for a missing file, so closing before any playlist was built
        ' still works; fidyo.swf is left in place.
        File.Delete(sistemyolu & "\Clips.swf")
        File.Delete(sistemyolu & "\Clips.xml")
        Me.Close()
    End Sub
    Public Function dosyadial(ByVal yol As String) As String
        ' This keeps the text after the last backslash or slash and removes every case-sensitive
        ' ".flv": "C:\v\a.flv" and "/v/a.flv" give "a".
        Dim ayir() As String = yol.Split("\"c, "/"c)
        Return ayir(ayir.Length - 1).Replace(".flv", "")
    End Function

    Private Sub btn_kapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kapat.Click
        kapatkardes()
    End Sub

    Private Sub btn_indir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_indir.Click
        ' Each click opens a new, modeless indir window, while hakkinda and diller open as modal
        ' dialogs.
        Dim yenipenc As New indir
        yenipenc.Show()
    End Sub

    Private Sub btn_hakkinda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_hakkinda.Click
        Dim hakkindaac As New hakkinda
        hakkindaac.ShowDialog()
    End Sub

    Private Sub btn_diller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_diller.Click
        Dim dilac As New diller
        dilac.ShowDialog()
    End Sub
    Public Sub dilleribindir()
        ' Re-reads dil.xml from scratch, so the button texts reflect the file as it is at the time
        ' of the call.
        diloku = New cokdil.diloku(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\dil.xml")
        btn_play.Text = diloku.item("oynat")
        btn_indir.Text = diloku.item("indir")
        btn_diller.Text = diloku.item("diller")
        btn_hakkinda.Text = diloku.item("hakkinda")
        btn_kapat.Text = diloku.item("kapat")
    End Sub

    Public Sub kisayolyap()
        ' Called on every load; Save overwrites the desktop fidyo.lnk each time, pointing at
        ' fidyo.exe and its icon under Program Files.
        Dim masaustu As IWshRuntimeLibrary.WshShell = New IWshRuntimeLibrary.WshShellClass()
        Dim kisayol As IWshRuntimeLibrary.IWshShortcut
        kisayol = CType(masaustu.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\fidyo.lnk"), IWshRuntimeLibrary.IWshShortcut)
        kisayol.IconLocation = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\fidyoikon.ico"
        kisayol.TargetPath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\fidyo.exe"
        kisayol.Save()

        
            Dim pencerelistesi As IWshRuntimeLibrary.WshShell = New IWshRuntimeLibrary.WshShellClass()
            Dim kisayol2 As IWshRuntimeLibrary.IWshShortcut
        ' The same shortcut is written again into the current user's Programs menu folder.
        kisayol2 = CType(pencerelistesi.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Programs) & "\fidyo.lnk"), IWshRuntimeLibrary.IWshShortcut)
        kisayol2.IconLocation = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\fidyoikon.ico"
        kisayol2.TargetPath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\fidyo\fidyo.exe"
        kisayol2.Save()


    End Sub




End Class
