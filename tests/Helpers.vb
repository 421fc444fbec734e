Imports System.Reflection

''' <summary>Starts the YouTube Data API stand-in on a free port and points the program at it.</summary>
Public Class ApiStub
    Implements IDisposable
    Private ReadOnly Server As Process
    Public ReadOnly Url As String

    Public Sub New()
        Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, Net.IPEndPoint).Port
        Probe.Stop()
        Server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "YouTubeApiStub.exe") & """ " & Port) _
                               With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Its first line says that it listens.
        Server.StandardOutput.ReadLine()
        Url = "http://127.0.0.1:" & Port & "/"
        Settings("YouTubeApiUrl") = Url
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
    End Sub
End Class

<CollectionDefinition("UI")>
Public Class UICollection
    Implements ICollectionFixture(Of ApiStub)
End Class

''' <summary>Each test starts from the default settings, with no saved channels, and fails when a
''' window it answered threw.</summary>
<Collection("UI")>
Public MustInherit Class UITest
    Implements IDisposable

    Protected Sub New(ByVal Stub As ApiStub)
        Failure = Nothing
        Settings("YouTubeApiUrl") = Stub.Url
        Settings.TurnOn = False
        Settings.DefaultChannel = 0
        Settings.Area = "JP"
        Settings.Language = "ja"
        Settings.Opacity = 100
        Settings.TopMost = False
        Settings.Location = New Point(400, 300)
        File.Delete(frmMain.ChannelFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        YouTV.My.MyProject.Forms.frmMain = Nothing
        If Failure IsNot Nothing Then Throw New Exception("An answered window threw", Failure)
    End Sub
End Class

''' <summary>Opens the program's windows as the program does, and answers its modal windows.</summary>
Friend Module Helpers
    Friend ReadOnly Settings As YouTV.My.MySettings = YouTV.My.MySettings.Default
    Friend Failure As Exception
    Private ReadOnly BoxType As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
    Private ReadOnly FileDialogType As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)

    ''' <summary>A new main window (the program's own default instance), shown.</summary>
    Friend Function NewMain(ByVal ParamArray Channels() As frmMain.ST_Channels) As frmMain
        YouTV.My.MyProject.Forms.frmMain = Nothing
        Dim Main As frmMain = YouTV.My.MyProject.Forms.frmMain
        If Channels.Length > 0 Then Main.Channels = Channels
        Main.Show()
        Return Main
    End Function

    Friend Function Channel(ByVal Number As Integer, ByVal Type As frmMain.EN_ChannelType, ByVal TypeOption As String,
                            Optional ByVal PlayOrder As frmMain.EN_PlayOrder = frmMain.EN_PlayOrder.PORD_DEFAULT,
                            Optional ByVal PlayTime As Integer = 0) As frmMain.ST_Channels
        Return New frmMain.ST_Channels With {.Number = Number, .Name = "ch" & Number, .Type = Type, .TypeOption = TypeOption,
            .Icon = frmMain.BitmapToBytes(New Bitmap(32, 32)), .PlayOrder = PlayOrder, .PlayTime = PlayTime}
    End Function

    ''' <summary>Opens 設定 from the main window and runs Act in it; Act closes it.</summary>
    Friend Sub InConfig(ByVal Main As frmMain, ByVal Act As Action(Of frmConfig))
        WhenShown(Function(F) TypeOf F Is frmConfig, Sub(F) Act(F))
        Main.butnConfig.PerformClick()
    End Sub

    ''' <summary>Runs Act on the first visible window that Match takes, once it shows.</summary>
    Friend Sub WhenShown(ByVal Match As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
        Dim Tm As New Timer With {.Interval = 50}
        AddHandler Tm.Tick, Sub()
                                Dim F As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(X) X.Visible AndAlso Match(X))
                                If F Is Nothing Then Return
                                Tm.Dispose()
                                Try
                                    Act(F)
                                Catch ex As Exception
                                    Failure = ex
                                    F.DialogResult = DialogResult.Abort
                                End Try
                            End Sub
        Tm.Start()
    End Sub

    ''' <summary>Answers the next message box with Result; its text goes into the list returned.</summary>
    Friend Function AnswerBox(ByVal Result As DialogResult) As List(Of String)
        Dim Texts As New List(Of String)
        WhenShown(Function(F) F.GetType Is BoxType,
                  Sub(F)
                      Texts.Add(BoxType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F))
                      F.DialogResult = Result
                  End Sub)
        Return Texts
    End Function

    ''' <summary>Answers the next file dialog with the file Name.</summary>
    Friend Sub AnswerFile(ByVal Dialog As OpenFileDialog, ByVal Name As String)
        Dialog.FileName = Name
        WhenShown(Function(F) F.GetType Is FileDialogType,
                  Sub(F)
                      ' Mono's dialog lists the folder in the background first; an earlier click deadlocks.
                      Wait(1000)
                      AllControls(F).OfType(Of Button).First(Function(B) B.Text = "Open").PerformClick()
                  End Sub)
    End Sub

    Private Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(AllControls(C)))
    End Function

    ''' <summary>Lets the program's timers run for Milliseconds.</summary>
    Friend Sub Wait(ByVal Milliseconds As Integer)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>An image file of one colour, in a folder of its own that the file dialog lists quickly.</summary>
    Friend Function ImageFile(ByVal Fill As Color) As String
        Dim Name As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "youtv-icons")).FullName, Fill.Name & ".png")
        Using Img As New Bitmap(64, 48), G As Graphics = Graphics.FromImage(Img)
            G.Clear(Fill)
            Img.Save(Name, Imaging.ImageFormat.Png)
        End Using
        Return Name
    End Function
End Module
