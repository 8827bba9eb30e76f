' Stand-in for the servers of the six video sites that the download window reads (youtube.com,
' video.google.com, metacafe.com, dailymotion.com, break.com, myspace.com): this machine can't reach
' them. It listens on 127.0.0.1 and answers requests as a proxy receives them (the absolute address in
' the request line). Each site's pages are made from the requested video id in the shape that site's
' resolver in 002_Fidyo/src/indir.vb reads, and the video address serves the folder's ID.flv with
' Content-Length. An unknown id or address gets 404.
' Start: mono videositeleri.exe FOLDER PORT
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text

Module Sunucu
    Private klasor As String
    Private ReadOnly gizli() As Byte = Guid.NewGuid().ToByteArray()

    Sub Main(ByVal args() As String)
        klasor = args(0)
        Dim dinleyici As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        dinleyici.Start()
        Do
            Using istemci As TcpClient = dinleyici.AcceptTcpClient()
                Try
                    Yanitla(istemci.GetStream())
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Yanitla(ByVal akis As Stream)
        Dim okuyucu As New StreamReader(akis, Encoding.ASCII)
        Dim adres As New Uri(okuyucu.ReadLine().Split(" "c)(1))
        Do While okuyucu.ReadLine() <> ""
        Loop
        Dim site As String = adres.Host.Replace("www.", "")
        Dim yol() As String = adres.AbsolutePath.Split("/"c)
        Dim id As String = Path.GetFileNameWithoutExtension(adres.AbsolutePath)
        Dim icerik As String = Nothing
        Dim hedef As String = Nothing
        Dim dosya As Boolean

        Select Case site & "/" & yol(1)
            Case "youtube.com/v"
                hedef = "http://www.youtube.com/player.swf?video_id=" & id & "&t=" & Jeton(id)
            Case "youtube.com/get_video"
                id = Deger(adres, "video_id")
                dosya = Deger(adres, "t") = Jeton(id)
            Case "youtube.com/player.swf", "dailymotion.com/player.swf"
                ' Where the redirects lead: the resolvers read only the address.
                Sayfa(akis, "")
                Return
            Case "video.google.com/videoplay"
                id = Deger(adres, "docid")
                ' The address ends in "?", so the backslash that the resolver leaves on it falls in the query.
                icerik = "<embed flashvars=""videoUrl\u003d" & Kodla("http://video.google.com/videofile/" & id & ".flv?") & "\"" allowScriptAccess=""always"" />"
            Case "metacafe.com/fplayer.php"
                id = Deger(adres, "itemID")
                icerik = "<item url=""http://www.metacafe.com/ItemFiles/" & id & ".flv"" />"
            Case "dailymotion.com/video"
                icerik = "<div id=""video_player_embed_preview""><embed src=""http://www.dailymotion.com/swf/" & id & """ /></div>"
            Case "dailymotion.com/swf"
                hedef = "http://www.dailymotion.com/player.swf?id=" & id & "&url=" & Kodla("http://www.dailymotion.com/flv/" & id & ".flv?") & "&previewURL=" & Kodla("http://www.dailymotion.com/thumb/" & id & ".jpg")
            Case "break.com/index"
                icerik = "var sGlobalFileName='" & id & "'; var sGlobalContentFilePath='" & Jeton(id) & "'; so.addVariable('sVidLoc', 'http://media1.break.com/dnet/media/');"
            Case "media1.break.com/dnet"
                dosya = yol(3) = Jeton(id)
            Case "video.google.com/videofile", "metacafe.com/ItemFiles", "dailymotion.com/flv"
                dosya = True
            Case Else
                ' myspace: /00 + the id's first five digits / its 10th and 9th / its 8th and 7th / id.flv
                dosya = site = "content.movies.myspace.com" AndAlso yol.Length = 5 AndAlso yol(1) = "00" & Left(id, 5) AndAlso yol(2) = StrReverse(Mid(id, 9, 2)) AndAlso yol(3) = StrReverse(Mid(id, 7, 2))
        End Select

        Dim flv As String = Path.Combine(klasor, id & ".flv")
        If Not File.Exists(flv) Then
            Yaz(akis, "404 Not Found", "", New Byte() {})
        ElseIf dosya Then
            Yaz(akis, "200 OK", "Content-Type: video/x-flv" & vbCrLf, File.ReadAllBytes(flv))
        ElseIf icerik IsNot Nothing Then
            Sayfa(akis, icerik)
        ElseIf hedef IsNot Nothing Then
            Yaz(akis, "302 Found", "Location: " & hedef & vbCrLf, New Byte() {})
        Else
            Yaz(akis, "404 Not Found", "", New Byte() {})
        End If
    End Sub

    ' A token the server makes for an id, so that only an address built from its own page serves it.
    Private Function Jeton(ByVal id As String) As String
        Using h As New HMACSHA1(gizli)
            Return BitConverter.ToString(h.ComputeHash(Encoding.UTF8.GetBytes(id))).Replace("-", "").Substring(0, 16)
        End Using
    End Function

    Private Function Deger(ByVal adres As Uri, ByVal ad As String) As String
        For Each parca As String In adres.Query.TrimStart("?"c).Split("&"c)
            If parca.StartsWith(ad & "=") Then Return parca.Substring(ad.Length + 1)
        Next
        Return ""
    End Function

    ' The encoding that indir.gogleflvadresduzelt undoes.
    Private Function Kodla(ByVal adres As String) As String
        Return adres.Replace(":", "%3A").Replace("/", "%2F").Replace("?", "%3F").Replace("=", "%3D").Replace("&", "%26")
    End Function

    Private Sub Sayfa(ByVal akis As Stream, ByVal metin As String)
        Yaz(akis, "200 OK", "Content-Type: text/html" & vbCrLf, Encoding.ASCII.GetBytes("<html><body>" & metin & "</body></html>"))
    End Sub

    Private Sub Yaz(ByVal akis As Stream, ByVal durum As String, ByVal basliklar As String, ByVal govde() As Byte)
        Dim bas() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 " & durum & vbCrLf & basliklar & "Content-Length: " & govde.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        akis.Write(bas, 0, bas.Length)
        akis.Write(govde, 0, govde.Length)
    End Sub
End Module
