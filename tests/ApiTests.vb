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
        Assert.Same(Icons(0), Icons(1))
        Assert.Equal(Color.Red.ToArgb, CType(Icons(2), Bitmap).GetPixel(1, 1).ToArgb)
        Dim FromServer = CType(Icons(3), Bitmap)
        Assert.Equal(New Size(32, 32), FromServer.Size)
        Assert.Equal(255, FromServer.GetPixel(1, 1).A)
        Assert.NotEqual(Color.Red.ToArgb, FromServer.GetPixel(1, 1).ToArgb)
        Assert.Same(Icons(3), Icons(4))
        Main.lsbxChannels.SelectedIndex = 0
        Assert.Equal(FromServer.GetPixel(1, 1), CType(Main.picbIcon.Image, Bitmap).GetPixel(1, 1))
    End Sub

    <Fact>
    Public Sub CategoriesAreListedInTheSetLanguage()
        Dim Main = NewMain()
        Dim Lists As New List(Of String)
        InConfig(Main, Sub(Dlg)
                           Lists.Add(String.Join(",", Dlg.cbobFeedCategory.Items.Cast(Of String)))
                           Dlg.cbobLanguage.SelectedItem = "English"
                           Dlg.butnOK.PerformClick()
                       End Sub)
        InConfig(Main, Sub(Dlg)
                           Lists.Add(String.Join(",", Dlg.cbobFeedCategory.Items.Cast(Of String)))
                           Dlg.butnCancel.PerformClick()
                       End Sub)
        Assert.Equal({"映画とアニメ,音楽,スポーツ,旅行とイベント,ハウツーとスタイル", "Film & Animation,Music,Sports,Travel & Events,Howto & Style"}, Lists)
    End Sub
End Class
