' The setup (jobs 1 and 2) and the language files it installs.
Public Class KurulumTests
    <Test>
    Public Sub SetupInstallsFidyoAndShowsOneButtonPerLanguage()
        ' Removes the installation the fixture made, so the setup is checked from an empty start.
        Directory.Delete("/fidyo", True)
        Dim kurulum As New fidyo_setup.Form1
        ' Showing the window is enough to install: the files are asserted right after.
        kurulum.Show()
        Try
            Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
            ' The program and its three interop libraries are copied unchanged from the test's bin
            ' folder.
            Assert.That(File.ReadAllBytes("/fidyo/fidyo.exe"), [Is].EqualTo(File.ReadAllBytes(Path.Combine(bin, "Fidyo.exe"))))
            For Each dll As String In {"Interop.ShockwaveFlashObjects.dll", "AxInterop.ShockwaveFlashObjects.dll", "Interop.IWshRuntimeLibrary.dll"}
                Assert.That(File.ReadAllBytes("/fidyo/" & dll), [Is].EqualTo(File.ReadAllBytes(Path.Combine(bin, dll))), dll)
            Next
            Assert.That(File.Exists("/fidyo/fidyoikon.ico"))
            ' One language file and one button per language, 26 of each.
            Assert.That(Directory.GetFiles("/fidyo/diller").Length, [Is].EqualTo(26))

            Dim dugmeler As IEnumerable(Of Button) = kurulum.Controls.OfType(Of Button)()
            Assert.That(dugmeler.Count(), [Is].EqualTo(26))
            ' A button's Tag holds its language file's path, and its text is the language's own
            ' name.
            Assert.That(dugmeler.First(Function(b) CStr(b.Tag).EndsWith("ja.xml")).Text, [Is].EqualTo("日本語"))
            Assert.That(dugmeler.First(Function(b) CStr(b.Tag).EndsWith("en_us.xml")).Text, [Is].EqualTo("English (US)"))
            ' The buttons stand in two columns, 16 at x 20 and 10 at x 220, in a window 440 wide.
            Assert.That(dugmeler.Count(Function(b) b.Left = 20), [Is].EqualTo(16))
            Assert.That(dugmeler.Count(Function(b) b.Left = 220), [Is].EqualTo(10))
            Assert.That(kurulum.Width, [Is].EqualTo(440))
            Assert.That(kurulum.Icon, [Is].Not.Null)
        Finally
            kurulum.Dispose()
        End Try
    End Sub

    <Test>
    Public Sub LanguageButtonWritesDilXmlAndStartsFidyo()
        ' As the README starts the setup: the started program finds its DLLs beside it in /fidyo.
        Environment.SetEnvironmentVariable("MONO_PATH", "/fidyo")
        ' Deleting fidyo.swf lets its reappearance prove that the started program loaded its main
        ' window.
        File.Delete(Yerel("fidyo.swf"))
        Dim kurulum As New fidyo_setup.Form1
        kurulum.Show()
        ' Pressing a language button closes the setup and copies that language's file over
        ' dil.xml.
        kurulum.Controls.OfType(Of Button)().First(Function(b) b.Text = "Türkçe").PerformClick()

        Assert.That(kurulum.IsDisposed)
        Assert.That(File.ReadAllBytes("/fidyo/dil.xml"), [Is].EqualTo(File.ReadAllBytes("/fidyo/diller/tr.xml")))
        ' The started Fidyo's main window writes fidyo.swf as it loads; then the program is ended.
        For i As Integer = 1 To 200
            ' Polls up to 200 times at 100 ms each, about 20 seconds.
            If File.Exists(Yerel("fidyo.swf")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Looks through /proc for a process whose command line names \fidyo\fidyo.exe; the
        ' folder's name is its process id.
        Dim baslayan As String = Directory.GetDirectories("/proc").FirstOrDefault(Function(d) KomutSatiri(d).Contains("\fidyo\fidyo.exe"))
        ' The process is killed before the asserts, so the program is ended even when they fail.
        If baslayan IsNot Nothing Then Process.GetProcessById(CInt(Path.GetFileName(baslayan))).Kill()
        Assert.That(baslayan, [Is].Not.Null)
        Assert.That(File.Exists(Yerel("fidyo.swf")))
    End Sub

    ' A process's command line, or "" where it has none or has ended.
    Private Function KomutSatiri(ByVal surec As String) As String
        ' Any error reading the entry gives "", whether the entry has no cmdline or its process
        ' has just ended.
        Try
            Return File.ReadAllText(surec & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    <Test>
    Public Sub EveryLanguageFileHoldsEveryKeyTheCodeReads()
        ' The keys every language file must give a non-empty value for.
        Dim anahtarlar() As String = {"oynat", "indir", "diller", "hakkinda", "kapat", "hakkindametin", "birdosyasecin", "kayityerisecin", "kaydet", "adres", "dosyaboyutu", "hata", "mesaj1", "mesaj2", "mesaj3", "mesaj4", "mesaj5"}
        For Each dosya As String In Directory.GetFiles("/fidyo/diller")
            Dim dil As New Fidyo.cokdil.diloku(dosya)
            ' The dosyaadi entry must equal the file's name without its extension, as "de" for
            ' de.xml.
            Assert.That(dil.item("dosyaadi"), [Is].EqualTo(Path.GetFileNameWithoutExtension(dosya)))
            ' An empty value counts as missing; the file's path in the failure message tells which
            ' file lacks it.
            Assert.That(anahtarlar.Where(Function(a) dil.item(a) = ""), [Is].Empty, dosya)
        Next
    End Sub
End Class
