Imports Microsoft.Win32

''' <summary>Start of the program: licence form, trial start, and the trial check against the time server.</summary>
Public Class StartTests
    Inherits UiTest

    <Fact>
    Public Sub NoLicence_TrialButtonRecordsTodayAndOpensTheDesigner()
        Dim designer As frmMenu = Nothing
        ' The first step starts the trial from the licence form; the second closes the designer
        ' once it is shown, which lets Main return.
        Steps(Function()
                  Dim l = Shown(Of frmLicense)()
                  If l IsNot Nothing Then l.btnSample.PerformClick()
                  Return l IsNot Nothing
              End Function,
              Function()
                  designer = Shown(Of frmMenu)()
                  designer?.Close()
                  Return designer IsNot Nothing
              End Function)
        clsMain.Main()
        Assert.NotNull(designer)
        ' The trial start date is stored as text in yyyy/MM/dd form under the Date value.
        Assert.Equal(Today.ToString("yyyy/MM/dd"), Registry.CurrentUser.OpenSubKey(LicenceKey).GetValue("Date"))
    End Sub

    <Theory>
    <InlineData(1, "あと、試用期間は9日間です。", True)>
    <InlineData(10, "試用期間が経過しました。ライセンスを取得してください。", False)>
    Public Sub LaterStart_CountsTheTrialDaysByTheTimeServer(daysAgo As Integer, message As String, opensDesigner As Boolean)
        ' Records a trial that began daysAgo days earlier: 1 day leaves 9, and 10 days ends the
        ' trial.
        Registry.CurrentUser.CreateSubKey(LicenceKey).SetValue("Date", Today.AddDays(-daysAgo).ToString("yyyy/MM/dd"))
        Dim next_ As Form = Nothing, trialButton As Boolean
        ' The program's trial check must reach this server; leaving the Using block stops it once
        ' Main has returned.
        Using New TimeServer()
            Steps(Function() Answer(DialogResult.OK),
                  Function()
                      next_ = If(CType(Shown(Of frmMenu)(), Form), Shown(Of frmLicense)())
                      If next_ Is Nothing Then Return False
                      ' Stays False when the designer opened, so the assertion below holds in both
                      ' cases.
                      trialButton = TypeOf next_ Is frmLicense AndAlso CType(next_, frmLicense).btnSample.Enabled
                      next_.Close()
                      Return True
                  End Function)
            clsMain.Main()
        End Using
        Assert.Equal(message, Messages.Single())
        Assert.Equal(opensDesigner, TypeOf next_ Is frmMenu)
        Assert.False(trialButton)
    End Sub

    ''' <summary>The time server stand-in on a free local port, used as the web proxy (as http_proxy would).</summary>
    Private Class TimeServer
        Implements IDisposable

        Private ReadOnly server As Process

        Public Sub New()
            ' Port 0 lets the system choose a free port; the probe is stopped again to free that
            ' port for the server.
            Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            probe.Start()
            Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
            probe.Stop()
            server = Process.Start(New ProcessStartInfo("mono", "timecheck.exe " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = AppDir})
            ' Reading the first output line waits until the server is ready.
            server.StandardOutput.ReadLine()
            ' Setting the default proxy routes the program's web requests to this server.
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", port)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            server.Kill()
            server.WaitForExit()
        End Sub
    End Class

End Class
