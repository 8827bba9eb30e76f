' Downloads a video to a user-chosen .flv file from a page address on one of several video sites.
' The save handler picks a site by substrings of the address, then hands it to that site's
' resolver. Each resolver turns the page address into a direct file address, fetching pages
' through getir, which follows redirects, reports the final address and keeps cookies in oCookies
' between calls. DosyaGetir then streams the file to disk while updating the progress bar, title
' and status label. Application.DoEvents calls keep the form responsive, so the save button is
' disabled while a download runs.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Public Class indir
    ''' <summary>
    ''' Cookies collected by getir and sent with its later requests; DosyaGetir does not use them.
    ''' </summary>
    Dim oCookies As New CookieCollection
    Public kayityeri As String
    ''' <summary>
    ''' Running byte count of the current download; it is reset to zero only after a download
    ''' completes.
    ''' </summary>
    Dim scaricato As Double
    Dim scaricatoTemp As Double
    ''' <summary>
    ''' Captions and messages are looked up by key in the dil.xml file under Program Files, read
    ''' when the form is created.
    ''' </summary>
    Dim diloku As New cokdil.diloku(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\fidyo\dil.xml")

    Private Sub btn_kapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kapat.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Nothing is resolved or fetched until the user has confirmed a save path.
    ''' </summary>
    Private Sub btn_kaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kaydet.Click
        If Len(txt_adres.Text) > 0 Then
            Dim site As String = siteyakala(txt_adres.Text)
            Dim hatavar As Boolean
            Dim desteklenmeyen As Boolean

            kaydet.Filter = "*.flv|*.flv"
            kaydet.Title = diloku.item("kayityerisecin")
            kaydet.RestoreDirectory = True
            kaydet.CheckPathExists = True

            ' The dialog's file name is written by DosyaGetir and also kept in kayityeri.
            If kaydet.ShowDialog = Windows.Forms.DialogResult.OK Then
                kayityeri = kaydet.FileName

                Try
                    Select Case site
                        Case "youtube"
                            btn_kaydet.Enabled = False
                            ' DosyaGetir returns True only when the whole file was written, so
                            ' hatavar True marks the completed path below despite its name.
                            hatavar = DosyaGetir(youtube(txt_adres.Text), ProgressBar1, kaydet.FileName)
                        Case "google"
                            btn_kaydet.Enabled = False
                            hatavar = DosyaGetir(google(txt_adres.Text), ProgressBar1, kaydet.FileName)
                        Case "metacafe"
                            btn_kaydet.Enabled = False
                            hatavar = DosyaGetir(metacafe(txt_adres.Text), ProgressBar1, kaydet.FileName)
                        Case "dailymotion"
                            btn_kaydet.Enabled = False
                            hatavar = DosyaGetir(dailymotion(txt_adres.Text), ProgressBar1, kaydet.FileName)
                        Case "break"
                            btn_kaydet.Enabled = False
                            hatavar = DosyaGetir([break](txt_adres.Text), ProgressBar1, kaydet.FileName)
                        Case "myspace"
                            btn_kaydet.Enabled = False
                            hatavar = DosyaGetir(myspace(txt_adres.Text), ProgressBar1, kaydet.FileName)
                        Case Else
                            ' Unsupported addresses show their own message, and this flag stops
                            ' the second message below; the button was never disabled here.
                            desteklenmeyen = True
                            MsgBox(diloku.item("mesaj1"))
                            hatavar = False
                    End Select
                Catch
                    ' A lookup that fails (no page, or no address in it) is a failed download.
                    hatavar = False
                End Try

                ' Both outcomes re-enable the button that was disabled before the download
                ' started.
                If hatavar = True Then
                    MsgBox(diloku.item("mesaj2"))
                    btn_kaydet.Enabled = True
                Else
                    If desteklenmeyen = False Then
                        MsgBox(diloku.item("mesaj3"))
                        btn_kaydet.Enabled = True
                    End If
                End If
            End If
        Else
            MsgBox(diloku.item("mesaj4"))
        End If
    End Sub

    ''' <summary>
    ''' Every check runs and a later match overwrites an earlier one, so an address containing both
    ''' "youtube.com" and "myspace.com" yields "myspace". With no match the default value falls to
    ''' Case Else in the caller.
    ''' </summary>
    Function siteyakala(ByVal adres As String) As String
        Dim site As String = "bizdeolmayansite"

        'youtube
        If InStr(adres, "youtube.com") > 0 Then
            site = "youtube"
        End If

        'google
        If InStr(adres, "video.google.com") > 0 Then
            site = "google"
        End If

        'metacafe
        If InStr(adres, "metacafe.com") > 0 Then
            site = "metacafe"
        End If

        'dailymotion
        If InStr(adres, "dailymotion.com") > 0 Then
            site = "dailymotion"
        End If

        'break
        If InStr(adres, "break.com") > 0 Then
            site = "break"
        End If

        'myspace
        If InStr(adres, "myspace.com") > 0 Then
            site = "myspace"
        End If

        Return site
    End Function

    Function youtube(ByVal adres As String) As String
        Application.DoEvents()
        Dim tampstr() As String = Split(adres, "&")
        Dim sonadres As String
        Dim encode As String = Replace(tampstr(0), "http://www.youtube.com/watch?v=", "")
        Dim newadres As String = "http://www.youtube.com/v/" & encode
        Dim kaynak As String
        Dim url As String

        kaynak = getir(newadres, sonadres)
        kaynak = Nothing
        tampstr = Split(sonadres, "t=")
        url = "http://youtube.com/get_video?video_id=" & encode & "&t=" & tampstr(1)
        tampstr = Nothing

        Return url
    End Function

    Function metacafe(ByVal adres As String) As String
        Dim adres_ As String = Replace(adres, "http://", "")
        Dim parcalar() As String = adres_.Split("/")
        Dim id As String = parcalar(2)
        parcalar = Nothing
        Dim newkaynak As String = getir("http://www.metacafe.com/fplayer.php?t=embedded&fs=n&itemID=" & id)
        Dim vidkaynak As String
        Dim vidurl As String

        vidkaynak = "url=\""(.|\n)*?"""
        newkaynak = Regex.Matches(newkaynak, vidkaynak)(0).ToString
        newkaynak = Replace(newkaynak, "url=" & Chr(34), "")
        vidurl = Replace(newkaynak, Chr(34), "")
        newkaynak = Nothing

        Return vidurl
    End Function

    ''' <summary>
    ''' The address is found in three steps: the page is cut from its "video_player_embed_preview"
    ''' marker, and the first embed src="..." after it is fetched. The final address of that
    ''' request, after redirects, holds the wanted address between "&amp;url=" and
    ''' "&amp;previewURL=", which is then percent-decoded. If the marker is missing, InStr gives 0
    ''' and Mid throws.
    ''' </summary>
    Function dailymotion(ByVal adres As String) As String

        Dim ilkkaynak As String = getir(adres)
        Dim ilkvidkaynak, ikincividkaynak, ikincividkaynak2, ucuncuvidkaynak, ucuncuvidkaynak2 As String

        ilkkaynak = Mid(ilkkaynak, InStr(ilkkaynak, "video_player_embed_preview"))

        ilkvidkaynak = "embed src=\""(.|\n)*?"""

        ilkkaynak = Regex.Matches(ilkkaynak, ilkvidkaynak)(0).ToString
        ilkkaynak = Replace(ilkkaynak, "embed src=" & Chr(34), "")
        ilkkaynak = Replace(ilkkaynak, Chr(34), "")

        ikincividkaynak2 = ""
        ilkkaynak = getir(ilkkaynak, ikincividkaynak2)

        ikincividkaynak = "&url=(.|\n)*?&previewURL="

        ikincividkaynak = Regex.Matches(ikincividkaynak2, ikincividkaynak)(0).ToString

        ikincividkaynak = Replace(ikincividkaynak, "&url=", "")
        ikincividkaynak = Replace(ikincividkaynak, "&previewURL=", "")

        ikincividkaynak = gogleflvadresduzelt(ikincividkaynak)

        ucuncuvidkaynak = "/flv/(.|\n)*?\?"
        ucuncuvidkaynak2 = Regex.Matches(ikincividkaynak, ucuncuvidkaynak)(0).ToString

        ucuncuvidkaynak2 = Replace(ucuncuvidkaynak2, "/flv/", "")
        ucuncuvidkaynak2 = Replace(ucuncuvidkaynak2, ".flv?", "")
        ilkkaynak = Nothing

        Return ikincividkaynak

    End Function

    ''' <summary>
    ''' The file address is the text between the escaped videoUrl marker and the quote before
    ''' "allowScriptAccess" on the page, percent-decoded by gogleflvadresduzelt.
    ''' </summary>
    Function google(ByVal adres As String) As String
        Dim tempdocid() As String = Split(adres, "docid=")
        Dim docid As String
        Dim kaynak As String
        Dim videokaynak As String
        Dim gurl As String

        If InStr(tempdocid(1), "&") > 0 Then
            tempdocid = Split(tempdocid(1), "&")
            docid = tempdocid(0)
        Else
            docid = tempdocid(1)
        End If
        tempdocid = Nothing

        kaynak = getir(adres)
        videokaynak = "videoUrl\\u003d(.|\n)*?\\"" allowScriptAccess"

        kaynak = Regex.Matches(kaynak, videokaynak)(0).ToString
        kaynak = Replace(kaynak, "videoUrl\u003d", "")
        kaynak = Replace(kaynak, Chr(34) & " allowScriptAccess", "")

        gurl = gogleflvadresduzelt(kaynak)
        kaynak = Nothing

        Return gurl
    End Function

    Function [break](ByVal adres As String) As String

        Dim yenidurum As String = Replace(adres, "http://", "")
        Dim parca() As String = yenidurum.Split("/")
        Dim isim As String = parca(parca.Length - 1)
        isim = Replace(isim, ".html", "")
        parca = Nothing
        Dim kaynak As String = getir(adres)
        Dim videoid As String
        Dim dosyaadresi As String
        Dim url As String

        videoid = Regex.Matches(kaynak, "sGlobalFileName='(.|\n)*?'")(0).ToString
        videoid = Replace(videoid, "sGlobalFileName='", "")
        videoid = Replace(videoid, "'", "")

        dosyaadresi = Regex.Matches(kaynak, "sGlobalContentFilePath='(.|\n)*?'")(0).ToString
        dosyaadresi = Replace(dosyaadresi, "sGlobalContentFilePath='", "")
        dosyaadresi = Replace(dosyaadresi, "'", "")

        url = Regex.Matches(kaynak, "sVidLoc', '(.|\n)*?'")(0).ToString
        url = Replace(url, "sVidLoc', '", "")
        url = Replace(url, "'", "") & dosyaadresi & "/" & videoid & ".flv"

        Return url
    End Function

    ''' <summary>
    ''' No page is fetched; the address is built from the ten characters after "videoid=" (8 is that
    ''' marker's length). For id "1234567890": ana "12345", ayrac1 the 10th then 9th characters
    ''' "09", ayrac2 the 8th then 7th "87", giving ".../0012345/09/87/1234567890.flv".
    ''' </summary>
    Function myspace(ByVal adres As String) As String

        Dim sonuc As String
        Dim videoid As String = Mid(adres, InStr(adres, "videoid=") + 8, 10)
        Dim ana As String = Mid(videoid, 1, 5)
        Dim ayrac1 As String = Mid(videoid, 10, 1) & Mid(videoid, 9, 1)
        Dim ayrac2 As String = Mid(videoid, 8, 1) & Mid(videoid, 7, 1)
        sonuc = "http://content.movies.myspace.com/00" & ana & "/" & ayrac1 & "/" & ayrac2 & "/" & videoid & ".flv"

        Return sonuc

    End Function

    Function gogleflvadresduzelt(ByVal gelen As String) As String
        Dim adres As String = gelen
        adres = Replace(adres, "%3A", ":")
        adres = Replace(adres, "%2F", "/")
        adres = Replace(adres, "%3F", "?")
        adres = Replace(adres, "%3D", "=")
        adres = Replace(adres, "%26", "&")

        Return adres
    End Function

    ''' <summary>
    ''' Returns the page text, and through sonadres the address the response finally came from after
    ''' redirects, which youtube and dailymotion depend on. Network failures and timeouts propagate
    ''' to the caller.
    ''' </summary>
    Function getir(ByVal adres As String, Optional ByRef sonadres As String = "") As String
        Application.DoEvents()
        Dim kaynak As String
        Dim enc As Encoding

        Dim istek As HttpWebRequest = CType(HttpWebRequest.Create(adres), HttpWebRequest)
        istek.AllowAutoRedirect = True
        istek.ProtocolVersion = HttpVersion.Version10
        istek.MaximumResponseHeadersLength = 90000
        ' Ten seconds, as the property is in milliseconds.
        istek.Timeout = 1000 * 10
        istek.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1)"
        istek.CookieContainer = New CookieContainer
        If oCookies Is Nothing = False And oCookies.Count > 0 Then istek.CookieContainer.Add(oCookies)

        Application.DoEvents()

        Dim cevap As HttpWebResponse = CType(istek.GetResponse, HttpWebResponse)
        Dim okuyucum As StreamReader = Nothing

        ' The first response's cookies become the stored set; after that each incoming cookie
        ' updates the stored cookie of the same name or is added.
        If oCookies.Count = 0 Then
            oCookies = cevap.Cookies
        Else
            Application.DoEvents()
            For Each cerez As Cookie In cevap.Cookies
                Dim eslesti As Boolean = False
                For Each oEski As Cookie In oCookies
                    If oEski.Name = cerez.Name Then
                        oEski.Value = cerez.Value
                        eslesti = True
                        Exit For
                    End If
                Next
                If eslesti = False Then oCookies.Add(cerez)
            Next
        End If

        Try
            ' Code page 1252 is used unless the response's content type names a character set.
            enc = Encoding.GetEncoding(1252)
            If InStr(LCase(cevap.ContentType), "charset=") > 0 Then enc = Encoding.GetEncoding(cevap.CharacterSet)
            okuyucum = New StreamReader(cevap.GetResponseStream, enc)
            kaynak = okuyucum.ReadToEnd()
            ' Assigned only after the body was read, so on a read failure sonadres keeps the
            ' caller's value.
            sonadres = cevap.ResponseUri.ToString()
        Finally
            If okuyucum IsNot Nothing Then okuyucum.Close()
            cevap.Close()
        End Try

        Return kaynak
    End Function

    ''' <summary>
    ''' Returns True when the whole body was written to Filename and False on any exception.
    ''' </summary>
    Function DosyaGetir(ByVal sURL As String, ByVal pProgress As ProgressBar, ByVal Filename As String) As Boolean

        ' The file is created or truncated before any request, so a failed download leaves an
        ' empty or partial file behind.
        Dim fs As New FileStream(Filename, FileMode.Create)
        Dim read(999) As Byte

        Application.DoEvents()

        Dim Cevap As HttpWebResponse = Nothing
        Try
            Application.DoEvents()
            Dim Istek As HttpWebRequest
            Dim ResponseStream As Stream
            Dim NewCookie As New CookieContainer()

            Istek = CType(HttpWebRequest.Create(sURL), HttpWebRequest)
            Istek.Method = "GET"
            Istek.Accept = "*/*"
            Istek.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; Q312461; .NET CLR 1.0.3705)"
            Istek.CookieContainer = NewCookie
            Cevap = CType(Istek.GetResponse, HttpWebResponse)
            ResponseStream = Istek.GetResponse.GetResponseStream

            Dim readBytes As Int32

            pProgress.Value = 0
            ' A response that gives no length reports -1, which the progress bar rejects as a
            ' maximum, so that case ends in the Catch with False.
            pProgress.Maximum = CInt(Cevap.ContentLength)
            Do
                readBytes = ResponseStream.Read(read, 0, _
                    read.Length)
                scaricato = scaricato + readBytes

                ' Dividing both values by 1024 cancels, so 512000 of 1024000 shows "% 50.00". It
                ' reads ProgressBar1, the bar every caller passes in, before this chunk is added,
                ' so it lags one chunk.
                Me.Text = " % " & FormatNumber(100 * (ProgressBar1.Value / 1024) / (ProgressBar1.Maximum / 1024), 2)
                lbl_durum.Text = diloku.item("dosyaboyutu") & " : " & FormatNumber(ProgressBar1.Maximum / 1024 / 1024, 2) & " MB"

                Application.DoEvents()
                ' Clamped so a body longer than the announced length cannot push Value past
                ' Maximum.
                If pProgress.Value + readBytes <= pProgress.Maximum Then
                    pProgress.Value += readBytes
                Else
                    pProgress.Value = pProgress.Maximum
                End If

                fs.Write(read, 0, readBytes)
            Loop While readBytes <> 0

            pProgress.Value = pProgress.Maximum

            scaricato = 0

            ResponseStream.Close()
            fs.Close()

            Return True
        Catch
            fs.Close()
            If Cevap IsNot Nothing Then Cevap.Close()

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Captions are set from the language file each time the form loads.
    ''' </summary>
    Private Sub indir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = diloku.item("indir")
        btn_kapat.Text = diloku.item("kapat")
        btn_kaydet.Text = diloku.item("kaydet")
        lbl_adres.Text = diloku.item("adres")
    End Sub
End Class
