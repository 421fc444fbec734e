Imports System.IO
Imports System.Net
Imports System.Runtime.Serialization.Json
Imports System.Text.RegularExpressions

''' <summary>メイン画面クラス</summary>
''' <remarks></remarks>
Public Class frmMain
    ''' <summary>チャンネルタイプ</summary>
    Public Enum EN_ChannelType
        ''' <summary>
        ''' XmlSerializer stores these by member name in Channels.xml, so renaming a member stops
        ''' saved channels of that type from loading. GetVideoList gives CTYP_FEED an empty list.
        ''' </summary>
        CTYP_SEARCH
        CTYP_LIST
        CTYP_CHANNEL
        CTYP_FEED
    End Enum
    ''' <summary>フィード対象（設定画面のコンボボックスの並び：標準、カテゴリー別）</summary>
    Public Enum EN_FeedTarget
        FDTG_NONE
        FDTG_CATEGORY
    End Enum
    ''' <summary>フィード種別（設定画面のコンボボックスの添字+1）</summary>
    Public Enum EN_FeedType
        FDTYP_NONE
    End Enum
    ''' <summary>再生順</summary>
    Public Enum EN_PlayOrder
        PORD_DEFAULT
        PORD_RANDOM
    End Enum
    ''' <summary>チャンネル情報</summary>
    Public Structure ST_Channels
        ''' <summary>
        ''' This number is shown before the name in the list. ShowChannelList and startup find
        ''' channels by this number, not by their position.
        ''' </summary>
        Dim Number As Integer
        Dim Name As String
        ''' <summary>
        ''' Encoded image bytes, which XmlSerializer writes as base64 and BytesToBitmap decodes when
        ''' the channel is selected.
        ''' </summary>
        Dim Icon As Byte()
        Dim Type As EN_ChannelType
        Dim TypeOption As String
        Dim FeedTarget As EN_FeedTarget
        Dim FeedCategory As String
        Dim FeedType As EN_FeedType
        Dim PlayOrder As EN_PlayOrder
        ''' <summary>
        ''' Seconds per video; 0 plays each video to its reported duration.
        ''' </summary>
        Dim PlayTime As Integer
    End Structure
    ''' <summary>保持しているチャンネル情報</summary>
    Friend Channels() As ST_Channels
    ''' <summary>カテゴリー一覧（カテゴリーID→カテゴリー名）</summary>
    Friend Categories As New Dictionary(Of String, String)
    ''' <summary>ログインで取得した認証コード</summary>
    Friend AuthCode As String
    ''' <summary>チャンネル情報の保存先</summary>
    Friend Shared ReadOnly ChannelFile As String = Path.Combine(Application.LocalUserAppDataPath, "Channels.xml")
    Private Shared ReadOnly ChannelSerializer As New Xml.Serialization.XmlSerializer(GetType(ST_Channels()))
    ''' <summary>再生中チャンネルの動画ID一覧</summary>
    Friend Videos As New List(Of String)
    ''' <summary>再生中の動画の添字</summary>
    Private VideoIndex As Integer
    ''' <summary>再生中チャンネルの各動画の再生時間（秒、0は動画の長さ）</summary>
    Private PlayTime As Integer

    ''' <summary>
    ''' The default channel is selected while the power box is still off, so playback starts once,
    ''' from the CheckedChanged handler. The other steps only restore saved state.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Location = My.Settings.Location
        Opacity = My.Settings.Opacity / 100.0
        TopMost = My.Settings.TopMost
        If File.Exists(ChannelFile) Then
            Using fs As New FileStream(ChannelFile, FileMode.Open)
                Channels = ChannelSerializer.Deserialize(fs)
            End Using
        End If
        ShowChannelList()
        LoadCategories()
        '起動時電源ON
        If My.Settings.TurnOn AndAlso Channels IsNot Nothing Then
            ' A DefaultChannel number that is no longer in Channels gives -1, which leaves nothing
            ' selected, so powering on shows the no-videos message.
            lsbxChannels.SelectedIndex = Array.FindIndex(Channels, Function(ch) ch.Number = My.Settings.DefaultChannel)
            chkbPower.Checked = True
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.Location = Location
        ' Mono saves a string setting that was never assigned as empty; assigning keeps the default.
        My.Settings.Area = My.Settings.Area
        My.Settings.Language = My.Settings.Language
    End Sub
    ''' <summary>設定ボタンクリック時</summary>
    Private Sub butnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnConfig.Click
        ' frmConfig is the form's default instance, and disposing it makes the next click open a
        ' fresh dialog.
        If frmConfig.ShowDialog(Me) = DialogResult.OK Then
            SaveConfig()
        End If
        frmConfig.Dispose()
    End Sub
    ''' <summary>ログインボタンクリック時</summary>
    Private Sub butnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnLogin.Click
        If frmLogin.ShowDialog(Me) = DialogResult.OK Then
            AuthCode = frmLogin.AuthCode
        End If
        frmLogin.Dispose()
    End Sub
    ''' <summary>チャンネル一覧で選択中のチャンネルを切り替えたとき</summary>
    Private Sub lsbxChannels_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbxChannels.SelectedIndexChanged
        ' -1 occurs while ShowChannelList clears and refills the list. Otherwise the row index
        ' equals the Channels index, because rows are added in array order.
        If lsbxChannels.SelectedIndex < 0 Then
            picbIcon.Image = Nothing
            lablChannel.Text = ""
        Else
            picbIcon.Image = BytesToBitmap(Channels(lsbxChannels.SelectedIndex).Icon)
            lablChannel.Text = lsbxChannels.SelectedItem.ToString
        End If
        ' While the power is on, every selection change restarts playback, including the -1 set
        ' during a list refresh.
        If chkbPower.Checked Then
            PlayChannel()
        End If
    End Sub
    ''' <summary>電源スイッチ切り替え時</summary>
    Private Sub chkbPower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbPower.CheckedChanged
        If chkbPower.Checked Then
            PlayChannel()
        Else
            ' Stopping the timer keeps a pending Tick from starting another video after power-off.
            tmrPlay.Stop()
            webPlayer.Navigate("about:blank")
            lablTitle.Text = ""
        End If
    End Sub
    ''' <summary>再生時間経過時、次の動画へ（最後の次は最初）</summary>
    Private Sub tmrPlay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPlay.Tick
        ' The timer is stopped first and only PlayVideo restarts it, so a failed lookup halts
        ' playback at that video. With 3 videos, index 2 wraps to (2+1) Mod 3 = 0. Count is never
        ' 0 here, because the timer runs only after PlayChannel has found videos.
        tmrPlay.Stop()
        VideoIndex = (VideoIndex + 1) Mod Videos.Count
        PlayVideo()
    End Sub
    ''' <summary>選択中のチャンネルの動画一覧を取得して最初の動画から再生</summary>
    Private Sub PlayChannel()
        tmrPlay.Stop()
        Videos.Clear()
        If lsbxChannels.SelectedIndex >= 0 Then
            Dim Ch As ST_Channels = Channels(lsbxChannels.SelectedIndex)
            PlayTime = Ch.PlayTime
            Try
                Videos = GetVideoList(Ch)
            Catch ex As Exception
                ' Any failure, such as a network error or an unreadable reply, ends here with
                ' Videos empty and the timer stopped.
                lablTitle.Text = "動画一覧を取得できませんでした"
                Return
            End Try
            If Ch.PlayOrder = EN_PlayOrder.PORD_RANDOM Then
                Dim R As New Random
                ' Shuffles by sorting on a random key drawn once per video, so each video still
                ' appears exactly once.
                Videos = Videos.OrderBy(Function(v) R.Next).ToList
            End If
        End If
        If Videos.Count = 0 Then
            lablTitle.Text = "再生できる動画がありません"
            Return
        End If
        VideoIndex = 0
        PlayVideo()
    End Sub
    ''' <summary>現在の動画を再生し、次の動画までの時間を設定</summary>
    Private Sub PlayVideo()
        Try
            ' One request gets both the title (snippet) and the length (contentDetails). An
            ' unknown id gives an empty items array, so items(0) throws and the Catch leaves the
            ' timer stopped.
            Dim JSO As VideoResult = DeseriJSON(Of VideoResult)(GetWebDocument(My.Settings.YouTubeApiUrl & "videos?part=snippet,contentDetails&id=" _
                                                                              & Videos(VideoIndex) & "&key=YOUR_API_KEY"))
            lablTitle.Text = JSO.items(0).snippet.title
            webPlayer.Navigate("https://www.youtube.com/embed/" & Videos(VideoIndex) & "?autoplay=1")
            ' 再生時間の指定がないときは動画の長さ（ISO 8601形式、例：PT4M13S）
            tmrPlay.Interval = If(PlayTime > 0, PlayTime * 1000, Xml.XmlConvert.ToTimeSpan(JSO.items(0).contentDetails.duration).TotalMilliseconds)
            tmrPlay.Start()
        Catch ex As Exception
            lablTitle.Text = "動画情報を取得できませんでした"
        End Try
    End Sub
    ''' <summary>チャンネルの動画ID一覧を取得</summary>
    Private Function GetVideoList(ByVal Ch As ST_Channels) As List(Of String)
        ' Request errors propagate to PlayChannel. A channel that the server does not know, and
        ' every feed channel, give an empty list.
        Select Case Ch.Type
            Case EN_ChannelType.CTYP_SEARCH
                Dim JSO As SearchResult = DeseriJSON(Of SearchResult)(GetWebDocument(My.Settings.YouTubeApiUrl & "search?part=id&type=video&maxResults=50&q=" _
                    & Uri.EscapeDataString(Ch.TypeOption) & "&regionCode=" & My.Settings.Area & "&relevanceLanguage=" & My.Settings.Language & "&key=YOUR_API_KEY"))
                Return JSO.items.Select(Function(it) it.id.videoId).ToList
            Case EN_ChannelType.CTYP_LIST
                Return GetPlaylistVideos(Regex.Match(Ch.TypeOption, "[\&\?]list=([^&#]+)").Groups(1).Value)
            Case EN_ChannelType.CTYP_CHANNEL
                Dim ChMatch As Match = Regex.Match(Ch.TypeOption, "^http://www\.youtube\.com/(channel|user)/([^\?]+)")
                Dim JSO As ChannelResult = DeseriJSON(Of ChannelResult)(GetWebDocument(My.Settings.YouTubeApiUrl & "channels?part=contentDetails&" _
                    & If(ChMatch.Groups(1).Value = "channel", "id", "forUsername") & "=" & ChMatch.Groups(2).Value & "&key=YOUR_API_KEY"))
                If JSO.items.Length > 0 Then
                    Return GetPlaylistVideos(JSO.items(0).contentDetails.relatedPlaylists.uploads)
                End If
        End Select
        ' フィードはサポートされなくなったため動画なし
        Return New List(Of String)
    End Function
    ''' <summary>再生リストの動画ID一覧を取得</summary>
    Private Function GetPlaylistVideos(ByVal ListID As String) As List(Of String)
        Dim JSO As PlaylistResult = DeseriJSON(Of PlaylistResult)(GetWebDocument(My.Settings.YouTubeApiUrl & "playlistItems?part=contentDetails&maxResults=50&playlistId=" _
                                                                                & ListID & "&key=YOUR_API_KEY"))
        Return JSO.items.Select(Function(it) it.contentDetails.videoId).ToList
    End Function
    ''' <summary>設定の言語と地域でカテゴリー一覧を取得（サーバに接続できないときは空）</summary>
    Private Sub LoadCategories()
        ' The list is cleared first, so a failed request leaves it empty rather than holding names
        ' in the previous language.
        Categories.Clear()
        Try
            Dim JSO As VideoResult = DeseriJSON(Of VideoResult)(GetWebDocument(My.Settings.YouTubeApiUrl & "videoCategories?part=snippet&hl=" _
                                                                              & My.Settings.Language & "&regionCode=" & My.Settings.Area & "&key=YOUR_API_KEY"))
            For Each it As itemVd In JSO.items
                Categories(it.id) = it.snippet.title
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>設定画面の内容を保存して反映（設定画面の適用ボタンからも呼ばれる）</summary>
    Friend Sub SaveConfig()
        My.Settings.TurnOn = frmConfig.TurnOn
        If frmConfig.TurnOn Then
            My.Settings.DefaultChannel = frmConfig.DefaultChannel
        End If
        My.Settings.Area = frmConfig.Area
        My.Settings.Language = frmConfig.Language
        My.Settings.Opacity = frmConfig.FormOpacity
        My.Settings.TopMost = frmConfig.FormTopMost
        ' Array.Clone copies the structures, so later edits to the dialog's array don't reach
        ' Channels. The Icon byte arrays stay shared.
        Channels = If(frmConfig.CfChannels Is Nothing, Nothing, frmConfig.CfChannels.Clone)
        Using fs As New FileStream(ChannelFile, FileMode.Create)
            ChannelSerializer.Serialize(fs, Channels)
        End Using
        Opacity = My.Settings.Opacity / 100.0
        TopMost = My.Settings.TopMost
        ShowChannelList()
        LoadCategories()
    End Sub
    ''' <summary>チャンネル一覧を更新表示</summary>
    Private Sub ShowChannelList()
        ' The chosen channel is chosen again (and plays with its saved settings); a removed one stops.
        Dim Chosen As Integer = If(lsbxChannels.SelectedIndex < 0, -1, CInt(Val(lsbxChannels.SelectedItem)))
        ' Chosen comes from the row text through Val, so "3 : 料理" gives 3. Clearing the selection
        ' first raises SelectedIndexChanged with -1, which stops the video timer before the rows
        ' change.
        lsbxChannels.SelectedIndex = -1
        lsbxChannels.Items.Clear()
        If Channels IsNot Nothing Then
            For Each it As ST_Channels In Channels
                lsbxChannels.Items.Add(it.Number.ToString & " : " & it.Name)
            Next
            ' Rows follow the order of Channels, so the array index found is also the row index.
            ' It is -1 when Chosen's number was removed.
            lsbxChannels.SelectedIndex = Array.FindIndex(Channels, Function(ch) ch.Number = Chosen)
        End If
    End Sub
    ''' <summary>Webから文書を取得</summary>
    Public Shared Function GetWebDocument(ByVal URL As String) As String
        Using wc As New WebClient
            ' Decoding as UTF-8 keeps Japanese titles intact. HTTP and network errors throw to the
            ' caller.
            wc.Encoding = System.Text.Encoding.UTF8
            Return wc.DownloadString(URL)
        End Using
    End Function
    ''' <summary>Webから画像を取得</summary>
    Public Shared Function GetWebImage(ByVal URL As String) As Byte()
        Using wc As New WebClient
            Return wc.DownloadData(URL)
        End Using
    End Function
    ''' <summary>JSONを指定の型のオブジェクトに変換</summary>
    Public Shared Function DeseriJSON(Of T)(ByVal JSON As String) As T
        Using ms As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(JSON))
            Return New DataContractJsonSerializer(GetType(T)).ReadObject(ms)
        End Using
    End Function
    ''' <summary>画像をバイト列（PNG）に変換</summary>
    Public Shared Function BitmapToBytes(ByVal Img As Image) As Byte()
        Using ms As New MemoryStream
            Img.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray
        End Using
    End Function
    ''' <summary>バイト列を画像に変換</summary>
    Public Shared Function BytesToBitmap(ByVal Bin As Byte()) As Bitmap
        Using ms As New MemoryStream(Bin)
            ' Image.FromStream needs its stream for the image's lifetime, so copying into a new
            ' Bitmap lets the stream be disposed here.
            Return New Bitmap(Image.FromStream(ms))
        End Using
    End Function
End Class
