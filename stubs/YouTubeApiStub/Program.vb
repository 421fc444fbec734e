' A stand-in for the YouTube Data API v3, for running and testing YouTV on a machine that can't
' reach Google's server. It answers the requests YouTV sends (channels, search, playlistItems,
' videos, videoCategories) from data.json beside it, and serves the thumbnail images it names,
' drawn on request. Start: mono YouTubeApiStub.exe <port>; it listens on http://127.0.0.1:<port>/.
Imports System.Web.Script.Serialization

Module Program
    Private ReadOnly Json As New JavaScriptSerializer
    Private Data As Dictionary(Of String, Object())
    Private BaseUrl As String

    Sub Main(ByVal args As String())
        Data = Json.Deserialize(Of Dictionary(Of String, Object()))(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.json")))
        BaseUrl = "http://127.0.0.1:" & args(0) & "/"
        Dim Listener As New HttpListener
        Listener.Prefixes.Add(BaseUrl)
        Listener.Start()
        Console.WriteLine("YouTube Data API stand-in on " & BaseUrl)
        Do
            Dim Ctx As HttpListenerContext = Listener.GetContext()
            Try
                Answer(Ctx)
            Catch ex As Exception
                SendJson(Ctx, 400, Obj("error", Obj("code", 400, "message", ex.Message)))
            End Try
        Loop
    End Sub

    ''' <summary>Answers one request from the data, as the API would.</summary>
    Private Sub Answer(ByVal Ctx As HttpListenerContext)
        ' The key parameter is never read, so any key or none is accepted, whereas the real API
        ' refuses a request without a valid key.
        Dim Q As Specialized.NameValueCollection = Ctx.Request.QueryString
        Dim Resource As String = Ctx.Request.Url.AbsolutePath.TrimStart("/"c)
        If Resource.StartsWith("thumbnails/") Then
            SendImage(Ctx, Resource.Split("/"c))
            Return
        End If
        Dim Kinds As New Dictionary(Of String, String) From {{"channels", "channel"}, {"search", "searchResult"},
            {"playlistItems", "playlistItem"}, {"videos", "video"}, {"videoCategories", "videoCategory"}}
        If Not Kinds.ContainsKey(Resource) Then
            SendJson(Ctx, 404, Obj("error", Obj("code", 404, "message", "Not Found")))
            Return
        End If
        Dim Parts As String() = Required(Q, "part").Split(","c)
        Dim Items As New List(Of Object)
        Select Case Resource
            Case "channels"
                If Q("id") Is Nothing AndAlso Q("forUsername") Is Nothing Then Throw New ArgumentException("No filter selected. Expected one of: id, forUsername")
                For Each Ch In Data("channels")
                    If Split(Q("id")).Contains(Ch("id")) OrElse Ch("user") = Q("forUsername") Then
                        Dim It = Obj("kind", "youtube#channel", "id", Ch("id"))
                        If Parts.Contains("snippet") Then It("snippet") = Obj("title", Ch("title"), "description", "", "thumbnails", Thumbnails(Ch("id"), 88, 88, 240, 240, 800, 800))
                        If Parts.Contains("contentDetails") Then It("contentDetails") = Obj("relatedPlaylists", Obj("uploads", Ch("uploads")))
                        Items.Add(It)
                    End If
                Next
            Case "search"
                ' Here type, regionCode and relevanceLanguage are ignored, and every video whose
                ' title, description and tags contain all of the words is kept, in data order. The
                ' real API ranks its results by relevance.
                Dim Words As String() = If(Q("q"), "").ToLower.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                For Each Vd In Data("videos")
                    Dim Text As String = (Vd("title") & " " & Vd("description") & " " & String.Join(" ", CType(Vd("tags"), ArrayList).ToArray)).ToLower
                    If Words.All(Function(W) Text.Contains(W)) Then
                        Items.Add(Obj("kind", "youtube#searchResult", "id", Obj("kind", "youtube#video", "videoId", Vd("id"))))
                    End If
                Next
            Case "playlistItems"
                Dim ListID As String = Required(Q, "playlistId")
                For Each Pl In Data("playlists").Where(Function(P) P("id") = ListID)
                    For Each VideoID In Pl("videos")
                        Items.Add(Obj("kind", "youtube#playlistItem", "id", ListID & "." & Items.Count, "contentDetails", Obj("videoId", VideoID)))
                    Next
                Next
            Case "videos"
                For Each VideoID In Split(Required(Q, "id"))
                    For Each Vd In Data("videos").Where(Function(V) V("id") = VideoID)
                        Dim It = Obj("kind", "youtube#video", "id", VideoID)
                        If Parts.Contains("snippet") Then It("snippet") = Obj("title", Vd("title"), "description", Vd("description"), "tags", Vd("tags"),
                                                                             "categoryId", Vd("categoryId"), "thumbnails", Thumbnails(VideoID, 120, 90, 320, 180, 480, 360))
                        If Parts.Contains("contentDetails") Then It("contentDetails") = Obj("duration", Vd("duration"), "dimension", "2d", "definition", "hd",
                                                                                           "caption", "false", "licensedContent", False)
                        Items.Add(It)
                    Next
                Next
            Case "videoCategories"
                If Q("id") Is Nothing AndAlso Q("regionCode") Is Nothing Then Throw New ArgumentException("No filter selected. Expected one of: id, regionCode")
                ' hl such as "ja" or "ja_JP"; a language without names falls back to English
                Dim Lang As String = If(Q("hl"), "en").Split("_"c, "-"c)(0)
                For Each Cat In Data("categories")
                    If Q("id") Is Nothing OrElse Split(Q("id")).Contains(Cat("id")) Then
                        Dim Title As String = If(Cat("title").ContainsKey(Lang), Cat("title")(Lang), Cat("title")("en"))
                        Items.Add(Obj("kind", "youtube#videoCategory", "id", Cat("id"), "snippet", Obj("title", Title, "assignable", True)))
                    End If
                Next
        End Select
        Dim Total As Integer = Items.Count
        ' With no maxResults, every match comes back in one reply. The real API returns 5 items by
        ' default and pages the rest with nextPageToken, which this stub never sends.
        If Q("maxResults") IsNot Nothing AndAlso (Resource = "search" OrElse Resource = "playlistItems") Then
            Items = Items.Take(CInt(Q("maxResults"))).ToList
        End If
        SendJson(Ctx, 200, Obj("kind", "youtube#" & Kinds(Resource) & "ListResponse",
                               "pageInfo", Obj("totalResults", Total, "resultsPerPage", Items.Count), "items", Items))
    End Sub

    Private Function Required(ByVal Q As Specialized.NameValueCollection, ByVal Name As String) As String
        If String.IsNullOrEmpty(Q(Name)) Then Throw New ArgumentException("Required parameter: " & Name)
        Return Q(Name)
    End Function

    Private Function Split(ByVal Ids As String) As String()
        Return If(Ids, "").Split(","c)
    End Function

    Private Function Obj(ByVal ParamArray KeysAndValues() As Object) As Dictionary(Of String, Object)
        Dim D As New Dictionary(Of String, Object)
        For i As Integer = 0 To KeysAndValues.Length - 1 Step 2
            D(KeysAndValues(i)) = KeysAndValues(i + 1)
        Next
        Return D
    End Function

    ''' <summary>The default, medium and high thumbnails of an id, given as width and height pairs.</summary>
    Private Function Thumbnails(ByVal Id As String, ByVal ParamArray Sizes() As Integer) As Dictionary(Of String, Object)
        Dim T As New Dictionary(Of String, Object)
        Dim Names As String() = {"default", "medium", "high"}
        For i As Integer = 0 To Names.Length - 1
            T(Names(i)) = Obj("url", BaseUrl & "thumbnails/" & Sizes(2 * i) & "/" & Sizes(2 * i + 1) & "/" & Id & ".png",
                              "width", Sizes(2 * i), "height", Sizes(2 * i + 1))
        Next
        Return T
    End Function

    ''' <summary>Draws thumbnails/width/height/id.png: a colour taken from the id, with a white disc.</summary>
    Private Sub SendImage(ByVal Ctx As HttpListenerContext, ByVal Path As String())
        Dim Seed As Integer = Path(3).Sum(Function(C) AscW(C))
        Using Img As New Bitmap(CInt(Path(1)), CInt(Path(2))), G As Graphics = Graphics.FromImage(Img), Ms As New MemoryStream
            G.Clear(Color.FromArgb(40 + Seed * 37 Mod 200, 40 + Seed * 91 Mod 200, 40 + Seed * 53 Mod 200))
            G.FillEllipse(Brushes.White, Img.Width \ 4, Img.Height \ 4, Img.Width \ 2, Img.Height \ 2)
            Img.Save(Ms, Imaging.ImageFormat.Png)
            Send(Ctx, 200, Ms.ToArray, "image/png")
        End Using
    End Sub

    Private Sub SendJson(ByVal Ctx As HttpListenerContext, ByVal Status As Integer, ByVal Body As Object)
        Send(Ctx, Status, Text.Encoding.UTF8.GetBytes(Json.Serialize(Body)), "application/json; charset=UTF-8")
    End Sub

    Private Sub Send(ByVal Ctx As HttpListenerContext, ByVal Status As Integer, ByVal Body As Byte(), ByVal ContentType As String)
        Ctx.Response.StatusCode = Status
        Ctx.Response.ContentType = ContentType
        Ctx.Response.ContentLength64 = Body.Length
        Ctx.Response.OutputStream.Write(Body, 0, Body.Length)
        Ctx.Response.Close()
    End Sub
End Module
