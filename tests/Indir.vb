' The download window (job 5), against the video sites' stand-in that http_proxy points at.
Public Class IndirTests
    ''' <summary>
    ''' The download window, made anew and shown for each test.
    ''' </summary>
    Private indir As Fidyo.indir

    <SetUp>
    Public Sub Ac()
        ' English captions make the expected message texts English.
        Dil("en_us")
        indir = New Fidyo.indir
        indir.Show()
    End Sub

    <TearDown>
    Public Sub Kapat()
        indir.Dispose()
    End Sub

    ''' <summary>
    ''' Fills in the address, presses Save and answers the save dialog with a temporary path, then
    ''' answers any further windows with cevaplar. It returns that path. The old file is deleted
    ''' first, so a leftover cannot pass for a download.
    ''' </summary>
    Private Function Kaydet(ByVal adres As String, ByVal ParamArray cevaplar() As Action(Of Form)) As String
        Dim kayit As String = Path.Combine(Path.GetTempPath(), "indirilen.flv")
        File.Delete(kayit)
        indir.txt_adres.Text = adres
        Yanitla(Sub() indir.btn_kaydet.PerformClick(), {DosyaSec(kayit)}.Concat(cevaplar).ToArray())
        Return kayit
    End Function

    ''' <summary>
    ''' Each site's address shape, all with the id 1234567890, whose video is served from the
    ''' videolar folder.
    ''' </summary>
    <TestCase("http://www.youtube.com/watch?v=1234567890&feature=related")>
    <TestCase("http://video.google.com/videoplay?docid=1234567890&hl=en")>
    <TestCase("http://www.metacafe.com/watch/1234567890/kedi/")>
    <TestCase("http://www.dailymotion.com/video/1234567890")>
    <TestCase("http://www.break.com/index/1234567890.html")>
    <TestCase("http://vids.myspace.com/index.cfm?fuseaction=vids.individual&videoid=1234567890")>
    Public Sub SaveDownloadsTheSitesVideo(ByVal adres As String)
        Dim mesajlar As New List(Of String)
        Dim kayit As String = Kaydet(adres, Mesaj(mesajlar))

        Assert.That(mesajlar, [Is].EqualTo({"The download is complete."}))
        ' The saved file must match the served video byte for byte.
        Assert.That(File.ReadAllBytes(kayit), [Is].EqualTo(File.ReadAllBytes(Path.Combine(Videolar, "1234567890.flv"))))
        ' The progress bar ends full, at 5000.
        Assert.That(indir.ProgressBar1.Value, [Is].EqualTo(5000).And.EqualTo(indir.ProgressBar1.Maximum))
        Assert.That(indir.lbl_durum.Text, Does.StartWith("File size : "))
        ' Save is enabled again once the download is done.
        Assert.That(indir.btn_kaydet.Enabled)
    End Sub

    <Test>
    Public Sub SiteyakalaLetsTheLastMatchWin()
        ' An address naming youtube and then break.com yields "break", and one naming dailymotion
        ' and then myspace.com yields "myspace". A site matching none yields "bizdeolmayansite".
        Assert.That(indir.siteyakala("http://www.youtube.com/watch?v=1&from=www.break.com"), [Is].EqualTo("break"))
        Assert.That(indir.siteyakala("http://www.dailymotion.com/video/1?myspace.com"), [Is].EqualTo("myspace"))
        Assert.That(indir.siteyakala("http://www.example.com/video/1"), [Is].EqualTo("bizdeolmayansite"))
    End Sub

    <Test>
    Public Sub SaveReportsAnEmptyAddressAnUnknownSiteAFailedDownloadAndAFailedLookupAndCloseCloses()
        Assert.That({indir.Text, indir.lbl_adres.Text, indir.btn_kaydet.Text, indir.btn_kapat.Text}, [Is].EqualTo({"Download", "Address", "Save", "Close"}))
        Dim mesajlar As New List(Of String)
        ' An empty address is refused before any dialog opens, so only the message box is
        ' answered.
        indir.txt_adres.Text = ""
        Yanitla(Sub() indir.btn_kaydet.PerformClick(), Mesaj(mesajlar))
        Kaydet("http://www.example.com/video/1234567890", Mesaj(mesajlar))
        ' The stand-in has no 1111111111.flv: the download answers 404.
        Kaydet("http://vids.myspace.com/index.cfm?videoid=1111111111", Mesaj(mesajlar))
        ' Nor a page for it: the address lookup itself fails.
        Kaydet("http://www.dailymotion.com/video/1111111111", Mesaj(mesajlar))

        ' The messages arrive in the order of the four attempts.
        Assert.That(mesajlar, [Is].EqualTo({"Enter an address.", "This site is not supported.", "The download failed.", "The download failed."}))
        Assert.That(indir.btn_kaydet.Enabled)
        Dim kayit As String = Path.Combine(Path.GetTempPath(), "bulunmayan.flv")
        ' The token t=0 is not one the server made for this id, so the video address answers 404
        ' and DosyaGetir returns False.
        Assert.That(indir.DosyaGetir("http://youtube.com/get_video?video_id=1234567890&t=0", indir.ProgressBar1, kayit), [Is].False)
        ' Close disposes the window.
        indir.btn_kapat.PerformClick()
        Assert.That(indir.IsDisposed)
    End Sub
End Class
