Imports System.Xml.Linq
Imports Fidyo.My

Public Class FidyoTests
    Private ana As Fidyo.Form1
    ''' <summary>
    ''' Two places a shortcut is looked for: the desktop folder and the root. Both are deleted
    ''' before each test and read back in the start test, so their content must come from this run.
    ''' </summary>
    Private ReadOnly kisayollar() As String = {Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "/fidyo.lnk", "/fidyo.lnk"}

    <SetUp>
    Public Sub Ac()
        ' The old shortcuts and fidyo.swf are deleted first, so the start test sees only what the
        ' newly loaded main window writes.
        For Each eski As String In kisayollar.Concat({Yerel("fidyo.swf")})
            File.Delete(eski)
        Next
        ' Copies the English language file over /fidyo/dil.xml before the form is made. Every
        ' caption asserted here is English, and the Languages test leaves German in place.
        Dil("en_us")
        ' My.Forms builds a new default instance once the teardown has disposed the previous one,
        ' so each test gets a freshly loaded main window.
        ana = MyProject.Forms.Form1
        ana.Show()
    End Sub

    <TearDown>
    Public Sub Kapat()
        ' The open forms are copied to a list first, because disposing a form takes it out of
        ' Application.OpenForms while the loop would still be walking it.
        For Each p As Form In Application.OpenForms.Cast(Of Form)().ToList()
            p.Dispose()
        Next
    End Sub

    <Test>
    Public Sub StartShowsCaptionsPlaysTheIntroAndWritesShortcuts()
        Assert.That({ana.btn_play.Text, ana.btn_indir.Text, ana.btn_diller.Text, ana.btn_hakkinda.Text, ana.btn_kapat.Text}, [Is].EqualTo({"Play", "Download", "Languages", "About", "Close"}))
        Assert.That(ana.lbl_baslik.Text, [Is].EqualTo("Fidyo 2.0"))
        ' The title label must sit on the top picture as its parent, not on the form.
        Assert.That(ana.lbl_baslik.Parent, [Is].SameAs(ana.resim_tepearka))
        ' The player is given a path with backslashes; turning them into slashes lets it compare
        ' with Yerel's path on this machine.
        Assert.That(ana.AxShockwaveFlash1.Movie.Replace("\", "/"), [Is].EqualTo(Yerel("fidyo.swf")))
        Assert.That(ana.AxShockwaveFlash1.Playing)
        ' The intro movie written to disk must match the embedded resource byte for byte.
        Assert.That(File.ReadAllBytes(Yerel("fidyo.swf")), [Is].EqualTo(Resources.fidyo))
        For Each kisayol As String In kisayollar
            ' Each shortcut file names the program and its icon by Windows-style paths under
            ' \fidyo.
            Assert.That(File.ReadAllText(kisayol), Does.Contain("\fidyo\fidyo.exe").And.Contain("\fidyo\fidyoikon.ico"))
        Next
    End Sub

    <Test>
    Public Sub PlayWritesThePlaylistAndSwitchesThePlayer()
        ' A name with a space and an ampersand checks two things: the dialog's quoting of several
        ' names, and the escaping of "&" in the playlist, since XDocument.Load fails on a bare
        ' ampersand.
        Dim klasor As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fidyo-oynat")).FullName
        Dim dosyalar() As String = {Path.Combine(klasor, "Tom & Jerry.flv"), Path.Combine(klasor, "iki.flv")}
        For Each d As String In dosyalar
            File.WriteAllBytes(d, New Byte() {})
        Next
        ' With two paths, the dialog's name box receives both in quotes, separated by a space.
        Yanitla(Sub() ana.btn_play.PerformClick(), DosyaSec(dosyalar))

        ' The window title and the label take the last chosen file's name without its extension:
        ' "iki".
        Assert.That({ana.Text, ana.lbl_baslik.Text}, [Is].EqualTo({"iki", "iki"}))
        Dim klipler = XDocument.Load(Yerel("Clips.xml")).Root.Elements("Clip")
        ' Each Clip element holds the path in Chemin and the title in Titre, as value attributes,
        ' in the order the files were chosen.
        Assert.That(klipler.Select(Function(k) k.Element("Chemin").@value), [Is].EqualTo(dosyalar))
        Assert.That(klipler.Select(Function(k) k.Element("Titre").@value), [Is].EqualTo({"Tom & Jerry", "iki"}))
        ' Playing switches the player from the intro to Clips.swf, written from its embedded
        ' resource, and leaves it playing.
        Assert.That(File.ReadAllBytes(Yerel("Clips.swf")), [Is].EqualTo(Resources.clips))
        Assert.That(ana.AxShockwaveFlash1.Movie.Replace("\", "/"), [Is].EqualTo(Yerel("Clips.swf")))
        Assert.That(ana.AxShockwaveFlash1.Playing)
    End Sub

    <Test>
    Public Sub PlayShowsMesaj5AndKeepsTheMovieWhenThePlaylistCannotBeWritten()
        Dim flv As String = Path.Combine(Path.GetTempPath(), "bir.flv")
        File.WriteAllBytes(flv, New Byte() {})
        ' A directory named Clips.xml makes writing the playlist fail. The file is deleted first,
        ' because a file already at that path would stop the directory being created.
        File.Delete(Yerel("Clips.xml"))
        Directory.CreateDirectory(Yerel("Clips.xml"))
        Dim mesajlar As New List(Of String)
        Try
            ' The open dialog is answered with the file, and the error message box is read and
            ' dismissed.
            Yanitla(Sub() ana.btn_play.PerformClick(), DosyaSec(flv), Mesaj(mesajlar))
        Finally
            ' Removing the directory in Finally lets later tests write the playlist even when this
            ' one fails.
            Directory.Delete(Yerel("Clips.xml"))
        End Try
        Assert.That(mesajlar, [Is].EqualTo({"The playlist could not be saved."}))
        ' After the failure, the player still holds the intro movie.
        Assert.That(ana.AxShockwaveFlash1.Movie.Replace("\", "/"), [Is].EqualTo(Yerel("fidyo.swf")))
    End Sub

    <Test>
    Public Sub LanguagesReplacesDilXmlAndRecaptionsTheMainWindow()
        Dim dugmeler As Integer
        Yanitla(Sub() ana.btn_diller.PerformClick(),
                Sub(diller)
                    Dim dugme = diller.Controls.OfType(Of Button)()
                    dugmeler = dugme.Count()
                    dugme.First(Function(b) b.Text = "Deutsch").PerformClick()
                End Sub)

        ' One button per language file, 26 in all.
        Assert.That(dugmeler, [Is].EqualTo(26))
        ' Choosing a language copies that language's file over dil.xml byte for byte.
        Assert.That(File.ReadAllBytes("/fidyo/dil.xml"), [Is].EqualTo(File.ReadAllBytes("/fidyo/diller/de.xml")))
        ' The main window is recaptioned at once, without being reopened.
        Assert.That({ana.btn_play.Text, ana.btn_kapat.Text}, [Is].EqualTo({"Abspielen", "Schließen"}))
        ' The main window must be enabled again once the modal window has closed.
        Assert.That(ana.Enabled)
    End Sub

    <Test>
    Public Sub AboutShowsItsTextAndCloses()
        Dim metin As String = Nothing, kapat As String = Nothing
        Yanitla(Sub() ana.btn_hakkinda.PerformClick(),
                Sub(hakkinda)
                    ' The texts are read before Close is pressed, while the About window still
                    ' exists.
                    Dim h = DirectCast(hakkinda, Fidyo.hakkinda)
                    metin = h.lbl_hakkinda.Text
                    kapat = h.btn_kapat.Text
                    h.btn_kapat.PerformClick()
                End Sub)

        Assert.That(metin, [Is].EqualTo("Fidyo 2.0 plays FLV videos and downloads them from video sites."))
        Assert.That(kapat, [Is].EqualTo("Close"))
        Assert.That(ana.Enabled)
    End Sub

    <Test>
    Public Sub DraggingMovesTheBorderlessWindows()
        ' The setup window and two of Fidyo's other windows are dragged the same way as the main
        ' window.
        Dim diller As New Fidyo.diller, hakkinda As New Fidyo.hakkinda, kurulum As New fidyo_setup.Form1
        For Each pencere As Form In {ana, diller, hakkinda, kurulum}
            pencere.Show()
        Next
        ' Child controls that cover a window are included, since pressing on them must move the
        ' form they belong to.
        For Each tutulan As Control In {ana, ana.resim_tepearka, diller, hakkinda, hakkinda.lbl_hakkinda, kurulum}
            Dim pencere As Form = tutulan.FindForm()
            ' The window starts at (100,100) and the cursor goes from (300,300) to (310,295) and
            ' then (330,290). That is an offset of (30,-10), so the window must end at (130,90).
            pencere.Location = New Point(100, 100)
            ' The event arguments stay at (5,5) throughout, so the expected location can only
            ' follow the cursor's movement.
            Dim basili As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
            Cursor.Position = New Point(300, 300)
            Olay(tutulan, "OnMouseDown", basili)
            Cursor.Position = New Point(310, 295)
            Olay(tutulan, "OnMouseMove", basili)
            Cursor.Position = New Point(330, 290)
            Olay(tutulan, "OnMouseMove", basili)
            Olay(tutulan, "OnMouseUp", basili)
            ' After the button is released, the move to (400,400) must leave the window where it
            ' is.
            Cursor.Position = New Point(400, 400)
            Olay(tutulan, "OnMouseMove", basili)
            ' The control's name in the failure message tells which of the six drags went wrong.
            Assert.That(pencere.Location, [Is].EqualTo(New Point(130, 90)), tutulan.Name)
        Next
    End Sub

    <Test>
    Public Sub CloseDeletesThePlaylistButNotTheIntro()
        ' Closing is tried by the Close button and by clicking the close picture.
        For Each kapatan As Action In {Sub() ana.btn_kapat.PerformClick(), Sub() Olay(ana.resim_kapa, "OnClick", EventArgs.Empty)}
            ' Each pass takes the default instance again, which is a new window after the previous
            ' pass disposed it.
            ana = MyProject.Forms.Form1
            ana.Show()
            ' Empty playlist files are made before closing, so that their removal is visible.
            File.WriteAllText(Yerel("Clips.swf"), "")
            File.WriteAllText(Yerel("Clips.xml"), "")
            kapatan()
            Assert.That(ana.IsDisposed)
            Assert.That(File.Exists(Yerel("Clips.swf")) OrElse File.Exists(Yerel("Clips.xml")), [Is].False)
            ' The intro movie stays for the next start.
            Assert.That(File.Exists(Yerel("fidyo.swf")))
        Next
    End Sub
End Class
