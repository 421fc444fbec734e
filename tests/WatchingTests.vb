Imports YouTV.frmMain

Public Class WatchingTests
    Inherits UITest
    Public Sub New(ByVal Stub As ApiStub)
        MyBase.New(Stub)
    End Sub

    ''' <summary>
    ''' Selecting a list item while powered on is what plays a channel. The result joins the fetched
    ''' video ids with spaces, then a slash and the title shown, so one string checks both the list
    ''' and what is playing.
    ''' </summary>
    Private Shared Function Choose(ByVal Main As frmMain, ByVal Index As Integer) As String
        Main.lsbxChannels.SelectedIndex = Index
        Return String.Join(" ", Main.Videos) & " / " & Main.lablTitle.Text
    End Function

    <Fact>
    Public Sub PowerOnPlaysTheChosenChannelOfEachType()
        ' There is one channel of each type: a search term, a playlist URL carrying both a video
        ' id and a list id, and channel URLs in the /user/ and /channel/ forms.
        Dim Main = NewMain(Channel(1, EN_ChannelType.CTYP_SEARCH, "Jazz piano"),
                           Channel(2, EN_ChannelType.CTYP_LIST, "http://www.youtube.com/watch?v=misosoup002&list=PLmorning00000000000001"),
                           Channel(3, EN_ChannelType.CTYP_CHANNEL, "http://www.youtube.com/user/homecooking"),
                           Channel(4, EN_ChannelType.CTYP_CHANNEL, "http://www.youtube.com/channel/UCjazzcafe000000000001"))
        Main.chkbPower.Checked = True
        Assert.Equal("jazzpiano01 jazztrio002 / Late Night Jazz Piano", Choose(Main, 0))
        Assert.Equal("1 : ch1", Main.lablChannel.Text)
        Assert.NotNull(Main.picbIcon.Image)
        ' The expected ids are the same four that the bare playlist URL yields in the random-order
        ' test, so the list parameter decides the contents.
        Assert.Equal("misosoup002 jazzpiano01 raintokyo01 curryrice01 / 味噌汁の基本", Choose(Main, 1))
        Assert.Equal("curryrice01 misosoup002 / カレーライスの作り方", Choose(Main, 2))
        Assert.Equal("jazzpiano01 jazztrio002 bluesguitar / Late Night Jazz Piano", Choose(Main, 3))
        Assert.True(Main.tmrPlay.Enabled)
        Main.chkbPower.Checked = False
        Assert.False(Main.tmrPlay.Enabled)
        Assert.Equal("", Main.lablTitle.Text)
    End Sub

    <Fact>
    Public Sub RandomOrderPlaysTheSameVideos()
        Dim Main = NewMain(Channel(1, EN_ChannelType.CTYP_LIST, "http://www.youtube.com/playlist?list=PLmorning00000000000001", EN_PlayOrder.PORD_RANDOM))
        Main.chkbPower.Checked = True
        Main.lsbxChannels.SelectedIndex = 0
        ' Sorting before comparing makes the check independent of the shuffle; only the set of
        ' videos is asserted.
        Assert.Equal({"curryrice01", "jazzpiano01", "misosoup002", "raintokyo01"}, Main.Videos.OrderBy(Function(V) V))
    End Sub

    <Fact>
    Public Sub TheNextVideoFollowsAfterThePlayTimeAndTheFirstAfterTheLast()
        ' PlayTime is in seconds: 1 gives the 1000 ms interval asserted next.
        Dim Main = NewMain(Channel(1, EN_ChannelType.CTYP_SEARCH, "jazz piano", PlayTime:=1))
        Main.chkbPower.Checked = True
        Main.lsbxChannels.SelectedIndex = 0
        Assert.Equal(1000, Main.tmrPlay.Interval)
        Assert.Equal("Late Night Jazz Piano", Main.lablTitle.Text)
        ' After 1.5 s one tick has moved to the second of the two results. One more second wraps
        ' back to the first.
        Wait(1500)
        Assert.Equal("Jazz Trio Live", Main.lablTitle.Text)
        Wait(1000)
        Assert.Equal("Late Night Jazz Piano", Main.lablTitle.Text)
    End Sub

    <Fact>
    Public Sub WithoutPlayTimeAVideoPlaysForItsOwnDuration()
        Dim Main = NewMain(Channel(1, EN_ChannelType.CTYP_SEARCH, "jazz piano"))
        Main.chkbPower.Checked = True
        ' With PlayTime at 0, the interval comes from the video's ISO 8601 duration: 4 × 60 + 13 =
        ' 253 s, or 253000 ms.
        Main.lsbxChannels.SelectedIndex = 0
        ' PT4M13S
        Assert.Equal(253000, Main.tmrPlay.Interval)
    End Sub

    <Fact>
    Public Sub PowersOnAtStartWithTheDefaultChannel()
        Settings.TurnOn = True
        ' DefaultChannel holds a channel number, not an index: 5 picks the second entry. TurnOn
        ' makes the new window power on by itself.
        Settings.DefaultChannel = 5
        Dim Main = NewMain(Channel(3, EN_ChannelType.CTYP_SEARCH, "jazz"),
                           Channel(5, EN_ChannelType.CTYP_LIST, "http://www.youtube.com/playlist?list=PLmorning00000000000001"))
        Assert.True(Main.chkbPower.Checked)
        Assert.Equal("5 : ch5", Main.lablChannel.Text)
        Assert.Equal("味噌汁の基本", Main.lablTitle.Text)
    End Sub

    <Fact>
    Public Sub SavingTheSettingsPlaysTheChosenChannelAgainOrStopsWhenItIsRemoved()
        Dim Main = NewMain(Channel(1, EN_ChannelType.CTYP_SEARCH, "jazz piano"),
                           Channel(2, EN_ChannelType.CTYP_LIST, "http://www.youtube.com/playlist?list=PLmorning00000000000001"))
        Main.chkbPower.Checked = True
        Main.lsbxChannels.SelectedIndex = 1
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           ' Index 1 is channel 2, the one playing. Renaming it and saving must
                           ' reselect it and play it again.
                           Dlg.lsvwChannels.Items(1).Selected = True
                           Dlg.txtbName.Text = "朝"
                           Dlg.butnSet.PerformClick()
                           Dlg.butnOK.PerformClick()
                       End Sub)
        Assert.Equal(1, Main.lsbxChannels.SelectedIndex)
        Assert.Equal("2 : 朝", Main.lablChannel.Text)
        Assert.Equal("味噌汁の基本", Main.lablTitle.Text)
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           Dlg.lsvwChannels.Items(1).Selected = True
                           ' Removal asks for confirmation, so the answer is set up before the
                           ' click that raises it.
                           AnswerBox(DialogResult.Yes)
                           Dlg.butnRemove.PerformClick()
                           Dlg.butnOK.PerformClick()
                       End Sub)
        Assert.Equal("", Main.lablChannel.Text)
        Assert.Equal("再生できる動画がありません", Main.lablTitle.Text)
    End Sub

    <Fact>
    Public Sub NoVideosOrNoServerLeaveAMessage()
        Dim Main = NewMain(Channel(1, EN_ChannelType.CTYP_CHANNEL, "http://www.youtube.com/user/quietroom"),
                           New ST_Channels With {.Number = 2, .Type = EN_ChannelType.CTYP_FEED, .Icon = Channel(2, 0, "").Icon})
        Main.chkbPower.Checked = True
        Main.lsbxChannels.SelectedIndex = 0
        Assert.Equal("再生できる動画がありません", Main.lablTitle.Text)
        Assert.False(Main.tmrPlay.Enabled)
        Main.lsbxChannels.SelectedIndex = 1
        Assert.Equal("再生できる動画がありません", Main.lablTitle.Text)

        ' nothing listens on port 1
        Settings("YouTubeApiUrl") = "http://127.0.0.1:1/"
        ' The window is built after the URL change so that it loads against the dead address. Its
        ' category list comes back empty rather than throwing.
        Main = NewMain(Channel(1, EN_ChannelType.CTYP_SEARCH, "jazz"))
        Assert.Empty(Main.Categories)
        Main.chkbPower.Checked = True
        Main.lsbxChannels.SelectedIndex = 0
        Assert.Equal("動画一覧を取得できませんでした", Main.lablTitle.Text)
    End Sub
End Class
