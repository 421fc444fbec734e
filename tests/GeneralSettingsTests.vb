''' <summary>
''' Drives the main window's settings dialog through InConfig and checks what OK, Apply and Cancel
''' write to the shared settings and to the main window. Each test sets controls in the callback
''' that runs once the dialog shows, and ends it with a button click. The assertions after InConfig
''' rely on the dialog having closed by then. Values that can only be read while it is open are
''' copied into locals first.
''' </summary>
Public Class GeneralSettingsTests
    Inherits UITest
    Public Sub New(ByVal Stub As ApiStub)
        MyBase.New(Stub)
    End Sub

    <Fact>
    Public Sub OkSavesTheGeneralSettingsAndAppliesThemToTheMainWindow()
        ' Channels are numbered 3 and 8, so selecting list index 1 must save the number 8, not the
        ' index.
        Dim Main = NewMain(Channel(3, frmMain.EN_ChannelType.CTYP_SEARCH, "jazz"), Channel(8, frmMain.EN_ChannelType.CTYP_SEARCH, "rain"))
        Dim ShownOpacity As Double
        InConfig(Main, Sub(Dlg)
                           Dlg.chkbTurnOn.Checked = True
                           Dlg.lsbxChannels.SelectedIndex = 1
                           ' Area and language are picked by display text but saved as codes: 米国
                           ' becomes US and English becomes en.
                           Dlg.cbobArea.SelectedItem = "米国"
                           Dlg.cbobLanguage.SelectedItem = "English"
                           Dlg.trkbOpacity.Value = 50
                           ' This is read before OK, because the dialog previews the trackbar
                           ' value on itself: 50 gives 0.5.
                           ShownOpacity = Dlg.Opacity
                           Dlg.chkbTopMost.Checked = True
                           Dlg.butnOK.PerformClick()
                       End Sub)
        Assert.Equal(0.5, ShownOpacity, 2)
        Assert.True(Settings.TurnOn)
        Assert.Equal(8, Settings.DefaultChannel)
        Assert.Equal("US", Settings.Area)
        Assert.Equal("en", Settings.Language)
        Assert.Equal(50, Settings.Opacity)
        Assert.True(Settings.TopMost)
        Assert.Equal(0.5, Main.Opacity, 2)
        Assert.True(Main.TopMost)
    End Sub

    <Fact>
    Public Sub ApplySavesAndStaysOpenAndCancelDiscardsWhatFollows()
        Dim Main = NewMain()
        Dim AppliedOpacity As Integer
        Dim StillOpen As Boolean
        InConfig(Main, Sub(Dlg)
                           Dlg.trkbOpacity.Value = 40
                           Dlg.butnApply.PerformClick()
                           ' This is read while the dialog is still open, so it shows that Apply
                           ' saves without closing.
                           AppliedOpacity = Settings.Opacity
                           StillOpen = Dlg.Visible
                           ' Cancel must discard these later changes. That leaves the opacity at
                           ' 40 and TopMost at its default False.
                           Dlg.trkbOpacity.Value = 70
                           Dlg.chkbTopMost.Checked = True
                           Dlg.butnCancel.PerformClick()
                       End Sub)
        Assert.Equal(40, AppliedOpacity)
        Assert.True(StillOpen)
        Assert.Equal(40, Settings.Opacity)
        Assert.False(Settings.TopMost)
        Assert.Equal(0.4, Main.Opacity, 2)
    End Sub

    <Fact>
    Public Sub InputErrorsKeepTheDialogOpenAndSaveNothing()
        ' Codes that are in neither list leave the area and language unselected.
        Settings.Area = "XX"
        Settings.Language = "xx"
        Dim Main = NewMain(Channel(1, frmMain.EN_ChannelType.CTYP_SEARCH, "jazz"))
        Dim Texts As List(Of String) = Nothing
        Dim OpenAfterErrors As Boolean
        Dim SavedAfterErrors As Boolean
        InConfig(Main, Sub(Dlg)
                           Dlg.chkbTurnOn.Checked = True
                           ' Only the OK error text is kept. The second AnswerBox answers the box
                           ' that Apply raises, and its list is dropped.
                           Texts = AnswerBox(DialogResult.OK)
                           Dlg.butnOK.PerformClick()
                           AnswerBox(DialogResult.OK)
                           Dlg.butnApply.PerformClick()
                           ' Once the dialog's message loop has run again, it is still open.
                           WhenShown(Function(F) F Is Dlg,
                                     Sub(F)
                                         OpenAfterErrors = True
                                         ' If either failed click had saved, TurnOn would be set
                                         ' or XX would be replaced.
                                         SavedAfterErrors = Settings.TurnOn OrElse Settings.Area <> "XX"
                                         Dlg.lsbxChannels.SelectedIndex = 0
                                         Dlg.cbobArea.SelectedItem = "米国"
                                         Dlg.cbobLanguage.SelectedItem = "English"
                                         Dlg.butnOK.PerformClick()
                                     End Sub)
                       End Sub)
        ' One box lists every missing field under a heading, one per line.
        Assert.Equal({"入力エラー：" & vbCrLf & "初期表示チャンネルが選択されていません" & vbCrLf & "地域が選択されていません" & vbCrLf & "言語が選択されていません"}, Texts)
        Assert.True(OpenAfterErrors)
        Assert.False(SavedAfterErrors)
        Assert.True(Settings.TurnOn)
        Assert.Equal(1, Settings.DefaultChannel)
        Assert.Equal("US", Settings.Area)
    End Sub
End Class
