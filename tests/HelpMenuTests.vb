Imports System.Text.RegularExpressions

''' <summary>
''' 製作者のサイトの代わり (stubs/site/site.py) を 127.0.0.1 の空きポートで起動し、My.Settings をそこへ向ける。
''' </summary>
Friend Class SiteStandIn
    Implements IDisposable

    ''' <summary>
    ''' Temporary file whose path is passed to site.py; the bug report test reads what the server
    ''' received from it.
    ''' </summary>
    Public ReadOnly Reports As String = Path.GetTempFileName()
    Public ReadOnly Address As String
    Private ReadOnly proc As New Process()

    ''' <summary>
    ''' version is the value the server reports as the latest.
    ''' </summary>
    Public Sub New(ByVal version As String)
        proc.StartInfo.FileName = "python3"
        ' --port 0 lets the server take any free port, which it reports on its first output line.
        proc.StartInfo.Arguments = String.Format("""{0}"" --port 0 --version {1} --reports ""{2}""", Path.Combine(RepoRoot, "stubs", "site", "site.py"), version, Reports)
        proc.StartInfo.UseShellExecute = False
        proc.StartInfo.RedirectStandardOutput = True
        proc.Start()
        Address = "http://127.0.0.1:" & proc.StandardOutput.ReadLine().Split(" "c)(1)
        ' Each new instance re-points the settings, so the most recently created server is the one
        ' the program calls.
        PointAt(Address)
    End Sub

    ''' <summary>
    ''' Changes the default settings object in memory, which is enough for the running program;
    ''' nothing here saves them.
    ''' </summary>
    Public Shared Sub PointAt(ByVal site As String)
        caldelix.My.MySettings.Default("latest_version_url") = site & "/download/cdn-01-latest-version.txt"
        caldelix.My.MySettings.Default("download_url") = site & "/download/"
        caldelix.My.MySettings.Default("bug_report_url") = site & "/bug_report/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Waits for the process to end before releasing its Process object.
        proc.Kill()
        proc.WaitForExit()
        proc.Dispose()
    End Sub
End Class

