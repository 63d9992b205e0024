' A stand-in for the site's web API, for running the program and its tests where the site can't be
' reached. It serves on 127.0.0.1 only what Form1 calls, computed from a data file that is read again
' at each request, and draws each picture as a block of the colour that the data gives it.
' Usage: mono WeasylApi.exe PORT DATAFILE
Public Module WeasylApi

    Public Sub Main(ByVal args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" + args(0) + "/")
        listener.Start()
        Console.WriteLine("Serving " + args(1) + " at http://127.0.0.1:" + args(0) + "/api/")
        While True
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Serve(context, JObject.Parse(IO.File.ReadAllText(args(1))))
            Catch ex As Exception
                context.Response.StatusCode = 500
                Console.WriteLine(ex.ToString)
            End Try
            context.Response.Close()
        End While
    End Sub

    Private Sub Serve(ByVal context As HttpListenerContext, ByVal site As JObject)
        Dim request As HttpListenerRequest = context.Request
        Dim path As String = request.Url.AbsolutePath.Trim("/"c)
        Dim parts As String() = path.Split("/"c)
        Dim media As String = "http://" + request.Url.Authority + "/media/"
        Dim key As String = request.Headers("X-Weasyl-API-Key")
        Dim keyuser As JToken = site("users").FirstOrDefault(Function(u) key <> "" AndAlso u.Value(Of String)("apikey") = key)

        If parts(0) = "media" AndAlso parts.Length = 3 Then
            Picture(context, site, parts(1), parts(2))
        ElseIf path = "api/whoami" OrElse path = "api/messages/summary" Then
            If keyuser Is Nothing Then
                context.Response.StatusCode = 401
            ElseIf path = "api/whoami" Then
                ' This stub replies with only the login, while the site's own whoami reply also
                ' carries the user's numeric id.
                Reply(context, New JObject(New JProperty("login", keyuser("login"))))
            Else
                Reply(context, keyuser("messages"))
            End If
        ElseIf path = "api/useravatar" Then
            Dim user As JToken = FindUser(site, request.QueryString("username"))
            If user Is Nothing Then
                context.Response.StatusCode = 404
            Else
                Reply(context, New JObject(New JProperty("avatar", media + "avatar/" + user.Value(Of String)("login") + ".png")))
            End If
        ElseIf parts.Length = 4 AndAlso parts(1) = "users" AndAlso parts(3) = "gallery" Then
            Dim works As List(Of JToken) = site("submissions").Where(Function(w) String.Equals(w.Value(Of String)("owner"), parts(2), StringComparison.OrdinalIgnoreCase)).ToList()
            Dim count As Integer = Integer.Parse(request.QueryString("count"))
            Dim start As Integer = 0
            If request.QueryString("nextid") IsNot Nothing Then
                start = works.FindIndex(Function(w) w.Value(Of String)("submitid") = request.QueryString("nextid"))
            End If
            If start < 0 OrElse FindUser(site, parts(2)) Is Nothing Then
                context.Response.StatusCode = 404
                Return
            End If
            Dim gallery As New JObject
            gallery("submissions") = New JArray(works.Skip(start).Take(count).Select(Function(w) Work(w, media)))
            gallery("nextid") = If(start + count < works.Count, works(start + count)("submitid"), JValue.CreateNull())
            gallery("backid") = If(start > 0, works(Math.Max(0, start - count))("submitid"), JValue.CreateNull())
            Reply(context, gallery)
        ElseIf parts.Length = 4 AndAlso parts(1) = "submissions" AndAlso parts(3) = "view" Then
            Dim found As JToken = FindWork(site, parts(2))
            If found Is Nothing Then
                context.Response.StatusCode = 404
            Else
                ' A view here carries only the listed fields, the media links and the description,
                ' while the site's own submission view also gives tags, counts and more.
                Dim view As JObject = Work(found, media)
                view("description") = If(found.Value(Of String)("description"), "")
                Reply(context, view)
            End If
        Else
            context.Response.StatusCode = 404
        End If
    End Sub

    Private Function FindUser(ByVal site As JObject, ByVal login As String) As JToken
        Return site("users").FirstOrDefault(Function(u) String.Equals(u.Value(Of String)("login"), login, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function FindWork(ByVal site As JObject, ByVal submitid As String) As JToken
        Return site("submissions").FirstOrDefault(Function(w) w.Value(Of String)("submitid") = submitid)
    End Function

    ' A work as the API gives it: its fields, and one picture and one thumbnail under media.
    Private Function Work(ByVal found As JToken, ByVal media As String) As JObject
        Dim result As New JObject
        For Each field In {"submitid", "owner", "title", "subtype", "rating", "posted_at"}
            result(field) = found(field)
        Next
        Dim links As New JObject
        For Each kind In {"submission", "thumbnail"}
            Dim url As String = media + kind + "/" + found.Value(Of String)("submitid") + "." + found.Value(Of String)(kind)
            links(kind) = New JArray(New JObject(New JProperty("url", url)))
        Next
        result("media") = links
        Return result
    End Function

    ' media/avatar/LOGIN.png, media/submission/ID.EXT and media/thumbnail/ID.EXT, where EXT is the
    ' one the data gives: png or jpg.
    Private Sub Picture(ByVal context As HttpListenerContext, ByVal site As JObject, ByVal kind As String, ByVal file As String)
        Dim name As String = IO.Path.GetFileNameWithoutExtension(file)
        Dim extension As String = IO.Path.GetExtension(file).TrimStart("."c)
        Dim found As JToken = Nothing
        Dim size As Size
        If kind = "avatar" Then
            found = FindUser(site, name)
            size = New Size(100, 100)
            If extension <> "png" Then found = Nothing
        ElseIf kind = "submission" OrElse kind = "thumbnail" Then
            found = FindWork(site, name)
            size = If(kind = "thumbnail", New Size(120, 120), New Size(400, 300))
            If found IsNot Nothing AndAlso found.Value(Of String)(kind) <> extension Then found = Nothing
        End If
        If found Is Nothing Then
            context.Response.StatusCode = 404
            Return
        End If
        Using block As New Bitmap(size.Width, size.Height), drawing As Graphics = Graphics.FromImage(block), stream As New IO.MemoryStream
            drawing.Clear(ColorTranslator.FromHtml(found.Value(Of String)("color")))
            block.Save(stream, If(extension = "png", Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
            context.Response.ContentType = If(extension = "png", "image/png", "image/jpeg")
            context.Response.OutputStream.Write(stream.ToArray(), 0, CInt(stream.Length))
        End Using
    End Sub

    Private Sub Reply(ByVal context As HttpListenerContext, ByVal body As JToken)
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body.ToString())
        context.Response.ContentType = "application/json"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
