Imports System.IO
Imports System.Windows.Forms
Imports Examtestengine
Imports Xunit

''' <summary>
''' The online jobs, with the network up in the test's namespace and the maker's servers' stand-in
''' answering on this machine (tests/run maps their names here).
''' </summary>
Public Class OnlineTests
    Implements IDisposable
    Private Const Folder As String = "Networking Basics_Jane Doe_01-02-26"
    Private ReadOnly Database As String
    Private Server As Process

    ''' <summary>
    ''' Each test gets a fresh ProgramData with the sample module, then brings up the network and
    ''' the server; Dispose undoes these steps in reverse order.
    ''' </summary>
    Public Sub New()
        ResetProgramData()
        TestModule.frmTestModule.addName = ""
        ' Database points at the module's author_db.mdb, which the sync test fills and queries
        ' directly.
        Database = Path.Combine(MakeModule(Folder, SampleData), "author_db.mdb")
        Network(True)
        Server = StartServer()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        StopServer()
        Network(False)
    End Sub

    ''' <summary>
    ''' Kills the server only if it is still running, then waits for it to exit. When a test calls
    ''' this and Dispose calls it again, the second call finds the server gone and just waits.
    ''' </summary>
    Private Sub StopServer()
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
    End Sub

    ''' <summary>
    ''' StartServer deletes ServerLog, so a missing file means nothing has been posted yet; an empty
    ''' array keeps the assertions uniform.
    ''' </summary>
    Private Function Posted() As String()
        Return If(File.Exists(ServerLog), File.ReadAllLines(ServerLog), {})
    End Function

    <Fact>
    Public Sub UpdateCheckOffersANewerVersionAndItsDownload()
        ServeVersion("3.10.0.0")
        ' New Byte(50000000) holds 50,000,001 bytes, which is the installer whose download the
        ' test then cancels.
        File.WriteAllBytes(Path.Combine(Served, "CBTUpdates", "CBTSetup.exe"), New Byte(50000000) {})
        Dim launcher = Show(New TestModule.frmTestModule)
        ' The item is found by Name because its Text changes with the result of the check, as the
        ' next line asserts.
        Dim check = launcher.MainMenuStrip.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Help").DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Name = "CheckForUpdatesToolStripMenuItem")
        Assert.Equal("New Version Available!", check.Text)
        ' Yes answers the update offer, Cancel stops the download in progress, and OK closes the
        ' cancelled notice.
        Using dialogs As New Dialogs("Yes", "Cancel", "OK")
            check.PerformClick()
            Assert.Equal({"New version of CBT Exam Engine is available.Do you want to update now?", "Download Updates Downloading...", "Download cancelled by user"}, dialogs.Messages)
        End Using
        ' When the served version equals the launcher's own, the same item reports that no update
        ' exists.
        ServeVersion("3.3.0.0")
        Using dialogs As New Dialogs()
            check.PerformClick()
            Assert.Equal({"You have latest CBT Exam Engine"}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ImportFromUrlDownloadsTheModuleAndImportsIt()
        Directory.CreateDirectory(Path.Combine(Served, "modules"))
        ' The module's .auth file is served from modules/ under the server's folder.
        File.Copy(MakeAuth("Security_John Roe_03-04-26"), Path.Combine(Served, "modules", "Security.auth"))
        Dim launcher = Show(New TestModule.frmTestModule)
        Find(Of Button)(launcher, "cmdImportTestUrl").PerformClick()
        Dim download = OpenForm(Of TestModule.frmDownloadTest)()
        Using dialogs As New Dialogs("OK", "OK")
            ' First comes a URL the server has no file for, which must be refused; then the real
            ' file is downloaded and imported.
            Find(download, "txtUrl").Text = "http://127.0.0.1:8080/modules/Missing.auth"
            Find(Of Button)(download, "cmdDownload").PerformClick()
            Find(download, "txtUrl").Text = "http://127.0.0.1:8080/modules/Security.auth"
            Find(Of Button)(download, "cmdDownload").PerformClick()
            Assert.Equal({"No test module (.auth file) could be downloaded from this URL.", "Test module added successfully."}, dialogs.Messages)
        End Using
        Assert.True(File.Exists(Path.Combine(ProgramData, "Security_John Roe_03-04-26", "author_db.mdb")))
        ' The launcher is looked up again, and its table must list the downloaded module.
        Dim shown = OpenForm(Of TestModule.frmTestModule)()
        Assert.Contains("Security", shown.dynamicTable.Controls.OfType(Of Label).Select(Function(l) l.Text.Trim))
        ' With the network removed, the URL import stops at a connectivity message.
        Network(False)
        Using dialogs As New Dialogs()
            Find(Of Button)(shown, "cmdImportTestUrl").PerformClick()
            Assert.Equal({"Please check your Internet connection"}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub HelpSaysSoWhenTheInternetDoesNotAnswer()
        ' With no server running, startup must still show no message; only View Help reports the
        ' missing connection.
        StopServer()
        Dim launcher As TestModule.frmTestModule
        Using dialogs As New Dialogs()
            launcher = Show(New TestModule.frmTestModule)
            Assert.Empty(dialogs.Messages)
        End Using
        Using dialogs As New Dialogs()
            launcher.MainMenuStrip.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Help").DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "View Help").PerformClick()
            Assert.Equal({"Please check your Internet connection"}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AdminLoginSaysSoWhenTheServerGivesNoAnswer()
        open_module(Folder)
        Dim config As New Xml.XmlDocument
        config.Load(Path.Combine(BuildDir, "ExamSimulator-Demo.exe.config"))
        ' gserverurl is read from the simulator's own config file, so the login posts to the
        ' address the simulator is configured with.
        gserverurl = config.SelectSingleNode("//add[@key='gserverurl']/@value").Value
        Dim login = Show(New frmadminlogindetails)
        Find(login, "txtemailid").Text = "admin@example.org"
        Find(login, "txtpassword").Text = "secret1"
        Using dialogs As New Dialogs()
            Find(Of Button)(login, "butenter").PerformClick()
            Assert.StartsWith("Login failed", dialogs.Messages.Single())
        End Using
        ' Each log line holds the request path followed by the posted data; here that is the
        ' e-mail and password typed in.
        Assert.Contains("/desktop_login.php &uemail=admin@example.org&pwd=secret1", Posted())
    End Sub

    <Fact>
    Public Sub ClosingAScreenPostsTheUsageReportAndFailsSilently()
        open_module(Folder)
        ' DoEvents lets the report that is posted on close go out before the log is read. The
        ' comparison stops at "hname=" and leaves out the value after it.
        Show(functoret_firstscreen("examprop")).Close()
        Application.DoEvents()
        Assert.Equal({"/myphp.php productidvalue=ExamSimulator&hname="}, Posted().Select(Function(p) p.Substring(0, p.IndexOf("hname=") + 6)))
        ' With the server gone, the same close must show no message at all.
        StopServer()
        Using dialogs As New Dialogs()
            Show(functoret_firstscreen("examprop")).Close()
            Application.DoEvents()
            Assert.Empty(dialogs.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Starts the sync as the launcher does, ExamSimulator-Demo.exe from build/ on the module, and answers the
    ''' message it ends with.
    ''' </summary>
    Private Sub SyncAsTheLauncherDoes()
        ' The folder name is quoted because it contains spaces, and the simulator runs from the
        ' build folder.
        Dim simulator As Process = Process.Start(New ProcessStartInfo(Path.Combine(BuildDir, "ExamSimulator-Demo.exe"), ChrW(34) & Folder & ChrW(34) & " sync") With {.WorkingDirectory = BuildDir})
        ' xdotool's --sync makes the search wait for a window titled exactly Sync Results with
        ' Server; Return then answers its closing message. Both waits stop after 30 seconds.
        Process.Start("xdotool", "search --sync --name ""^Sync Results with Server$"" key --window %1 Return").WaitForExit(30000)
        Assert.True(simulator.WaitForExit(30000))
    End Sub

    <Fact>
    Public Sub SyncSendsTheUnsentResultsAndKeepsThemWhenTheServerRefuses()
        ' Both results have Synced=0, so both count as unsent.
        RunSql(Database, "insert into ExamResults (UserName,ExamDate,ExamTime,ExamNum,Grade,Score,MaxScore,PassScore,Percentage,Result,PassPercentage,CatScores,Synced) values " &
               "('default_user','1 Dec 2026','10:00:00','Exam1','Beginner',1,2,1,50,'Pass',50,'1#Routing#1|',0), ('default_user','2 Dec 2026','11:00:00','Exam2','Expert',2,2,1,100,'Pass',50,'',0)")
        SyncAsTheLauncherDoes()
        ' Only sync_results.php posts for this module count. The module name arrives form-encoded
        ' with + for spaces, and the fourth &-separated field is ExamNum.
        Assert.Equal({"ExamNum=Exam1", "ExamNum=Exam2"}, Posted().Where(Function(p) p.StartsWith("/sync_results.php ") AndAlso p.Contains("module=Networking+Basics_Jane+Doe_01-02-26")).Select(Function(p) p.Split("&"c)(3)))
        ' A sync the server accepts marks every sent result as synced.
        Assert.Equal(0L, Scalar(Database, "select count(*) from ExamResults where Synced=0"))
        ' One result is made unsent again and the server is stopped, so the second sync fails and
        ' must leave that result unsent.
        RunSql(Database, "update ExamResults set Synced=0 where ResultId=1")
        StopServer()
        SyncAsTheLauncherDoes()
        Assert.Equal(1L, Scalar(Database, "select count(*) from ExamResults where Synced=0"))
    End Sub

End Class