''' <summary>
''' どのテストも製作者のサイトを呼ばないよう、起動時のチェックは実行中と同じバージョンを返すサイトの代わりへ向ける。
''' </summary>
<SetUpFixture>
Public Class SiteForAllTests
    ''' <summary>
    ''' Shared so that HelpMenuTests can point the settings back to it after a test used another
    ''' address.
    ''' </summary>
    Friend Shared site As SiteStandIn

    <OneTimeSetUp>
    Public Sub StartSite()
        ' Reporting the running version means the update check at startup finds nothing newer.
        site = New SiteStandIn(RunningVersion)
    End Sub

    <OneTimeTearDown>
    Public Sub StopSite()
        site.Dispose()
    End Sub

    Friend Shared ReadOnly Property RunningVersion As String
        Get
            Return GetType(caldelix.mainForm).Assembly.GetName().Version.ToString()
        End Get
    End Property
End Class

Public Class HelpMenuTests

    <SetUp>
    Public Sub SetUp()
        ' Each test gets its own data folder before the program is first started on it.
        NewDataFolder()
        StartupTests.FirstStart()
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseMain()
        ' Tests point the settings at another server or a closed port, so they are set back to the
        ' shared server for the next test.
        SiteStandIn.PointAt(SiteForAllTests.site.Address)
    End Sub

    <Test>
    Public Sub VersionDialogShowsNameAndFourPartVersion()
        Dim name As String = "", version As String = ""
        ' The labels are read inside the answer while the dialog is still open; Button1 then
        ' closes it.
        OnDialog(Of caldelix.caldelix_version)(Sub(f)
                                                   name = f.lb_name.Text
                                                   version = f.lb_version.Text
                                                   f.Button1.PerformClick()
                                               End Sub)
        Main.バージョン情報ToolStripMenuItem1.PerformClick()
        Assert.That(name, [Is].EqualTo("シンプルな家計簿（仮）"))
        Assert.That(version, Does.Match("^Version: \d+\.\d+\.\d+\.\d+$"))
        Assert.That(version, Does.EndWith(SiteForAllTests.RunningVersion))
    End Sub

    ''' <summary>メニューのチェックで表示される文と、いいえのボタンが見えているか</summary>
    Private Function MenuCheck() As Tuple(Of String, Boolean)
        Dim message As String = Nothing, offer As Boolean
        OnDialog(Of caldelix.cdn_version_check)(Sub(f)
                                                    message = f.lb_message.Text
                                                    offer = f.Button2.Visible
                                                    ' 新しい版の案内は いいえ、最新の知らせは OK で閉じる
                                                    If offer Then f.Button2.PerformClick() Else f.Button1.PerformClick()
                                                End Sub)
        Main.最新バージョンのチェックToolStripMenuItem.PerformClick()
        Return Tuple.Create(message, offer)
    End Function

    <Test>
    Public Sub CheckOffersNewerVersionOrSaysLatest()
        ' Disposing stops this server, but the settings keep its address until the next
        ' SiteStandIn or PointAt.
        Using newer As New SiteStandIn("9.0.0.0")
            Dim r = MenuCheck()
            ' The message shows the running and offered versions joined by an arrow.
            Assert.That(r.Item1, Does.Contain("Version: " & SiteForAllTests.RunningVersion & " → Version: 9.0.0.0"))
            Assert.That(r.Item1, Does.Contain("最新バージョンの取得をしますか？"))
            Assert.That(r.Item2, [Is].True)
        End Using
        ' 版は部分ごとに比べる (数字をつなげると 0.9.9.10 が新しく見える)
        For Each v As String In {SiteForAllTests.RunningVersion, "0.9.9.10"}
            Using same As New SiteStandIn(v)
                Dim r = MenuCheck()
                Assert.That(r.Item1, [Is].EqualTo("最新のバージョンを使用しています。"), v)
                Assert.That(r.Item2, [Is].False)
            End Using
        Next
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub CheckWithoutSiteShowsItsErrorMessage()
        ' Binding port 0 picks a free port. Stopping the listener at once leaves that port with
        ' nothing listening, so the check's request fails.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim deadPort As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        SiteStandIn.PointAt("http://127.0.0.1:" & deadPort)
        Main.最新バージョンのチェックToolStripMenuItem.PerformClick()
        ' Exactly one message box, holding the fixed error prefix followed by the error text.
        Assert.That(Messages.Count, [Is].EqualTo(1))
        Assert.That(Messages(0), Does.StartWith("最新バージョンのチェック中にエラーが発生しました" & vbCrLf & "エラー内容："))
    End Sub

    <Test>
    Public Sub BugReportArrivesWithTextAndVersion()
        ' 空のレポートは送らない
        StartupTests.OnDialogLater(Of caldelix.bug_report)(Sub(f)
                                                               ' The first click has the report field still empty,
                                                               ' so it must give only the prompt message. The
                                                               ' second click sends the filled-in text.
                                                               f.bt_send.PerformClick()
                                                               f.tx_report.Text = "メモを保存すると" & vbCrLf & "文字が消えます"
                                                               f.bt_send.PerformClick()
                                                           End Sub)
        Main.バグレポートToolStripMenuItem1.PerformClick()
        Assert.That(Messages, [Is].EqualTo({"レポートの内容を入力してください。", "バグレポートを送信しました。ご協力ありがとうございます。"}))
        Dim received As String = File.ReadAllText(SiteForAllTests.site.Reports)
        ' The server must have received a version line ending in LF, followed by the report with
        ' its CRLF break kept.
        Assert.That(received, Does.Contain("version: " & SiteForAllTests.RunningVersion & vbLf & "メモを保存すると" & vbCrLf & "文字が消えます"))
    End Sub
End Class
