Imports System.IO
Imports System.Net
Imports System.Runtime.Serialization.Json

''' <summary>メイン画面クラス</summary>
''' <remarks></remarks>
Public Class frmMain
    ''' <summary>チャンネルタイプ</summary>
    Public Enum EN_ChannelType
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
        Dim Number As Integer
        Dim Name As String
        Dim Icon As Byte()
        Dim Type As EN_ChannelType
        Dim TypeOption As String
        Dim FeedTarget As EN_FeedTarget
        Dim FeedCategory As String
        Dim FeedType As EN_FeedType
        Dim PlayOrder As EN_PlayOrder
        Dim PlayTime As Integer
    End Structure
    ''' <summary>保持しているチャンネル情報</summary>
    Friend Channels() As ST_Channels
    ''' <summary>カテゴリー一覧（カテゴリーID→カテゴリー名）</summary>
    Friend Categories As New Dictionary(Of String, String)
    ''' <summary>ログインで取得した認証コード</summary>
    Friend AuthCode As String
    ''' <summary>チャンネル情報の保存先</summary>
    Private ReadOnly ChannelFile As String = Path.Combine(Application.LocalUserAppDataPath, "Channels.xml")
    Private ReadOnly ChannelSerializer As New Xml.Serialization.XmlSerializer(GetType(ST_Channels()))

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
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.Location = Location
    End Sub
    ''' <summary>設定ボタンクリック時</summary>
    Private Sub butnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnConfig.Click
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
        If lsbxChannels.SelectedIndex < 0 Then
            picbIcon.Image = Nothing
            lablChannel.Text = ""
        Else
            picbIcon.Image = BytesToBitmap(Channels(lsbxChannels.SelectedIndex).Icon)
            lablChannel.Text = lsbxChannels.SelectedItem.ToString
        End If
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
        Channels = If(frmConfig.CfChannels Is Nothing, Nothing, frmConfig.CfChannels.Clone)
        Using fs As New FileStream(ChannelFile, FileMode.Create)
            ChannelSerializer.Serialize(fs, Channels)
        End Using
        Opacity = My.Settings.Opacity / 100.0
        TopMost = My.Settings.TopMost
        ShowChannelList()
    End Sub
    ''' <summary>チャンネル一覧を更新表示</summary>
    Private Sub ShowChannelList()
        lsbxChannels.Items.Clear()
        If Channels IsNot Nothing Then
            For Each it As ST_Channels In Channels
                lsbxChannels.Items.Add(it.Number.ToString & " : " & it.Name)
            Next
        End If
    End Sub
    ''' <summary>Webから文書を取得</summary>
    Public Shared Function GetWebDocument(ByVal URL As String) As String
        Using wc As New WebClient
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
            Return New Bitmap(Image.FromStream(ms))
        End Using
    End Function
End Class
