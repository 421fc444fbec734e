''' <summary>
''' Checks the main window's startup and its login button. Location, opacity, top-most state and
''' channels saved through the settings dialog must come back when a fresh default instance is
''' shown. Cancelling the login dialog must leave no authorization code.
''' </summary>
Public Class MainWindowTests
    Inherits UITest
    Public Sub New(ByVal Stub As ApiStub)
        MyBase.New(Stub)
    End Sub

    <Fact>
    Public Sub StartsWhereItWasLeftWithItsOpacityTopMostAndSavedChannels()
        Settings.Location = New Point(120, 80)
        Dim Main = NewMain()
        InConfig(Main, Sub(Dlg)
                           Dlg.TabControl1.SelectedIndex = 1
                           Dlg.txtbName.Text = "ニュース"
                           Dlg.txtbChOption.Text = "news"
                           Dlg.butnAdd.PerformClick()
                           Dlg.trkbOpacity.Value = 60
                           Dlg.chkbTopMost.Checked = True
                           Dlg.butnOK.PerformClick()
                       End Sub)
        Assert.Equal(New Point(120, 80), Main.Location)
        ' Moving the window after it loads shows that closing saves its current location, not the
        ' one it started at.
        Main.Location = New Point(150, 90)
        Main.Close()
        Assert.Equal(New Point(150, 90), Settings.Location)

        Main = NewMain()
        Assert.Equal(New Point(150, 90), Main.Location)
        Assert.Equal(0.6, Main.Opacity, 2)
        Assert.True(Main.TopMost)
        Assert.Equal({"1 : ニュース"}, Main.lsbxChannels.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub LoginOpensTheLoginDialogAndCancelLeavesNoCode()
        Dim Main = NewMain()
        Dim Shown As Boolean = False
        ' Closing the login window from the callback acts as cancelling it, so AuthCode must stay
        ' Nothing.
        WhenShown(Function(F) TypeOf F Is frmLogin, Sub(F)
                                                         Shown = True
                                                         F.Close()
                                                     End Sub)
        Main.butnLogin.PerformClick()
        Assert.True(Shown)
        Assert.Null(Main.AuthCode)
    End Sub
End Class
