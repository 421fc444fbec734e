''' <summary>
''' Drives the channel tab of the settings dialog through adding, updating and removing channels,
''' its input checks and icon loading, then checks what the main form holds and shows. Fill sets a
''' channel's type radio button, name and option text. Each test opens the dialog through InConfig,
''' clicks its buttons, and asserts on values captured inside or on the main form afterwards. The
''' first test also builds a second main form, to prove that the channels SaveConfig wrote come back
''' from Channels.xml unchanged and appear in the dialog as entered.
''' </summary>
Public Class ChannelSettingsTests
    Inherits UITest
    Public Sub New(ByVal Stub As ApiStub)
        MyBase.New(Stub)
    End Sub

    Private Shared Sub Fill(ByVal Dlg As frmConfig, ByVal Type As RadioButton, ByVal Name As String, ByVal TypeOption As String)
        Type.Checked = True
        Dlg.txtbName.Text = Name
        Dlg.txtbChOption.Text = TypeOption
    End Sub

    <Fact>
    Public Sub AddsUpdatesAndRemovesChannelsOfEachTypeAndKeepsThemAfterARestart()
        Dim Main = NewMain()
        Dim Proposed As Decimal
        Dim Question As List(Of String) = Nothing
        Dim CountAfterNo As Integer
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           Fill(Dlg, Dlg.rdbtSearch, "ジャズ", "jazz piano")
                           Dlg.butnAdd.PerformClick()
                           Fill(Dlg, Dlg.rdbtList, "朝", "http://www.youtube.com/playlist?list=PLmorning00000000000001")
                           Dlg.chkbRandom.Checked = True
                           Dlg.butnAdd.PerformClick()
                           Fill(Dlg, Dlg.rdbtChannel, "料理", "http://www.youtube.com/user/homecooking")
                           Dlg.chkbRandom.Checked = False
                           Dlg.chkbPlayTime.Checked = True
                           Dlg.nmudPlayTime.Value = 30
                           Dlg.butnAdd.PerformClick()
                           ' Three adds took numbers 1, 2 and 3, so the dialog proposes 4.
                           Proposed = Dlg.nmudNumber.Value
                           ' update the second
                           Dlg.lsvwChannels.Items(1).Selected = True
                           Dlg.txtbName.Text = "朝の再生リスト"
                           Dlg.butnSet.PerformClick()
                           ' remove the first: No keeps it, Yes removes it
                           Dlg.lsvwChannels.Items(0).Selected = True
                           ' The returned list holds the texts of the box being answered, here the
                           ' removal question naming channel 1.
                           Question = AnswerBox(DialogResult.No)
                           Dlg.butnRemove.PerformClick()
                           CountAfterNo = Dlg.lsvwChannels.Items.Count
                           AnswerBox(DialogResult.Yes)
                           Dlg.butnRemove.PerformClick()
                           Dlg.butnOK.PerformClick()
                       End Sub)
        Assert.Equal(4D, Proposed)
        Assert.Equal({"このチャンネル情報を削除しますか？" & vbCrLf & vbCrLf & "1 : ジャズ"}, Question)
        Assert.Equal(3, CountAfterNo)
        ' Channel 1 is gone, and the main list shows the renamed playlist and the cooking channel
        ' in array order.
        Assert.Equal({"2 : 朝の再生リスト", "3 : 料理"}, Main.lsbxChannels.Items.Cast(Of String))
        With Main.Channels(0)
            Assert.Equal(frmMain.EN_ChannelType.CTYP_LIST, .Type)
            Assert.Equal("http://www.youtube.com/playlist?list=PLmorning00000000000001", .TypeOption)
            Assert.Equal(frmMain.EN_PlayOrder.PORD_RANDOM, .PlayOrder)
            ' The play-time box was unchecked when this channel was added, so 0 is stored, meaning
            ' full length.
            Assert.Equal(0, .PlayTime)
        End With
        With Main.Channels(1)
            Assert.Equal(frmMain.EN_ChannelType.CTYP_CHANNEL, .Type)
            Assert.Equal(frmMain.EN_PlayOrder.PORD_DEFAULT, .PlayOrder)
            Assert.Equal(30, .PlayTime)
        End With

        Dim Saved = Main.Channels
        ' A fresh main form reloads the channels from Channels.xml, which SaveConfig wrote.
        Main = NewMain()
        Assert.Equal({"2 : 朝の再生リスト", "3 : 料理"}, Main.lsbxChannels.Items.Cast(Of String))
        ' Each channel is joined into one string, with the icon as base64, so the byte arrays are
        ' compared by content.
        Assert.Equal(Saved.Select(Function(C) C.Name & C.Type & C.TypeOption & C.PlayOrder & C.PlayTime & Convert.ToBase64String(C.Icon)),
                     Main.Channels.Select(Function(C) C.Name & C.Type & C.TypeOption & C.PlayOrder & C.PlayTime & Convert.ToBase64String(C.Icon)))
        ' a saved channel is shown as it was entered
        Dim Shown As String = Nothing
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           Dlg.lsvwChannels.Items(1).Selected = True
                           Shown = Dlg.nmudNumber.Value & Dlg.txtbName.Text & Dlg.rdbtChannel.Checked & Dlg.txtbChOption.Text & Dlg.chkbRandom.Checked &
                                   Dlg.chkbPlayTime.Checked & Dlg.nmudPlayTime.Value
                           Dlg.butnCancel.PerformClick()
                       End Sub)
        ' The string reads: number 3, the name, the channel radio True, the URL, random False,
        ' play time True, and 30 seconds.
        Assert.Equal("3料理Truehttp://www.youtube.com/user/homecookingFalseTrue30", Shown)
    End Sub

    <Fact>
    Public Sub InputErrorsAddOrUpdateNothing()
        ' The numbers are 3, 7 and 5, out of order, so the largest, 7, decides the proposal of 8.
        Dim Main = NewMain(Channel(3, frmMain.EN_ChannelType.CTYP_SEARCH, "a"), Channel(7, frmMain.EN_ChannelType.CTYP_SEARCH, "b"),
                           Channel(5, frmMain.EN_ChannelType.CTYP_SEARCH, "c"))
        Dim Proposed As Decimal
        Dim Texts As New List(Of List(Of String))
        Dim Numbers As String = Nothing
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           ' the number after the largest, not the first free one
                           Proposed = Dlg.nmudNumber.Value
                           Dim Cases = {({Dlg.rdbtSearch, "", "jazz"}), ({Dlg.rdbtSearch, "名前", " "}), ({Dlg.rdbtList, "名前", ""}),
                                        ({Dlg.rdbtList, "名前", "http://www.youtube.com/watch?v=jazzpiano01"}), ({Dlg.rdbtChannel, "名前", ""}),
                                        ({Dlg.rdbtChannel, "名前", "https://www.youtube.com/user/jazzcafe"})}
                           For Each C In Cases
                               Fill(Dlg, C(0), C(1), C(2))
                               Texts.Add(AnswerBox(DialogResult.OK))
                               Dlg.butnAdd.PerformClick()
                           Next
                           Fill(Dlg, Dlg.rdbtSearch, "", "jazz")
                           ' A taken number together with an empty name gives one box with two
                           ' lines, the number error first.
                           Dlg.nmudNumber.Value = 7
                           Texts.Add(AnswerBox(DialogResult.OK))
                           Dlg.butnAdd.PerformClick()
                           ' updating channel 3 to the number of channel 7
                           Dlg.lsvwChannels.Items(0).Selected = True
                           Dlg.nmudNumber.Value = 7
                           Texts.Add(AnswerBox(DialogResult.OK))
                           Dlg.butnSet.PerformClick()
                           Numbers = String.Join(",", Dlg.lsvwChannels.Items.Cast(Of ListViewItem).Select(Function(I) I.Text))
                           Dlg.butnCancel.PerformClick()
                       End Sub)
        Assert.Equal(8D, Proposed)
        Assert.Equal({"チャンネル名が入力されていません", "検索ワードが指定されていません", "再生リストURLが指定されていません",
                      "指定されたURLはYouTubeの再生リストのURLではなさそうです", "YouTubeチャンネルURLが指定されていません",
                      "指定されたURLはYouTubeチャンネルのURLではなさそうです",
                      "番号「7」はすでに登録済みです" & vbCrLf & "チャンネル名が入力されていません", "番号「7」はすでに登録済みです"},
                     Texts.SelectMany(Function(T) T).Select(Function(T) T.Replace("入力エラー：" & vbCrLf, "")))
        ' No add or update happened, and the rows keep the order they were given in.
        Assert.Equal("3,7,5", Numbers)
    End Sub

    <Fact>
    Public Sub IconFromAnImageFileIsShrunkAndSaved()
        Dim Main = NewMain()
        Dim Shown As Bitmap = Nothing
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           Fill(Dlg, Dlg.rdbtSearch, "赤", "red")
                           AnswerFile(Dlg.opfdIcon, ImageFile(Color.Red))
                           Dlg.butnBrowse.PerformClick()
                           Shown = Dlg.picbIcon.Image
                           Dlg.butnAdd.PerformClick()
                           Dlg.butnOK.PerformClick()
                       End Sub)
        ' A file image is shrunk to 32 by 32, and its centre pixel stays red.
        Assert.Equal(New Size(32, 32), Shown.Size)
        Assert.Equal(Color.Red.ToArgb, Shown.GetPixel(16, 16).ToArgb)
        Main.lsbxChannels.SelectedIndex = 0
        ' The red icon survives OK and is shown on the main form once the channel is selected.
        Assert.Equal(Color.Red.ToArgb, CType(Main.picbIcon.Image, Bitmap).GetPixel(16, 16).ToArgb)
    End Sub
End Class
