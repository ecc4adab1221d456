Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The launcher, started as its application framework starts it, on modules under ProgramData\ExamEngine.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts from an empty ProgramData\ExamEngine that holds only a fresh
    ''' ExamDetails.mdb, so modules made by one test never show up in another test's launcher.
    ''' </summary>
    Public Sub New()
        ResetProgramData()
        ' addName is reached through the form's type, so without this reset a value left by an
        ' earlier test would still be there when this test's launcher starts.
        TestModule.frmTestModule.addName = ""
    End Sub

    ''' <summary>
    ''' Closing every form here stops the OpenForm lookups in the next test from finding a form that
    ''' an earlier test left open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Shared Function Launcher() As TestModule.frmTestModule
        Return Show(New TestModule.frmTestModule)
    End Function

    ''' <summary>
    ''' Returns every label of the module table, trimmed, in control order. The tests read this as
    ''' three labels per module row (name, author and date), so label index \ 3 gives the row. With
    ''' two modules, "Security" at index 3 is in row 1.
    ''' </summary>
    Private Shared Function Rows(ByVal launcher As TestModule.frmTestModule) As List(Of String)
        Return launcher.dynamicTable.Controls.OfType(Of Label).Select(Function(l) l.Text.Trim).ToList()
    End Function

    ''' <summary>
    ''' Returns the row-th button with this caption. The tests expect one Start Test and one Remove
    ''' Test button in each module row, so row 1 gives the second module's button. ElementAt throws
    ''' when that row does not exist.
    ''' </summary>
    Private Shared Function Button(ByVal launcher As TestModule.frmTestModule, ByVal text As String, ByVal row As Integer) As Button
        Return launcher.dynamicTable.Controls.OfType(Of Button).Where(Function(b) b.Text = text).ElementAt(row)
    End Function

    ''' <summary>
    ''' Searches the whole menu tree, from the top items down through every dropdown level, and
    ''' returns the first item whose text matches. First throws if no item has that text.
    ''' </summary>
    Private Shared Function MenuItem(ByVal launcher As Form, ByVal text As String) As ToolStripMenuItem
        Return MenuItems(launcher.MainMenuStrip.Items).First(Function(i) i.Text = text)
    End Function

    ''' <summary>
    ''' Walks the menu in pre-order, so each item comes just before its descendants. OfType drops
    ''' separators and any other non-menu items at every level.
    ''' </summary>
    Private Shared Function MenuItems(ByVal level As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        Return level.OfType(Of ToolStripMenuItem).SelectMany(Function(i) {i}.Concat(MenuItems(i.DropDownItems)))
    End Function

    ''' <summary>
    ''' Waits for the simulator the launcher starts and lets it run, then closes it as its user would; gives
    ''' its command line, and whether the launcher hid meanwhile.
    ''' </summary>
    Private Shared Function CatchSimulator(ByVal launcher As Form, Optional ByVal program As String = "ExamSimulator-Demo.exe") As Task(Of String)
        ' Runs on a pool thread, so the test thread stays free to click in the launcher and answer
        ' its dialogs while this code watches for the process.
        Return Task.Run(Function()
                            ' Polling stops after 30 seconds. Result then gives an empty string,
                            ' so the test's comparison fails instead of waiting forever.
                            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
                            While DateTime.Now < deadline
                                ' Only /proc entries whose names start with a digit are processes;
                                ' the other entries are kernel files and folders.
                                For Each proc As String In Directory.GetDirectories("/proc").Where(Function(d) Char.IsDigit(Path.GetFileName(d)(0)))
                                    Dim cmdline As String = ""
                                    Try
                                        ' cmdline separates the arguments with NUL characters;
                                        ' turning them into spaces lets the test compare a plain
                                        ' command line. If a process ends between the listing and
                                        ' the read, IOException leaves cmdline empty, and that
                                        ' process is skipped.
                                        cmdline = File.ReadAllText(proc & "/cmdline").Replace(vbNullChar, " ").Trim
                                    Catch ex As IOException
                                    End Try
                                    If cmdline.Contains(program) Then
                                        ' Visible is read only after the process has run for three
                                        ' seconds, so the result records the launcher's state
                                        ' while the simulator is running, not at the moment it
                                        ' starts.
                                        Threading.Thread.Sleep(3000)
                                        Dim hidden As Boolean = Not launcher.Visible
                                        Dim simulator As Process = Process.GetProcessById(CInt(Path.GetFileName(proc)))
                                        simulator.Kill()
                                        ' Everything before the program name is cut off. For
                                        ' example, "x/ExamSimulator-Demo.exe /data/Mod" becomes
                                        ' "ExamSimulator-Demo.exe /data/Mod (launcher hidden)"
                                        ' when the launcher was not visible.
                                        Return cmdline.Substring(cmdline.IndexOf(program)) & If(hidden, " (launcher hidden)", "")
                                    End If
                                Next
                                Threading.Thread.Sleep(100)
                            End While
                            Return ""
                        End Function)
    End Function

    <Fact>
    Public Sub StartListsTheInstalledModules()
        ' With ProgramData empty the table has no labels. This launcher is closed so that the next
        ' one reads the module folders created after it.
        Assert.Empty(Rows(Launcher()))
        CloseAll()
        MakeModule("Networking Basics_Jane Doe_01-02-26")
        ' This folder name has no Name_Author_Date parts, and the expected rows below leave it out
        ' entirely.
        MakeModule("Broken")
        MakeModule("Security_John Roe_03-04-26")
        Dim shown = Launcher()
        ' Each listed module gives three labels (name, author, date), all taken from its folder
        ' name.
        Assert.Equal({"Networking Basics", "Jane Doe", "01-02-26", "Security", "John Roe", "03-04-26"}, Rows(shown))
        Dim radios = shown.dynamicTable.Controls.OfType(Of RadioButton).ToList()
        ' There is one radio button per listed module, and the first one is selected at start.
        Assert.Equal(2, radios.Count)
        Assert.True(radios(0).Checked)
        ' Two modules give four buttons, because each row has a Start Test and a Remove Test
        ' button.
        Assert.Equal(4, shown.dynamicTable.Controls.OfType(Of Button).Count)
    End Sub

    <Fact>
    Public Sub ImportUnpacksTheAuthFileAndSelectsTheModule()
        ' Because a module already exists, the imported row is not the only one. The checked radio
        ' below therefore shows that the new module was selected, not just the first row.
        MakeModule("Alpha_Ann_01-01-26")
        Dim shown = Launcher()
        Dim auth As String = MakeAuth("Networking Basics_Jane Doe_01-02-26")
        ' The answers match the expected prompts: the open dialog gets the .auth path, and OK
        ' closes the success notice, which is the second message seen.
        Using dialogs As New Dialogs("Open:" & auth, "OK")
            Find(Of Button)(shown, "cmdImportTest").PerformClick()
            Assert.Equal("Test module added successfully.", dialogs.Messages(1))
        End Using
        Dim folder As String = Path.Combine(ProgramData, "Networking Basics_Jane Doe_01-02-26")
        ' The import leaves the same layout that MakeModule creates: the unpacked database plus
        ' the Reports and results folders.
        Assert.True(File.Exists(Path.Combine(folder, "author_db.mdb")) AndAlso Directory.Exists(Path.Combine(folder, "Reports")) AndAlso Directory.Exists(Path.Combine(folder, "results")))
        ' Label index \ 3 turns the position of the module's name into its row, since each row has
        ' three labels.
        Dim row As Integer = Rows(shown).IndexOf("Networking Basics") \ 3
        Assert.Equal({"Networking Basics", "Jane Doe", "01-02-26"}, Rows(shown).Skip(row * 3).Take(3))
        Assert.Equal(6, Rows(shown).Count)
        Assert.True(shown.dynamicTable.Controls.OfType(Of RadioButton).ElementAt(row).Checked)
    End Sub

    <Fact>
    Public Sub ImportRefusesAFileWithoutExamEncAndAsksBeforeReplacing()
        ' kept.txt is in no .auth file, so whether it survives shows a cancelled replace (folder
        ' untouched) apart from a completed one (folder rebuilt).
        Dim folder As String = MakeModule("Networking Basics_Jane Doe_01-02-26")
        File.WriteAllText(Path.Combine(folder, "kept.txt"), "")
        Dim shown = Launcher()
        Dim auth As String = MakeAuth("Networking Basics_Jane Doe_01-02-26")
        ' Three imports run in one scope. First, the existing module gets Cancel to the replace
        ' question and OK to its notice. Next, an .auth file without exam.enc gets OK to the
        ' refusal. Last, the open dialog gets Cancel and its notice gets OK. Messages starting
        ' with "Select" are left out, leaving the four notices.
        Using dialogs As New Dialogs("Open:" & auth, "Cancel", "OK", "Open:" & MakeAuth("Broken_X_01-01-26", False), "OK", "Cancel", "OK")
            Find(Of Button)(shown, "cmdImportTest").PerformClick()
            Find(Of Button)(shown, "cmdImportTest").PerformClick()
            Find(Of Button)(shown, "cmdImportTest").PerformClick()
            Assert.Equal({"Exam already exists. Do you want to replace the exam? All previous results will be lost.", "Exam replacing cancelled",
                          "Please select .auth file for test module.", "Add test module operation cancelled."}, dialogs.Messages.Where(Function(m) Not m.StartsWith("Select")))
        End Using
        Assert.True(File.Exists(Path.Combine(folder, "kept.txt")))
        ' Removing Reports lets the next replace prove that the folder is recreated, not just left
        ' as it was.
        Directory.Delete(Path.Combine(folder, "Reports"))
        Using dialogs As New Dialogs("Open:" & auth, "OK", "OK")
            Find(Of Button)(shown, "cmdImportTest").PerformClick()
            Assert.Equal({"Exam already exists. Do you want to replace the exam? All previous results will be lost.", "Test module added successfully."}, dialogs.Messages.Where(Function(m) Not m.StartsWith("Select")))
        End Using
        ' After a confirmed replace, kept.txt is gone and Reports is back, so the old folder was
        ' emptied and laid out again.
        Assert.False(File.Exists(Path.Combine(folder, "kept.txt")))
        Assert.True(Directory.Exists(Path.Combine(folder, "Reports")))
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheModuleButNotTheDemo()
        ' Demo is the module that must not be removed. The other module has no Reports folder, yet
        ' it is still listed and can still be removed.
        MakeModule("Demo_Ellerix_06-04-21")
        Directory.Delete(Path.Combine(MakeModule("Security_John Roe_03-04-26"), "Reports"))
        Dim shown = Launcher()
        Dim demo As Integer = Rows(shown).IndexOf("Demo") \ 3
        ' The Remove Test button in the Demo row is disabled from the start.
        Assert.False(Button(shown, "Remove Test", demo).Enabled)
        ' Selecting the Demo row's radio makes the menu's Remove Test Module act on Demo, which
        ' must be refused.
        Raise(shown.dynamicTable.Controls.OfType(Of RadioButton).ElementAt(demo))
        ' OK answers the Demo refusal, then the confirmation for the other module, then the
        ' success notice, which is the third message.
        Using dialogs As New Dialogs("OK", "OK", "OK")
            MenuItem(shown, "Remove Test Module").PerformClick()
            ' With two rows, 1 - demo is the other row: Demo in row 0 gives row 1, and the
            ' reverse.
            Button(shown, "Remove Test", 1 - demo).PerformClick()
            Assert.Equal("Demo Test cannot be removed.", dialogs.Messages(0))
            Assert.Equal("Test module removed successfully", dialogs.Messages(2))
        End Using
        Assert.False(Directory.Exists(Path.Combine(ProgramData, "Security_John Roe_03-04-26")))
        ' After the rebuild, only the Demo row's three labels are left.
        Assert.Equal({"Demo", "Ellerix", "06-04-21"}, Rows(shown))
    End Sub

    <Fact>
    Public Sub ACancelledRemoveKeepsItsRowSelectedAndAReloadKeepsTheLayout()
        MakeModule("Alpha_Ann_01-01-26")
        MakeModule("Security_John Roe_03-04-26")
        Dim shown = Launcher()
        ' Takes a snapshot of every table control's bounds in order, so any control that moves or
        ' is added after a reload changes the string.
        Dim layout = Function() String.Join(" ", shown.dynamicTable.Controls.Cast(Of Control).Select(Function(c) c.Bounds.ToString()))
        Dim atStart As String = layout()
        ' The first Cancel answers the Remove Test button's question for row 0, and the second
        ' answers the menu's question. The menu's question names row 0's module, which shows that
        ' the cancelled button left that row selected.
        Using dialogs As New Dialogs("Cancel", "Cancel")
            Button(shown, "Remove Test", 0).PerformClick()
            MenuItem(shown, "Remove Test Module").PerformClick()
            Assert.Contains("remove" & Rows(shown)(0) & "?", dialogs.Messages(1))
        End Using
        ' Cancelled removals must leave the table laid out exactly as it was at start.
        Assert.Equal(atStart, layout())
        ' A single TableControls1 after the reloads shows that the table was rebuilt in place, not
        ' added a second time.
        Assert.Single(shown.Controls.Find("TableControls1", True))
    End Sub

    <Fact>
    Public Sub StartTestRunsTheSimulatorOnTheModuleWhileTheLauncherHides()
        ' SampleData fills the module's database with the small two-exam module, so the simulator
        ' has something to run.
        MakeModule("Networking Basics_Jane Doe_01-02-26", SampleData)
        Dim shown = Launcher()
        ' The watcher starts before the click, so the process is caught whenever it appears.
        Dim started = CatchSimulator(shown)
        Using dialogs As New Dialogs("OK")
            Button(shown, "Start Test", 0).PerformClick()
            Assert.Equal("Starting Networking Basics", dialogs.Messages.Single())
        End Using
        ' The simulator gets the module's full folder path as its only argument, and the launcher
        ' was hidden while it ran. Once the simulator is killed, the launcher is visible again.
        Assert.Equal("ExamSimulator-Demo.exe " & Path.Combine(ProgramData, "Networking Basics_Jane Doe_01-02-26") & " (launcher hidden)", started.Result)
        Assert.True(shown.Visible)
    End Sub

    <Fact>
    Public Sub ExamMenuStartsTheSimulatorOnItsScreens()
        MakeModule("Networking Basics_Jane Doe_01-02-26", SampleData)
        Dim shown = Launcher()
        ' Each entry is split at the colon into the menu text and the argument the simulator
        ' should get after the module folder.
        For Each item In {"Exam Configuration:examconf", "Exam Details:examprop", "View Previous Results:results", "Sync Results with Server:sync"}
            ' Each item needs a new watcher, because each one returns after it finds and kills a
            ' single simulator.
            Dim started = CatchSimulator(shown)
            MenuItem(shown, item.Split(":"c)(0)).PerformClick()
            Assert.EndsWith("Networking Basics_Jane Doe_01-02-26 " & item.Split(":"c)(1) & " (launcher hidden)", started.Result)
        Next
    End Sub

    <Fact>
    Public Sub DemoModuleIsNotSynced()
        MakeModule("Demo_Ellerix_06-04-21")
        Dim shown = Launcher()
        ' With no answers given, the refusal for the Demo module must be the only message.
        Using dialogs As New Dialogs()
            MenuItem(shown, "Sync Results with Server").PerformClick()
            Assert.Equal({"You cannot sync results for Demo Test."}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CustomLogoIsResizedSavedAndReset()
        MakeModule("Demo_Ellerix_06-04-21")
        Dim shown = Launcher()
        ' The source image is 50 by 20, and the saved logo is expected at 1242 by 110.
        Dim image As String = Path.Combine(Path.GetTempPath(), "logo.png")
        Using logo As New Drawing.Bitmap(50, 20)
            logo.Save(image)
        End Using
        Dim custom As String = Path.Combine(BuildDir, "custombanner.png")
        ' OK answers the first message, the open dialog gets the image, and OK answers the next
        ' message. The second Add Custom Logo then gets Cancel on its open dialog and OK to the
        ' cancelled notice.
        Using dialogs As New Dialogs("OK", "Open:" & image, "OK", "Cancel", "OK")
            MenuItem(shown, "Add Custom Logo").PerformClick()
            ' The image is loaded inside Using so its file handle is released before Reset to
            ' Default Logo deletes the file.
            Using saved As Drawing.Image = Drawing.Image.FromFile(custom)
                Assert.Equal(New Drawing.Size(1242, 110), saved.Size)
            End Using
            Assert.Equal(custom, Find(Of PictureBox)(shown, "PictureBox1").ImageLocation)
            MenuItem(shown, "Add Custom Logo").PerformClick()
            Assert.Equal("Customize Logo operation cancelled.", dialogs.Messages.Last())
        End Using
        ' Reset deletes custombanner.png and points the banner back to banner.png.
        MenuItem(shown, "Reset to Default Logo").PerformClick()
        Assert.False(File.Exists(custom))
        Assert.Equal(Path.Combine(BuildDir, "banner.png"), Find(Of PictureBox)(shown, "PictureBox1").ImageLocation)
    End Sub

    <Fact>
    Public Sub LoginAsAuthorStartsTheAuthorProgramOnlyOnline()
        MakeModule("Demo_Ellerix_06-04-21")
        Dim shown = Launcher()
        ' The test's namespace starts with no network, so the first attempt is refused with the
        ' connectivity message.
        Using dialogs As New Dialogs("OK")
            MenuItem(shown, "Login As Author").PerformClick()
            Assert.Equal({"You need Internet connectivity to use this feature. Please check your Internet connection"}, dialogs.Messages)
        End Using
        ' Finally removes veth0 even if an assertion fails, so the next test starts offline and
        ' can add veth0 again.
        Network(True)
        Try
            ' This watches for the author program instead of the simulator; nothing follows its
            ' name on the command line.
            Dim started = CatchSimulator(shown, "ExamModuleDemo.exe")
            Using dialogs As New Dialogs("OK")
                MenuItem(shown, "Login As Author").PerformClick()
                Assert.Equal({"Starting the Trial version of Author module"}, dialogs.Messages)
            End Using
            Assert.Equal("ExamModuleDemo.exe (launcher hidden)", started.Result)
        Finally
            Network(False)
        End Try
    End Sub

    <Fact>
    Public Sub HelpMenuOpensAboutAndDisclaimer()
        MakeModule("Demo_Ellerix_06-04-21")
        Dim shown = Launcher()
        Using dialogs As New Dialogs("OK", "OK")
            MenuItem(shown, "About").PerformClick()
            MenuItem(shown, "Disclaimer").PerformClick()
            Assert.StartsWith("About Computer Based Test Software Version : 3.3.0.0", dialogs.Messages(0))
            Assert.StartsWith("Disclaimer", dialogs.Messages(1))
            Assert.Contains("without warranty", dialogs.Messages(1))
        End Using
    End Sub

    <Fact>
    Public Sub ExitAndClosingShowTheRegistrationWhileUnlicensed()
        MakeModule("Demo_Ellerix_06-04-21")
        Dim shown = Launcher()
        ' Exit disposes the launcher; while the program is unlicensed, the registration form is
        ' expected to open in its place.
        Find(Of Button)(shown, "cmdExit").PerformClick()
        Assert.True(shown.IsDisposed)
        Dim reg = OpenForm(Of TestModule.Reg)()
        Assert.NotNull(reg)
        ' The registration refuses this key, and the invalid-key message must be the only message.
        Find(reg, "txtKey").Text = "ABCD-1234"
        Using dialogs As New Dialogs()
            Find(Of Button)(reg, "cmdRegister").PerformClick()
            Assert.Equal({"Invalid registration key."}, dialogs.Messages)
        End Using
        ' CloseAll removes this registration form, so the check below can only find one opened by
        ' closing a new launcher.
        CloseAll()
        Launcher().Close()
        Assert.NotNull(OpenForm(Of TestModule.Reg)())
    End Sub

End Class
