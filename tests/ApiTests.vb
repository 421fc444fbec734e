''' <summary>
''' Runs the main form and its settings dialog against the API stub given to the constructor, and
''' checks what the stub's replies become on screen. NewMain builds a main form, and InConfig runs a
''' block inside the settings dialog opened from it. AnswerBox and AnswerFile are called just before
''' the click that opens a message box or file dialog, with the answer that box should get. One test
''' walks the icon Browse button through each answer; the other compares the category list before
''' and after a language change.
''' </summary>
Public Class ApiTests
    Inherits UITest
    Public Sub New(ByVal Stub As ApiStub)
        MyBase.New(Stub)
    End Sub

    <Fact>
    Public Sub ChannelIconComesFromTheServerOnYesFromAFileOnNoAndCancelKeepsIt()
        Dim Main = NewMain()
        Dim Icons As New List(Of Image)
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           Dlg.rdbtChannel.Checked = True
                           Dlg.txtbName.Text = "Jazz Cafe"
                           Dlg.txtbChOption.Text = "http://www.youtube.com/user/jazzcafe"
                           Icons.Add(Dlg.picbIcon.Image)
                           AnswerBox(DialogResult.Cancel)
                           Dlg.butnBrowse.PerformClick()
                           Icons.Add(Dlg.picbIcon.Image)
                           AnswerBox(DialogResult.No)
                           AnswerFile(Dlg.opfdIcon, ImageFile(Color.Red))
                           Dlg.butnBrowse.PerformClick()
                           Icons.Add(Dlg.picbIcon.Image)
                           AnswerBox(DialogResult.Yes)
                           Dlg.butnBrowse.PerformClick()
                           Icons.Add(Dlg.picbIcon.Image)
                           ' a channel the server does not know leaves the icon as it was
                           Dlg.txtbChOption.Text = "http://www.youtube.com/channel/UCnobody"
                           AnswerBox(DialogResult.Yes)
                           Dlg.butnBrowse.PerformClick()
                           Icons.Add(Dlg.picbIcon.Image)
                           Dlg.txtbChOption.Text = "http://www.youtube.com/user/jazzcafe"
                           Dlg.butnAdd.PerformClick()
                           Dlg.butnOK.PerformClick()
                       End Sub)
        ' Cancel leaves the very same image object in place, not just an equal one.
        Assert.Same(Icons(0), Icons(1))
        Assert.Equal(Color.Red.ToArgb, CType(Icons(2), Bitmap).GetPixel(1, 1).ToArgb)
        Dim FromServer = CType(Icons(3), Bitmap)
        ' The server's icon arrives as 32 by 32, opaque and not red, so Yes really replaced the
        ' file icon.
        Assert.Equal(New Size(32, 32), FromServer.Size)
        Assert.Equal(255, FromServer.GetPixel(1, 1).A)
        Assert.NotEqual(Color.Red.ToArgb, FromServer.GetPixel(1, 1).ToArgb)
        Assert.Same(Icons(3), Icons(4))
        Main.lsbxChannels.SelectedIndex = 0
        ' After OK, the main form shows the icon that was saved with the channel.
        Assert.Equal(FromServer.GetPixel(1, 1), CType(Main.picbIcon.Image, Bitmap).GetPixel(1, 1))
        ' the default thumbnail is read under the reply's lowercase name
        Dim Reply = frmMain.DeseriJSON(Of ChannelResult)(frmMain.GetWebDocument(Settings.YouTubeApiUrl & "channels?part=snippet&forUsername=jazzcafe"))
        Assert.EndsWith("/88/88/UCjazzcafe000000000001.png", Reply.items(0).snippet.thumbnails._default.url)
    End Sub

    <Fact>
    Public Sub CategoriesAreListedInTheSetLanguage()
        Dim Main = NewMain(Channel(1, frmMain.EN_ChannelType.CTYP_FEED, ""))
        Dim Lists As New List(Of String)
        Dim FeedShown As String = Nothing
        InConfig(Main, Sub(Dlg)
                           Lists.Add(String.Join(",", Dlg.cbobFeedCategory.Items.Cast(Of String)))
                           ' a saved feed that is not by category shows no category
                           Dlg.TabControl1.SelectedIndex = 1
                           Dlg.lsvwChannels.Items(0).Selected = True
                           FeedShown = Dlg.rdbtFeed.Checked & Dlg.cbobFeedTarget.SelectedIndex & Dlg.cbobFeedCategory.SelectedIndex
                           Dlg.cbobLanguage.SelectedItem = "English"
                           Dlg.butnOK.PerformClick()
                       End Sub)
        InConfig(Main, Sub(Dlg)
                           Lists.Add(String.Join(",", Dlg.cbobFeedCategory.Items.Cast(Of String)))
                           Dlg.butnCancel.PerformClick()
                       End Sub)
        ' Means the feed radio button is checked, target index 0 is chosen, and category index -1
        ' means no category is selected.
        Assert.Equal("True0-1", FeedShown)
        ' The second list is English because OK runs SaveConfig, which reloads the categories for
        ' the new language.
        Assert.Equal({"映画とアニメ,音楽,スポーツ,旅行とイベント,ハウツーとスタイル", "Film & Animation,Music,Sports,Travel & Events,Howto & Style"}, Lists)
    End Sub
End Class
