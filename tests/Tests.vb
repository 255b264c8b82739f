' Starts AutoExtract through its own Sub Main (_static.main) and, once the program is up, runs
' each test on the UI thread against the Form1 that _static created. Prints "N passed, N failed"
' and ends with the number of failures as its exit code. With the argument "quit" it only starts
' the program and quits it from the tray menu, for the test of the next start.
Imports System.Reflection

''' <summary>
''' Shared by every test: the pass and fail counts, the program's main window, and a set of folders
''' under the temp folder that Fresh deletes and rebuilds, so nothing placed under work lasts past
''' the next Fresh.
''' </summary>
Module Tests
    Private passed, failed As Integer
    ''' <summary>
    ''' Set by RunAll from _static.mainForm, so the helpers and tests below work only once RunAll
    ''' has run.
    ''' </summary>
    Private ae As Form1
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), "autoextract-tests")
    Private ReadOnly inDir As String = Path.Combine(work, "in")
    Private ReadOnly outDir As String = Path.Combine(work, "out")
    Private ReadOnly in2 As String = Path.Combine(work, "in2")
    Private ReadOnly out2 As String = Path.Combine(work, "out2")
    ''' <summary>
    ''' Holds f.txt and the archives MakeZip builds; tests copy them from here into the watched
    ''' folders with Drop.
    ''' </summary>
    Private ReadOnly made As String = Path.Combine(work, "made")

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment, and here the tests, the program and its
    ''' modal dialogs all share this one thread.
    ''' </summary>
    <STAThread()>
    Sub Main(ByVal args() As String)
        ' With no arguments the four settings files in the current folder are deleted, so the
        ' program starts as on a first run; the "quit" child skips this so it reads the
        ' autoExtract.cfg its parent has just written.
        If args.Length = 0 Then
            For Each cfg In {"autoExtract.cfg", "profiles.cfg", "formats.cfg", "passwords.cfg"}
                File.Delete(cfg)
            Next
        End If
        ' The tests write and delete per-format files such as rar.cfg in this folder, so it must
        ' exist before any of them runs.
        Directory.CreateDirectory("commandlines")
        ' A Windows Forms timer ticks only inside a running message loop, so the first tick comes
        ' after _static.main has built the form and entered its loop, about two seconds later.
        Dim starter As New Timer With {.Interval = 2000}
        AddHandler starter.Tick, Sub()
                                     ' Stopped at once so it fires only one time, even though the
                                     ' tests keep pumping messages through DoEvents for a long
                                     ' while.
                                     starter.Stop()
                                     If args.Length > 0 Then
                                         ' In the child started by
                                         ' NextStartKeepsSettingsUnderEvaluationLimitsAndQuitEnds,
                                         ' this tray menu item ends the program; the parent then
                                         ' reads the settings it saved.
                                         _static.mainForm.MenuItem3.PerformClick()
                                     Else
                                         RunAll()
                                     End If
                                 End Sub
        starter.Start()
        ' Blocks in the program's message loop until the main window closes; everything in RunAll
        ' runs from the tick above, inside this call.
        _static.main()
    End Sub

    ''' <summary>
    ''' The tests run in the listed order and share one program, so order matters:
    ''' StartsInTrayInEvaluation must come first to see the fresh start, and
    ''' BrowseFillsProgramUnlessCancelled and UpdatesStartsWebUpdater do not call Fresh and run on
    ''' whatever state the tests before them left.
    ''' </summary>
    Sub RunAll()
        ae = _static.mainForm
        Dim all As Action() = {
            AddressOf StartsInTrayInEvaluation, AddressOf ShowsAndHidesWindow, AddressOf StartsAndStopsMonitoring,
            AddressOf SettingsRoundTripThroughFiles, AddressOf NextStartKeepsSettingsUnderEvaluationLimitsAndQuitEnds,
            AddressOf AboutShowsProductAndOpensLinks, AddressOf WatcherQueuesListedArchivesOnly,
            AddressOf TimerExtractsQueueIntoTarget, AddressOf UnusableHeadMakesWay, AddressOf ProcessListNowRunsWholeQueue,
            AddressOf FailuresAreReportedAndDropped, AddressOf PasswordListOpensProtectedArchive,
            AddressOf RemoveItemDropsSelectedEntry, AddressOf ExternalFormatChecksTheList,
            AddressOf ArchiveGoesToTargetOfItsProfile, AddressOf LooseExtractionSkipsArchiveFolder,
            AddressOf BrowseFillsFolderUnlessCancelled, AddressOf AddAndDeleteProfileReachProfilesCfg,
            AddressOf ProfileChangesRefused, AddressOf ImportFilesQueuesListedFormatsOnce,
            AddressOf AddAndDeleteFormatReachFormatsCfg, AddressOf FormatSavesAndLoadsNineLines,
            AddressOf PresetsFillSevenZipFields, AddressOf BrowseFillsProgramUnlessCancelled,
            AddressOf UpdatesStartsWebUpdater}
        ' A failing Check throws, so the loop counts it and goes on with the next test, which then
        ' starts from whatever the failed test left behind.
        For Each test In all
            Try
                test()
                passed += 1
                Console.WriteLine("PASS " & test.Method.Name)
            Catch ex As Exception
                failed += 1
                ' GetBaseException gives the innermost message, which matters where an exception
                ' arrives wrapped, as from the reflective Invoke in
                ' AboutShowsProductAndOpensLinks.
                Console.WriteLine("FAIL " & test.Method.Name & ": " & ex.GetBaseException().Message)
            End Try
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Closing the window ends _static.main, which takes the tray icon away.
        Environment.ExitCode = failed
        ' ExitCode is set before Close because closing ends the message loop, Main returns, and
        ' the process exits with that code.
        ae.Close()
    End Sub

#Region "helpers"
    Sub Check(ByVal ok As Boolean, ByVal what As String)
        ' The message becomes the text RunAll prints after "FAIL".
        If Not ok Then Throw New Exception(what)
    End Sub

    ''' <summary>Keeps the program's messages flowing until the condition holds or time runs out.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim until As Date = Now.AddMilliseconds(ms)
        ' The condition is tested every 20 ms, and DoEvents in between lets the program's timers,
        ' handlers and dialogs run on this thread while the test waits.
        Do Until condition() Or Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' The condition is tested once more after the deadline, so a caller can also assert that
        ' something did not happen, as in Not WaitFor(..., 1500).
        Return condition()
    End Function

    ''' <summary>
    ''' Depth first, each parent before its children, so Answer's FirstOrDefault takes the first box
    ''' in that order.
    ''' </summary>
    Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function

    ''' <summary>Clicks a button as a user would: with the window open, on the button's tab.</summary>
    Sub Click(ByVal button As Button)
        ' PerformClick has no effect on a button that cannot be selected, which includes one on a
        ' hidden window or on a tab that is not shown; both are fixed before the click.
        If Not ae.Visible Then ae.showWindow.PerformClick()
        Dim page = button.Parent
        ' Walks up the parents to the enclosing TabPage; a button that is not on a tab leaves the
        ' selected tab as it is.
        Do Until page Is Nothing OrElse TypeOf page Is TabPage
            page = page.Parent
        Loop
        If page IsNot Nothing Then ae.TabControl2.SelectedTab = page
        button.PerformClick()
    End Sub

    Function OpenForms() As List(Of Form)
        ' A snapshot, so closing forms while looping over it, as Popups does, leaves the loop's
        ' collection unchanged.
        Return Application.OpenForms.Cast(Of Form).ToList()
    End Function

    ''' <summary>
    ''' Answers the next dialog: puts text into its first text box or editable combo box, if given, and clicks
    ''' the button with the caption given. The list it returns gets the dialog's title.
    ''' </summary>
    Function Answer(ByVal text As String, ByVal button As String) As List(Of String)
        ' Returned at once and still empty; it fills only when the timer finds the dialog, so
        ' callers arm Answer before the Click that opens a modal dialog and read the list after
        ' Click returns.
        Dim seen As New List(Of String)
        ' The timer ticks inside the modal dialog's own message loop; it keeps ticking until some
        ' form shows a button with the caption, so an Answer whose dialog never opens stays armed
        ' for a later one.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In OpenForms()
                                   ' The main window, hidden forms and notification pop-ups are
                                   ' never dialogs to answer.
                                   If f Is ae Or Not f.Visible Or TypeOf f Is NETXP.Components.TaskbarNotifier Then Continue For
                                   Dim controls = AllControls(f)
                                   Dim box = controls.FirstOrDefault(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
                                   If text IsNot Nothing And box IsNot Nothing Then box.Text = text
                                   ' Mnemonic ampersands are removed before comparing, so a
                                   ' caption of "&OK" matches "OK".
                                   Dim b = controls.OfType(Of Button).FirstOrDefault(Function(c) c.Text.Replace("&", "") = button)
                                   If b Is Nothing Then Continue For
                                   ' Stopped before the click, because the click closes the modal
                                   ' dialog and each Answer is meant to answer exactly one dialog.
                                   t.Stop()
                                   seen.Add(f.Text)
                                   b.PerformClick()
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Return seen
    End Function

    ''' <summary>The texts of the pop-ups that are up; each is closed.</summary>
    Function Popups() As List(Of String)
        ' The notifier keeps its text in the non-public field "content", read here by reflection;
        ' each pop-up is closed so the next test starts with none.
        Dim content = GetType(NETXP.Components.TaskbarNotifier).GetField("content", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim found As New List(Of String)
        For Each f In OpenForms().OfType(Of NETXP.Components.TaskbarNotifier)()
            found.Add(content.GetValue(f))
            f.Close()
        Next
        Return found
    End Function

    Function Log() As String
        ' New lines go in at the top, as the StartsWith checks below expect, so a StartsWith test
        ' looks at the most recent message.
        Return ae.txt_folderactivity.Text
    End Function

    Function Queue() As String
        ' One "name>path" entry per queued file, joined by "|", e.g. "a b.zip>.../in/a
        ' b.zip|c.zip>.../in/c.zip".
        Return String.Join("|", ae.fileList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ">" & i.SubItems(1).Text))
    End Function

    ''' <summary>
    ''' Stops monitoring, empties the queue and the test folders, sets the profiles (source,
    ''' target, ...), lists zip, rar, arj and tar, sets zip up for 7z, then starts monitoring.
    ''' </summary>
    Sub Fresh(ByVal ParamArray profiles() As String)
        ' The watcher and Timer1 are stopped first so nothing is queued or extracted while the
        ' folders are deleted and rebuilt.
        ae.stopWatch()
        ae.Timer1.Enabled = False
        ae.fileList.Items.Clear()
        ' Closes pop-ups left over from earlier tests so a later Popups call sees only new ones.
        Popups()
        If Directory.Exists(work) Then Directory.Delete(work, True)
        For Each d In {inDir, outDir, in2, out2, made}
            Directory.CreateDirectory(d)
        Next
        ' Every archive MakeZip builds holds just this file, and Extracted checks for exactly this
        ' content.
        File.WriteAllText(Path.Combine(made, "f.txt"), "hello")
        ae.lstProfiles.Items.Clear()
        ' Arguments go in pairs of source and target, so Fresh(inDir, outDir, in2, out2) makes two
        ' profiles; an odd count would read past the array's end.
        For i As Integer = 0 To profiles.Length - 1 Step 2
            ae.lstProfiles.Items.Add(profiles(i)).SubItems.Add(profiles(i + 1))
        Next
        For Each ext In {"zip", "rar", "arj", "tar"}
            ' externalFormat gives 0 for a format that is not listed, so each of these is added at
            ' most once however often Fresh runs.
            If ae.externalFormat(ext) = 0 Then ae.ComboBox1.Items.Add(ext)
        Next
        SaveFormat("zip", "/usr/bin/7z", True)
        ' Options that some tests switch on are switched off here, so each test starts without
        ' them.
        ae.LooseExtract.Checked = False
        ae.chkPasswordList.Checked = False
        ' Started last, so only files dropped after this point reach the queue.
        ae.startWatch()
    End Sub

    ''' <summary>Sets a format up on the File Formats tab with the 7-Zip preset, and saves it.</summary>
    Sub SaveFormat(ByVal ext As String, ByVal program As String, ByVal enabled As Boolean)
        ' Selecting a format loads its saved settings, as FormatSavesAndLoadsNineLines shows, so
        ' the preset and program are set after the selection, not before.
        ae.ComboBox1.SelectedIndex = ae.ComboBox1.Items.IndexOf(ext)
        ' Index 1 is the preset that fills the 7-Zip command lines and responses, as
        ' PresetsFillSevenZipFields checks; the program path it fills is then overwritten.
        ae.preset.SelectedIndex = 1
        ae.progLocation.Text = program
        ae.chkFileFormatEnabled.Checked = enabled
        Click(ae.Button4)
    End Sub

    ''' <summary>Makes a zip of f.txt with 7z in the test folder and returns its path.</summary>
    Function MakeZip(ByVal name As String, Optional ByVal password As String = "") As String
        Dim zip = Path.Combine(made, name)
        ' Runs in the made folder so the zip holds f.txt with no folder path; e.g.
        ' MakeZip("p.zip", "secret") runs 7z a -tzip -psecret ".../made/p.zip" f.txt; the output
        ' is read to the end before WaitForExit so a full pipe cannot stall 7z.
        Dim seven = Process.Start(New ProcessStartInfo("7z", "a -tzip " & IIf(password = "", "", "-p" & password & " ") & """" & zip & """ f.txt") With {.WorkingDirectory = made, .UseShellExecute = False, .RedirectStandardOutput = True})
        seven.StandardOutput.ReadToEnd()
        seven.WaitForExit()
        Return zip
    End Function

    ''' <summary>Copies a made archive into a folder and returns the copy's path.</summary>
    Function Drop(ByVal archive As String, ByVal folder As String, Optional ByVal name As String = Nothing) As String
        ' With no name the copy keeps the archive's own file name; File.Copy throws if the target
        ' already exists.
        Dim target = Path.Combine(folder, If(name, Path.GetFileName(archive)))
        File.Copy(archive, target)
        Return target
    End Function

    Function Extracted(ByVal folder As String) As Boolean
        ' AndAlso reads the file only once it is known to exist.
        Return File.Exists(Path.Combine(folder, "f.txt")) AndAlso File.ReadAllText(Path.Combine(folder, "f.txt")) = "hello"
    End Function
#End Region

#Region "start, window, monitoring, settings, about, quit"
    Sub StartsInTrayInEvaluation()
        ' Runs right after the first start, with the settings files deleted by Main, so these are
        ' the first-run defaults.
        Check(ae.Text = "AutoExtract 3.5 - Evaluation", "title: " & ae.Text)
        Dim menu = String.Join("|", ae.NotifyIconEx.ContextMenu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        Check(menu = "Show Main Window|-|Start Monitoring|Stop Monitoring|-|About AutoExtract|Quit AutoExtract", "menu: " & menu)
        Check(Not ae.Visible, "the main window did not hide")
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' With no profiles.cfg there is a single profile, whose source and target are both the
        ' Desktop.
        Check(ae.lstProfiles.Items.Count = 1 AndAlso ae.lstProfiles.Items(0).Text = desktop AndAlso ae.lstProfiles.Items(0).SubItems(1).Text = desktop, "no Desktop profile")
        Check(Not ae.StartButton.Enabled And ae.stopbutton.Enabled And Log().Contains("Monitoring: " & desktop), "monitoring did not start")
        ' The welcome tip is turned off once it has been shown and saved that way.
        Check(Not ae.startBalloon.Checked And File.ReadAllText("autoExtract.cfg").Contains("welcomeTip=False"), "the welcome tip would show again")
    End Sub

    Sub ShowsAndHidesWindow()
        ae.showWindow.PerformClick()
        Check(WaitFor(Function() ae.Visible) And ae.Width = 456 And ae.Height = 364, "window not shown at 456x364")
        Dim tabs = String.Join("|", ae.TabControl2.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Check(tabs = "Activity|Profiles|Settings|Advanced|File Formats", "tabs: " & tabs)
        For Each page As TabPage In ae.TabControl2.TabPages
            ae.TabControl2.SelectedTab = page
            Application.DoEvents()
            For Each c In AllControls(ae).Where(Function(x) x.Visible)
                ' Each control's bounds go through screen coordinates from its own parent to
                ' window coordinates, so nested controls are measured against the same window
                ' rectangle.
                Check(New Drawing.Rectangle(0, 0, ae.Width, ae.Height).Contains(ae.RectangleToClient(c.Parent.RectangleToScreen(c.Bounds))), c.Name & " lies outside the window")
            Next
        Next
        ae.TabControl2.SelectedIndex = 0
        ' Close/Hide only hides the window; the program and its tray icon stay, and later tests
        ' keep using the same form.
        Click(ae.closeHide)
        Check(Not WaitFor(Function() ae.Visible, 1500), "Close/Hide left the window up")
    End Sub

    Sub StartsAndStopsMonitoring()
        Fresh(inDir, outDir, in2, out2)
        ae.mnuStop.PerformClick()
        Check(ae.StartButton.Enabled And Not ae.stopbutton.Enabled And ae.mnuStart.Enabled And Not ae.mnuStop.Enabled, "Stop Monitoring left the controls")
        Drop(MakeZip("a.zip"), inDir)
        ' a.zip is dropped while monitoring is stopped; it must not be queued now, nor after
        ' Start, which is why the count after Start is exactly 1.
        Check(Not WaitFor(Function() ae.fileList.Items.Count > 0, 1500), "queued while stopped")
        Click(ae.StartButton)
        ' One "Monitoring:" line per profile, with the second profile's line on top.
        Check(WaitFor(Function() Log().StartsWith("Monitoring: " & in2 & vbCrLf & "Monitoring: " & inDir & vbCrLf)), "log: " & Log())
        Check(Not ae.StartButton.Enabled And ae.stopbutton.Enabled And Not ae.mnuStart.Enabled And ae.mnuStop.Enabled, "Start left the controls")
        Drop(MakeZip("b.zip"), in2)
        Check(WaitFor(Function() ae.fileList.Items.Count = 1), "not queued after Start: " & Queue())
        Click(ae.stopbutton)
        Check(ae.StartButton.Enabled And ae.mnuStart.Enabled And Not ae.mnuStop.Enabled, "Stop left the controls")
        ae.mnuStart.PerformClick()
        Check(Not ae.StartButton.Enabled And ae.mnuStop.Enabled, "Start Monitoring left the controls")
    End Sub

    Sub SettingsRoundTripThroughFiles()
        ' Each box is flipped, saved, flipped back in memory only, then read from the file, so a
        ' box passes only if getPrefs restores the saved value; the originals are saved again at
        ' the end.
        Dim boxes As CheckBox() = {ae.successNotify, ae.iconFolder, ae.notifyFail, ae.importOnStart, ae.LooseExtract, ae.reprocessFiles, ae.extractCreate, ae.extractModify, ae.chkPasswordList, ae.subMonitor}
        Dim before = boxes.Select(Function(b) b.Checked).ToArray()
        For Each b In boxes
            b.Checked = Not b.Checked
        Next
        ae.savePrefs()
        For Each b In boxes
            b.Checked = Not b.Checked
        Next
        ae.getPrefs()
        For i As Integer = 0 To boxes.Length - 1
            Check(boxes(i).Checked = Not before(i), boxes(i).Name & " not read back")
            boxes(i).Checked = before(i)
        Next
        ae.savePrefs()
    End Sub

    Sub NextStartKeepsSettingsUnderEvaluationLimitsAndQuitEnds()
        ' Six settings are written; after the child run the file must have 14 lines, with
        ' notifyFail and looseExtract kept but deleteAfter and startMonOnRun not kept as written.
        File.WriteAllLines("autoExtract.cfg", {"deleteAfter=True", "startMonOnRun=False", "notifyFail=False", "looseExtract=True", "importOnStart=False", "welcomeTip=False"})
        ' Started from another folder, as from a shortcut: the settings are still those beside the program.
        Directory.CreateDirectory(work)
        ' Runs this test program again under mono with "quit", so Main skips the deletion and the
        ' child reads the file written above.
        Dim child = Process.Start(New ProcessStartInfo("mono", """" & Assembly.GetExecutingAssembly().Location & """ quit") With {.WorkingDirectory = work, .UseShellExecute = False})
        Check(child.WaitForExit(30000), "Quit did not end the program")
        Dim saved = File.ReadAllLines("autoExtract.cfg")
        Check(saved.Length = 14, "Quit did not save the settings")
        For Each line In {"notifyFail=False", "looseExtract=True", "deleteAfter=False", "startMonOnRun=True"}
            Check(saved.Contains(line), "missing " & line)
        Next
        ' Rewrites the settings from this running instance so later tests read its values, not the
        ' child's.
        ae.savePrefs()
    End Sub

    Sub AboutShowsProductAndOpensLinks()
        Dim opened = Path.Combine(work, "opened.txt")
        Directory.CreateDirectory(work)
        File.Delete(opened)
        ' A shell script that appends each argument to opened.txt; pointing BROWSER at it lets the
        ' test see which links were opened.
        File.WriteAllText(Path.Combine(work, "browser"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & opened & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(work, "browser") & """").WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", Path.Combine(work, "browser"))
        ' About is opened once from the tray menu and once from PowerButton1 on the main window.
        For Each opener As Action In {AddressOf ae.MenuItem2.PerformClick, Sub() Click(ae.PowerButton1)}
            opener()
            Dim box = OpenForms().OfType(Of about).SingleOrDefault()
            Check(box IsNot Nothing, "About did not open")
            Check(box.version.Text = "3.5.260108" And box.AboutTitle.Text = "AutoExtract 3.5" And box.brief.Text = _static.productBrief, "About shows " & box.version.Text & " " & box.AboutTitle.Text)
            For Each link In {box.label6, box.label10, box.LinkLabel1}
                ' OnLinkClicked is protected, so it is invoked by reflection with the label's
                ' first link, raising LinkClicked as a real click would; three links, opened
                ' twice, give the six lines checked below.
                GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Next
            box.PowerButton1.PerformClick()
            Check(WaitFor(Function() Not OpenForms().OfType(Of about).Any()), "Close left About open")
        Next
        Check(WaitFor(Function() File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 6), "links not opened")
        Check(File.ReadAllText(opened).Contains("http://www.7-zip.org") And File.ReadAllText(opened).Contains(_static.productURL), File.ReadAllText(opened))
    End Sub
#End Region

#Region "watch, queue and extract"
    Sub WatcherQueuesListedArchivesOnly()
        Fresh(inDir, outDir)
        ' The space in the name checks that paths with spaces reach the queue intact.
        Dim zip = Drop(MakeZip("a b.zip"), inDir)
        File.WriteAllText(Path.Combine(inDir, "notes.txt"), "x")
        Check(WaitFor(Function() ae.fileList.Items.Count > 0), "nothing queued")
        ' notes.txt is not a listed format, so a second entry must not appear within a second.
        Check(Not WaitFor(Function() ae.fileList.Items.Count > 1, 1000), "more than the archive queued: " & Queue())
        Check(Queue() = "a b.zip>" & zip, "queue: " & Queue())
        Check(Log().Contains("a b.zip created : "), "log: " & Log())
    End Sub

    Sub TimerExtractsQueueIntoTarget()
        Fresh(inDir, outDir)
        ae.successNotify.Checked = True
        ae.iconFolder.Checked = True
        Drop(MakeZip("a b.zip"), inDir)
        Drop(MakeZip("c.zip"), inDir)
        Check(WaitFor(Function() ae.fileList.Items.Count = 2), "not queued: " & Queue())
        ' Timer1 works through the queue on its own; it is enabled only for this wait and stopped
        ' again so it does not act in later tests.
        ae.Timer1.Enabled = True
        Check(WaitFor(Function() ae.fileList.Items.Count = 0, 15000), "still queued: " & Queue())
        ae.Timer1.Enabled = False
        ' Each archive goes into a folder named after it under the target, e.g. "a b.zip" into
        ' out/a b/f.txt.
        Check(Extracted(Path.Combine(outDir, "a b")) And Extracted(Path.Combine(outDir, "c")), "not extracted into the target")
        For Each name In {"folder.ico", "desktop.ini"}
            ' The iconFolder option writes these two files into the folder it extracts to.
            Check(File.Exists(Path.Combine(outDir, "c", name)), name & " not written")
        Next
        Dim shown = Popups()
        ' Pop-up texts take the form "message : file name".
        Check(shown.Contains("Archive successfully decompressed : c.zip"), "pop-ups: " & String.Join("|", shown))
    End Sub

    ''' <summary>An empty, deleted or locked file at the head of the queue does not hold up the rest.</summary>
    Sub UnusableHeadMakesWay()
        ' With the watcher stopped only addFile fills the queue, and each beginProcess call
        ' handles one entry.
        Fresh(inDir, outDir)
        ae.stopWatch()
        File.WriteAllText(Path.Combine(inDir, "empty.zip"), "")
        ae.addFile(Path.Combine(inDir, "empty.zip"))
        ae.beginProcess()
        Check(ae.fileList.Items.Count = 0 And Log().StartsWith("File is empty, waiting"), "empty file kept: " & Queue())
        ' gone.zip is never created, so it stands for a file deleted after it was queued.
        ae.addFile(Path.Combine(inDir, "gone.zip"))
        ae.beginProcess()
        Check(ae.fileList.Items.Count = 0, "deleted file kept: " & Queue())
        Dim a = Drop(MakeZip("a.zip"), inDir)
        Dim locked = Drop(MakeZip("b.zip"), inDir)
        ' FileShare.None keeps b.zip locked until the end of the Using block.
        Using File.Open(locked, FileMode.Open, FileAccess.Read, FileShare.None)
            ae.addFile(a)
            ' New entries go to the top and beginProcess takes the top one, so the locked file is
            ' met first; with reprocessing on it stays queued, yet the second call still reaches
            ' a.zip.
            ae.addFile(locked)
            ae.beginProcess()
            ae.beginProcess()
            Check(Extracted(Path.Combine(outDir, "a")) And Queue() = "b.zip>" & locked, "with reprocessing, the locked file held up the queue: " & Queue())
            ae.reprocessFiles.Checked = False
            ae.beginProcess()
            ' Set back on because Fresh does not reset this option.
            ae.reprocessFiles.Checked = True
            Check(ae.fileList.Items.Count = 0 And Log().StartsWith("File is in use, skipping"), "without reprocessing, the locked file was kept: " & Queue())
        End Using
    End Sub

    Sub ProcessListNowRunsWholeQueue()
        Fresh(inDir, outDir)
        ae.stopWatch()
        ae.addFile(Drop(MakeZip("a.zip"), inDir))
        ae.addFile(Drop(MakeZip("b.zip"), inDir))
        ' ForceProcess empties the whole queue in one click, where beginProcess takes one entry
        ' per call.
        Click(ae.ForceProcess)
        Check(ae.fileList.Items.Count = 0, "still queued: " & Queue())
        Check(Extracted(Path.Combine(outDir, "a")) And Extracted(Path.Combine(outDir, "b")), "not extracted")
    End Sub

    Sub FailuresAreReportedAndDropped()
        Fresh(inDir, outDir)
        ae.stopWatch()
        ae.notifyFail.Checked = True
        ' arj points at a program that does not exist, tar is disabled, and deleting rar.cfg
        ' leaves rar with no settings.
        SaveFormat("arj", "/nonexistent/7z", True)
        SaveFormat("tar", "/usr/bin/7z", False)
        File.Delete(Path.Combine("commandlines", "rar.cfg"))
        File.WriteAllText(Path.Combine(inDir, "bad.zip"), "not an archive")
        ' Each case pairs a file name with the pop-up message expected for it.
        Dim cases = {({"x.arj", "Cannot locate handler application, check profile"}),
                     ({"bad.zip", "External archiver error, decompression failed"}),
                     ({"x.rar", "No External archive support configured for this file"}),
                     ({"x.tar", "No External archive support configured for this file"})}
        For Each c In cases
            ' A fresh good zip per case, e.g. "x.arj" gives "good-xarj.zip", so the copies never
            ' collide.
            Dim good = Drop(MakeZip("good.zip"), inDir, "good-" & c(0).Replace(".", "") & ".zip")
            Dim bad = Path.Combine(inDir, c(0))
            ' For arj, rar and tar the bad file is a real zip under the other extension; bad.zip
            ' already exists as plain text.
            If Not File.Exists(bad) Then File.Copy(good, bad)
            ae.addFile(good)
            ae.addFile(bad)
            ' The bad file was added last, so it is on top and handled first; the good file must
            ' still be queued afterwards.
            ae.beginProcess()
            Dim shown = Popups()
            Check(shown.Contains(c(1) & " : " & c(0)), c(0) & " pop-ups: " & String.Join("|", shown))
            Check(Queue() = Path.GetFileName(good) & ">" & good, c(0) & " queue: " & Queue())
            ae.beginProcess()
            Check(ae.fileList.Items.Count = 0 And Extracted(Path.Combine(outDir, Path.GetFileNameWithoutExtension(good))), c(0) & ": the next file was not extracted")
        Next
    End Sub

    Sub PasswordListOpensProtectedArchive()
        Fresh(inDir, outDir)
        ae.stopWatch()
        ae.notifyFail.Checked = True
        ' "wrong" comes first, so the archive opens only if the list goes on past a password that
        ' fails.
        File.WriteAllLines("passwords.cfg", {"wrong", "secret"})
        Dim locked = MakeZip("p.zip", "secret")
        Try
            ae.chkPasswordList.Checked = True
            ae.addFile(Drop(locked, inDir))
            ae.beginProcess()
            Check(Extracted(Path.Combine(outDir, "p")), "not extracted with the password list")
            ae.chkPasswordList.Checked = False
            ae.addFile(Drop(locked, inDir, "q.zip"))
            ae.beginProcess()
            Check(Not Extracted(Path.Combine(outDir, "q")) And Popups().Contains("External archiver error, decompression failed : q.zip"), "extracted without the password list")
        Finally
            ' Removed even on failure so no other test finds a password list.
            File.Delete("passwords.cfg")
        End Try
    End Sub

    Sub RemoveItemDropsSelectedEntry()
        Fresh(inDir, outDir)
        ae.stopWatch()
        ae.addFile(Path.Combine(inDir, "a.zip"))
        ae.addFile(Path.Combine(inDir, "b.zip"))
        ae.btnRemoveItem.PerformClick()
        Check(ae.fileList.Items.Count = 2, "removed with none selected: " & Queue())
        ' New entries go in at the top, so Items(1) is a.zip, and removing it leaves only b.zip.
        ae.fileList.Items(1).Selected = True
        ae.btnRemoveItem.PerformClick()
        Check(Queue() = "b.zip>" & Path.Combine(inDir, "b.zip"), "queue: " & Queue())
    End Sub

    Sub ExternalFormatChecksTheList()
        Fresh(inDir, outDir)
        Check(ae.externalFormat("zip") <> 0 And ae.externalFormat("rar") <> 0, "listed format refused")
        ' "ip" checks that only a whole listed extension matches, not part of "zip"; the empty
        ' string is refused as well.
        Check(ae.externalFormat("ip") = 0 And ae.externalFormat("txt") = 0 And ae.externalFormat("") = 0, "unlisted format taken")
    End Sub

    Sub ArchiveGoesToTargetOfItsProfile()
        Fresh(inDir, outDir, in2, out2)
        ae.stopWatch()
        ' in2 is the second profile's source, so the archive must go to out2 and not to the first
        ' target.
        ae.processFile(Drop(MakeZip("a.zip"), in2))
        Check(Extracted(Path.Combine(out2, "a")) And Not Directory.Exists(Path.Combine(outDir, "a")), "extracted into the wrong profile's target")
        ae.subMonitor.Checked = True
        ' With subMonitor on, an archive in a subfolder of inDir still belongs to the first
        ' profile.
        ae.processFile(Drop(MakeZip("s.zip"), Directory.CreateDirectory(Path.Combine(inDir, "sub")).FullName))
        ae.subMonitor.Checked = False
        Check(Extracted(Path.Combine(outDir, "s")) And Not Directory.Exists(Path.Combine(out2, "s")), "a subfolder's archive went to another profile's target")
    End Sub

    Sub LooseExtractionSkipsArchiveFolder()
        Fresh(inDir, outDir)
        ae.stopWatch()
        ae.LooseExtract.Checked = True
        ae.processFile(Drop(MakeZip("a.zip"), inDir))
        ae.LooseExtract.Checked = False
        ' Loose extraction puts f.txt straight into the target, with no folder named after the
        ' archive.
        Check(Extracted(outDir) And Not Directory.Exists(Path.Combine(outDir, "a")), "not extracted loose")
    End Sub
#End Region

#Region "profiles and import"
    Sub BrowseFillsFolderUnlessCancelled()
        Fresh(inDir, outDir)
        ae.sourceFolder.Text = ""
        ae.processFolder.Text = outDir
        ' The folder dialog starts at this path, so answering OK leaves in2 as the choice.
        ae.FolderDialog1.SelectedPath = in2
        ' Armed before Click, because Click blocks inside the modal dialog until it is answered.
        Answer(Nothing, "OK")
        Click(ae.browseSource)
        Check(ae.sourceFolder.Text = in2, "source: " & ae.sourceFolder.Text)
        Answer(Nothing, "Cancel")
        Click(ae.ProcessBrowse)
        Check(ae.processFolder.Text = outDir, "Cancel changed the folder: " & ae.processFolder.Text)
    End Sub

    Sub AddAndDeleteProfileReachProfilesCfg()
        Fresh(inDir, outDir)
        ae.stopWatch()
        ae.sourceFolder.Text = in2
        ae.processFolder.Text = out2
        Click(ae.PowerButton5)
        ' profiles.cfg lies beside the program and holds source and target on alternate lines.
        Check(File.ReadAllLines(Application.StartupPath & "/profiles.cfg").SequenceEqual({inDir, outDir, in2, out2}), "profiles.cfg after Add")
        ae.getPrefs()
        Check(ae.lstProfiles.Items.Count = 2 AndAlso ae.lstProfiles.Items(1).SubItems(1).Text = out2, "not read back")
        Click(ae.PowerButton4)
        Check(ae.lstProfiles.Items.Count = 2, "Del took a profile with none selected")
        ae.lstProfiles.Items(0).Selected = True
        Click(ae.PowerButton4)
        Check(File.ReadAllLines(Application.StartupPath & "/profiles.cfg").SequenceEqual({in2, out2}), "profiles.cfg after Del")
    End Sub

    Sub ProfileChangesRefused()
        Fresh(inDir, outDir)
        ae.sourceFolder.Text = in2
        ae.processFolder.Text = out2
        ' A message box refuses the change while monitoring runs; said.Count = 1 shows exactly one
        ' dialog was answered.
        Dim said = Answer(Nothing, "OK")
        Click(ae.PowerButton5)
        Check(said.Count = 1 And ae.lstProfiles.Items.Count = 1, "Add while monitoring")
        ae.lstProfiles.Items(0).Selected = True
        said = Answer(Nothing, "OK")
        Click(ae.PowerButton4)
        Check(said.Count = 1 And ae.lstProfiles.Items.Count = 1, "Del while monitoring")
        ae.stopWatch()
        ' An empty target folder is refused even with monitoring stopped.
        ae.processFolder.Text = ""
        said = Answer(Nothing, "OK")
        Click(ae.PowerButton5)
        Check(said.Count = 1 And ae.lstProfiles.Items.Count = 1, "Add with an empty folder")
        Check(File.ReadAllLines(Application.StartupPath & "/profiles.cfg").SequenceEqual({inDir, outDir}), "profiles.cfg changed")
    End Sub

    Sub ImportFilesQueuesListedFormatsOnce()
        Fresh(inDir, outDir)
        ae.stopWatch()
        Dim a = Drop(MakeZip("a.zip"), inDir)
        ' A zip copied under the name c.rar is queued, since formats are judged by extension;
        ' b.txt is not.
        Dim c = Drop(MakeZip("a.zip"), inDir, "c.rar")
        File.WriteAllText(Path.Combine(inDir, "b.txt"), "x")
        ae.addFile(a)
        Click(ae.CollectFolder)
        ' a.zip was queued before the import, so comparing the sorted paths also shows that it was
        ' not queued a second time.
        Dim queued = ae.fileList.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).OrderBy(Function(p) p)
        Check(queued.SequenceEqual({a, c}), "queue: " & Queue())
    End Sub
#End Region

#Region "file formats"
    Sub AddAndDeleteFormatReachFormatsCfg()
        Fresh(inDir, outDir)
        Dim count = ae.ComboBox1.Items.Count
        ' Typed as "7Z" but looked up and written as "7z".
        Answer("7Z", "OK")
        Click(ae.addFormat)
        Check(ae.externalFormat("7z") <> 0 And File.ReadAllLines("formats.cfg").Contains("7z"), "7z not added")
        ' An empty name and an already listed format are both refused, so the count stays one
        ' above the start.
        For Each refused In {"", "zip"}
            Answer(refused, "OK")
            Click(ae.addFormat)
            Check(ae.ComboBox1.Items.Count = count + 1, "added '" & refused & "'")
        Next
        ae.ComboBox1.SelectedIndex = -1
        Click(ae.deleteFormat)
        Check(ae.ComboBox1.Items.Count = count + 1, "deleted with none chosen")
        ae.ComboBox1.SelectedIndex = ae.ComboBox1.Items.IndexOf("7z")
        Click(ae.deleteFormat)
        Check(ae.externalFormat("7z") = 0 And Not File.ReadAllLines("formats.cfg").Contains("7z"), "7z not deleted")
        ' After a delete the box shows its prompt text rather than a format.
        Check(ae.ComboBox1.Text = "External Format...", "box shows " & ae.ComboBox1.Text)
    End Sub

    Sub FormatSavesAndLoadsNineLines()
        Fresh(inDir, outDir)
        ae.ComboBox1.SelectedIndex = ae.ComboBox1.Items.IndexOf("rar")
        Check(ae.GroupBox1.Text = "rar" And ae.GroupBox1.Enabled, "group box: " & ae.GroupBox1.Text)
        ae.preset.Text = "Custom..."
        Dim fields As TextBox() = {ae.progLocation, ae.cmdLine, ae.okResponse, ae.errorResponse, ae.passwordResponse, ae.passwordCmdLine}
        For Each f In fields
            f.Text = f.Name & " value"
        Next
        ae.chkFileFormatEnabled.Checked = True
        ae.chkDeleteSuccess.Checked = False
        Click(ae.Button4)
        ' Nine lines: the preset, the six fields in the order above, then the enabled and
        ' delete-on-success flags.
        Dim expected = {"Custom..."}.Concat(fields.Select(Function(f) f.Name & " value")).Concat({"True", "False"})
        Check(File.ReadAllLines(Path.Combine("commandlines", "rar.cfg")).SequenceEqual(expected), "rar.cfg")
        ae.ComboBox1.SelectedIndex = ae.ComboBox1.Items.IndexOf("zip")
        ' Switching to zip shows its own saved program, so the values come from each format's own
        ' file.
        Check(ae.progLocation.Text = "/usr/bin/7z", "zip not loaded")
        ae.ComboBox1.SelectedIndex = ae.ComboBox1.Items.IndexOf("rar")
        Check(fields.All(Function(f) f.Text = f.Name & " value") And ae.preset.Text = "Custom..." And ae.chkFileFormatEnabled.Checked, "rar not loaded")
    End Sub

    Sub PresetsFillSevenZipFields()
        Fresh(inDir, outDir)
        ' Index 3 is chosen first, so index 2 is a real change that must leave the fields alone.
        ae.preset.SelectedIndex = 3
        ae.progLocation.Text = "mine"
        ae.preset.SelectedIndex = 2
        Check(ae.progLocation.Text = "mine", "PACL preset changed the fields")
        ae.preset.SelectedIndex = 0
        ' The first preset points at 7z.exe in the program's startup folder, joined with a
        ' backslash.
        Check(ae.progLocation.Text = Application.StartupPath & "\7z.exe", "AutoExtract 3: " & ae.progLocation.Text)
        ae.progLocation.Text = ""
        ae.cmdLine.Text = ""
        ae.preset.SelectedIndex = 1
        Check(ae.progLocation.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\7-Zip\7z.exe", "7-zip file manager: " & ae.progLocation.Text)
        Check(ae.cmdLine.Text = "x -y ""%file%"" -o""%folder%""" And ae.okResponse.Text = "Everything is Ok" And ae.errorResponse.Text = "ERROR" And
              ae.passwordResponse.Text = "Enter password" And ae.passwordCmdLine.Text = "x -y -p""%password%"" ""%file%"" -o""%folder%""", "7-Zip fields")
    End Sub

    ''' <summary>
    ''' There is no Fresh here; the test uses the form as the previous tests left it, and Click
    ''' brings up the File Formats tab.
    ''' </summary>
    Sub BrowseFillsProgramUnlessCancelled()
        ae.progLocation.Text = "mine"
        ' The file dialog's first text box gets the path; Cancel must leave the field unchanged.
        Answer("/usr/bin/7z", "Cancel")
        Click(ae.Button2)
        Check(ae.progLocation.Text = "mine", "Cancel changed Program")
        Answer("/usr/bin/7z", "Open")
        Click(ae.Button2)
        Check(ae.progLocation.Text = "/usr/bin/7z", "Program: " & ae.progLocation.Text)
    End Sub
#End Region

    Sub UpdatesStartsWebUpdater()
        Click(ae.checkUpdates)
        Dim updater As Process = Nothing
        Check(WaitFor(Function()
                          ' WebUpdater.exe runs as a process of its own, found by reading
                          ' /proc/<id>/cmdline, so this check works only where /proc exists.
                          updater = Process.GetProcesses().FirstOrDefault(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("WebUpdater.exe"))
                          Return updater IsNot Nothing
                      End Function), "WebUpdater.exe not started")
        ' Killed so it does not outlive the test run.
        updater.Kill()
    End Sub

End Module
