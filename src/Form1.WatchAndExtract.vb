Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again whenever the window is shown after Close/Hide has recreated its
        ' handle; settings are loaded and monitoring started on the first Load only.
        If programReady Then Exit Sub
        onLoading = True

        mainForm.iconFolder_file.Text = Application.StartupPath & "\icons\zipFolder4.ico"

        mainForm.getPrefs()
        ' Evaluation mode overrides the loaded preferences: the icon path is reset, monitoring on
        ' start is forced on, and deleting after extraction is forced off.
        If secureMe1.checkLicence = "Eval" Then
            Me.Text = "AutoExtract 3.5 - Evaluation"
            Me.button3.Enabled = False
            checkInitialProfile()
            mainForm.iconFolder_file.Text = Application.StartupPath & "\icons\zipFolder4.ico"
            startMonOnRun.Enabled = False
            startMonOnRun.Checked = True
            deleteAfter.Checked = False
            deleteAfter.Enabled = False

        Else
            LicencedTo = secureMe1.getUsername()
            company = secureMe1.getCompany()
            Me.Text = "AutoExtract 3.5"
        End If

        If mainForm.startMonOnRun.Checked = True Then
            mainForm.startWatch()
        End If

        If serialNumber = "" Then
            serialNumber = "EVALUATION"
        End If
        If LicencedTo = "" Then
            LicencedTo = "Unlicenced"
        End If
        onLoading = False


        ' The option is cleared and saved before the balloon shows, so the balloon appears on one
        ' start only.
        If startBalloon.Checked = True Then
            startBalloon.Checked = False
            savePrefs()
            NotifyIconEx.ShowBalloon("AutoExtract 3", "AutoExtract is now monitoring your desktop for archives, double click tray icon for settings.", NETXP.Components.NotifyInfoFlags.NIIF_INFO, 1500)
        End If

        If importOnStart.Checked = True Then
            importFolder()
        End If


    End Sub


    Function checkInitialProfile()

        ' With no profiles, the Desktop becomes both the watched folder and the extraction target.
        If lstProfiles.Items.Count = 0 Then
            Dim li As ListViewItem
            li = lstProfiles.Items.Add(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            li.SubItems.Add(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        End If
    End Function

    Function alertWindowOK()
        Dim msgstr
        ' Only the text after the last path separator is shown; a path without one is shown whole.
        msgstr = "Archive successfully decompressed : " & Mid(filename.Text, InStrRev(filename.Text, Path.DirectorySeparatorChar) + 1)
        Dim tn As New NETXP.Components.TaskbarNotifier()
        tn.NormalTitleColor = SystemColors.HotTrack
        tn.NormalTitleFont = New Drawing.Font(tn.NormalTitleFont, FontStyle.Bold)
        tn.NormalContentColor = SystemColors.WindowText
        tn.HoverContentColor = SystemColors.HotTrack
        tn.HoverTitleColor = SystemColors.ActiveCaption
        tn.HoverTitleFont = tn.NormalTitleFont
        ' Magenta marks the transparent parts of the notice bitmaps.
        tn.SetBackgroundBitmap(notifyBg.Image, Color.FromArgb(255, 0, 255))
        tn.SetCloseBitmap(notifyClose.Image, Color.FromArgb(255, 0, 255), New Point(127, 8))
        tn.TitleRectangle = New Rectangle(60, 12, 100, 30)
        tn.ContentRectangle = New Rectangle(8, 43, 133, 64)
        tn.Show("AutoExtract", msgstr, 250, 3000, 250)
    End Function
    Function alertWindowFail(ByVal errCode)
        Dim errWord As String
        If notifyFail.Checked = True Then
            ' A code not listed here leaves errWord empty, and the message starts with " : ".
            Select Case errCode
                Case Is = -2
                    errWord = "Failed to create directory"
                Case Is = -3
                    errWord = "File not found in ZIP"
                Case Is = -10
                    errWord = "Incorrect Password"
                Case Is = -11
                    errWord = "No Password"

                Case Is = -12
                    errWord = "Failed to read archive"
                Case Is = -13
                    errWord = "Archive corrupt or damaged"
                Case Is = -14
                    errWord = "Archive is password protected"
                Case Is = -15
                    errWord = "External archiver error, decompression failed"
                Case Is = -16
                    errWord = "Cannot locate handler application, check profile"
                Case Is = -22
                    errWord = "No External archive support configured for this file"
            End Select
            Dim msgstr
            msgstr = errWord & " : " & Mid(filename.Text, InStrRev(filename.Text, Path.DirectorySeparatorChar) + 1)
            Dim tn As New NETXP.Components.TaskbarNotifier()
            tn.NormalTitleColor = SystemColors.HotTrack
            tn.NormalTitleFont = New Drawing.Font(tn.NormalTitleFont, FontStyle.Bold)
            tn.NormalContentColor = Color.Red
            tn.HoverContentColor = SystemColors.HotTrack
            tn.HoverTitleColor = SystemColors.ActiveCaption
            tn.HoverTitleFont = tn.NormalTitleFont
            tn.SetBackgroundBitmap(notifyError.Image, Color.FromArgb(255, 0, 255))
            tn.SetCloseBitmap(notifyClose.Image, Color.FromArgb(255, 0, 255), New Point(127, 8))
            tn.TitleRectangle = New Rectangle(60, 12, 100, 30)
            tn.ContentRectangle = New Rectangle(8, 43, 133, 64)
            tn.Show("AutoExtract", msgstr, 250, 1500, 250)
        End If
    End Function

    Private Sub logchange(ByVal source As Object, ByVal e As FileSystemEventArgs)
        Dim ext
        Dim extensions
        Dim shortName
        shortName = e.FullPath
        shortName = Mid(shortName, InStrRev(shortName, Path.DirectorySeparatorChar) + 1)
        ' A name without a dot has InStrRev return 0, so the whole name is taken as the extension.
        ext = LCase(Mid(shortName, InStrRev(shortName, ".") + 1))
        extensions = ""
        Dim i As Integer
        For i = 0 To ComboBox1.Items.Count - 1
            extensions = extensions & ComboBox1.Items.Item(i) & " "

        Next
        ' The test looks for the whole extension in the space-joined list: items zip and rar give
        ' "zip rar ", where " zip " is found and " ip " is not.
        If InStr(" " & extensions, " " & ext & " ") Then
            If e.ChangeType = WatcherChangeTypes.Changed Then
                If extractModify.Checked = True Then
                    addFile(e.FullPath)
                End If
                txt_folderactivity.Text = shortName & " modified : " & Now() & vbCrLf & txt_folderactivity.Text
            End If
            If e.ChangeType = WatcherChangeTypes.Created Then
                If extractCreate.Checked = True Then
                    addFile(e.FullPath)
                End If
                txt_folderactivity.Text = shortName & " created : " & Now() & vbCrLf & txt_folderactivity.Text
            End If
            If e.ChangeType = WatcherChangeTypes.Deleted Then
                txt_folderactivity.Text = shortName & " deleted : " & Now() & vbCrLf & txt_folderactivity.Text
            End If

            ' New lines are added at the top; the caret is moved to the end of the text.
            txt_folderactivity.SelectionStart = Len(txt_folderactivity.Text)
            txt_folderactivity.SelectionLength = 1
        End If

    End Sub
    Function addtoReport(ByVal txt)


        ' A text equal to the last reported one is dropped, so repeated watcher events for one
        ' extraction show up once.
        If lastAction = txt Then
            'no need to report an extraction if it was just performed, the Watcher seems to perform unwanted actions
        Else

            txt_folderactivity.Text = txt & vbCrLf & txt_folderactivity.Text
            txt_folderactivity.SelectionStart = Len(txt_folderactivity.Text)
            txt_folderactivity.SelectionLength = 1
            lastAction = txt
        End If
    End Function
    Function addFile(ByVal fname)
        Dim flag
        Dim pi As System.Windows.Forms.ListViewItem
        flag = 1
        Dim i As Integer
        ' Entries are matched on the full path in subitem 1, so the same file is queued once; if
        ' reading any entry fails, nothing is added.
        For i = 0 To fileList.Items.Count - 1
            Try
                If fileList.Items(i).SubItems(1).Text = fname Then
                    flag = 0
                End If
            Catch
                Exit Function
            End Try
        Next
        If flag = 1 Then
            ' Folder events are ignored; only files are queued, newest at the top.
            If Directory.Exists(fname) Then

            Else
                pi = fileList.Items.Insert(0, Mid(fname, InStrRev(fname, Path.DirectorySeparatorChar) + 1))
                pi.SubItems.Add(fname)

            End If

        End If
    End Function
    Function processFile(ByVal fname)
        If fname = "" Then Exit Function
        Dim targetFolder As String
        Dim ext
        If InStr(fname, ".") = 0 Then Exit Function
        Dim fileFolder
        fileFolder = Mid(fname, 1, InStrRev(fname, Path.DirectorySeparatorChar))
        Dim profileFolder As String
        Dim i As Integer

        For i = 0 To lstProfiles.Items.Count - 1
            profileFolder = lstProfiles.Items(i).Text
            ' Profile paths get a trailing separator so they compare equal to fileFolder, which
            ' keeps its own: "C:\in\a.zip" gives "C:\in\".
            If Mid(profileFolder, Len(profileFolder), 1) <> Path.DirectorySeparatorChar Then
                profileFolder = profileFolder & Path.DirectorySeparatorChar
            End If
            targetFolder = lstProfiles.Items(i).SubItems(1).Text
            ' With subfolders watched, a file in a subfolder belongs to the profile whose folder holds
            ' it. If no profile folder matches, the loop ends holding the last profile, and that
            ' profile's target is used.
            If profileFolder = fileFolder Or (subMonitor.Checked And InStr(fileFolder, profileFolder) = 1) Then Exit For

        Next
        If profileFolder = "" Then Exit Function ' something went wrong, should never happen

        Dim archiveFolder
        ' "C:\in\data.zip" gives "C:\in\data" and then "\data"; if the target already ends in a
        ' separator, the leading one is dropped so "D:\out\" & "data" joins cleanly.
        archiveFolder = Mid(fname, 1, InStrRev(fname, ".") - 1)
        archiveFolder = Mid(archiveFolder, InStrRev(archiveFolder, Path.DirectorySeparatorChar))


        If Mid(targetFolder, Len(targetFolder), 1) = Path.DirectorySeparatorChar Then
            archiveFolder = Mid(archiveFolder, 2)
        End If
        ' With loose extraction the contents go straight into the target folder, with no folder
        ' named after the archive.
        If LooseExtract.Checked Then archiveFolder = ""
        filename.Text = fname
        ext = LCase(Mid(fname, InStrRev(fname, ".") + 1))
        Dim successCode
        ' Result codes from fireExternal: 1 is success, 0 is reported as -15, -4 as -16, and any
        ' other value as -22.
        If Not externalFormat(ext) = 0 Then
            successCode = fireExternal(fname, ext, targetFolder & archiveFolder, "")
            ' The folder extracted into is targetFolder & archiveFolder both here and in Finished,
            ' which joins its last two arguments again to find the folder to give an icon.
            If successCode = 1 Then
                'extraction successfull
                Finished(fname, targetFolder, archiveFolder, "")
                If successNotify.Checked Then
                    alertWindowOK()
                End If
            ElseIf successCode = 0 Then
                'extraction failed, error code unknown
                If notifyFail.Checked Then
                    alertWindowFail(-15)
                End If
                removeFromList(fname)
            ElseIf successCode = -4 Then
                'cannot locate extraction app
                If notifyFail.Checked Then
                    alertWindowFail(-16)
                End If
                removeFromList(fname)
            Else
                'unknown error - no format added for this file type?
                If notifyFail.Checked Then
                    alertWindowFail(-22)
                End If
                removeFromList(fname)

            End If

        Else
            If Err.Number Then
                addtoReport("An error occurred, file abandoned (" & Err.Number & " - " & Err.Description & ")")
                Try
                    removeFromList(fname)
                Catch
                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns 1 when ext is one of the formats in the File Formats list, else 0.
    ''' </summary>
    Function externalFormat(ByVal ext)
        For i As Integer = 0 To ComboBox1.Items.Count - 1
            If LCase(ComboBox1.Items.Item(i)) = LCase(ext) Then Return 1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Hands the archive to the program set up for its format in commandlines\<ext>.cfg. Returns 1
    ''' on the Ok Response, 0 on any other output, -4 when the program cannot be started and -22
    ''' when the format has no settings or is not enabled.
    ''' </summary>
    Function fireExternal(ByVal fname, ByVal ext, ByVal targetFolder, ByVal password)
        Dim settings As String = Application.StartupPath & "\commandlines\" & ext & ".cfg"
        If Not File.Exists(settings) Then Return -22
        ' The nine lines in Button4_Click's order: preset, program, command line, OK response,
        ' error response, password response, password command line, enabled, delete on success.
        Dim cfg() As String = File.ReadAllLines(settings)
        If cfg.Length < 8 OrElse cfg(7) <> "True" Then Return -22
        Dim output = runArchiver(cfg(1), cfg(2), fname, targetFolder, password)
        If output Is Nothing Then Return -4
        If cfg(3) <> "" And InStr(output, cfg(3)) > 0 Then Return 1
        If cfg(4) <> "" And InStr(output, cfg(4)) > 0 Then Return 0
        ' Each password that beginProcess read from passwords.cfg is tried in turn.
        If cfg(5) <> "" And InStr(output, cfg(5)) > 0 And chkPasswordList.Checked Then
            For i As Integer = 0 To UBound(passwords)
                If passwords(i) = vbNullString Then Exit For
                output = runArchiver(cfg(1), cfg(6), fname, targetFolder, passwords(i))
                If InStr(output, cfg(3)) > 0 Then Return 1
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Runs the archiver with %file%, %folder% and %password% filled in, with no input, and
    ''' returns its output and error text once it has ended, or Nothing when it cannot be started.
    ''' </summary>
    Function runArchiver(ByVal program, ByVal commandline, ByVal fname, ByVal folder, ByVal password)
        Dim archiver As New Process
        archiver.StartInfo.FileName = program
        archiver.StartInfo.Arguments = Replace(Replace(Replace(commandline, "%file%", fname), "%folder%", folder), "%password%", password)
        archiver.StartInfo.UseShellExecute = False
        archiver.StartInfo.CreateNoWindow = True
        archiver.StartInfo.RedirectStandardInput = True
        archiver.StartInfo.RedirectStandardOutput = True
        archiver.StartInfo.RedirectStandardError = True
        Try
            archiver.Start()
        Catch
            Return Nothing
        End Try
        archiver.StandardInput.Close()
        Dim errorText = archiver.StandardError.ReadToEndAsync()
        Dim output As String = archiver.StandardOutput.ReadToEnd() & errorText.Result
        archiver.WaitForExit()
        Return output
    End Function

    ''' <summary>
    ''' Queues each file directly in each profile's source folder whose extension is a listed
    ''' format. A profile folder that cannot be read is skipped.
    ''' </summary>
    Function importFolder()
        For i As Integer = 0 To lstProfiles.Items.Count - 1
            Try
                For Each found As String In Directory.GetFiles(lstProfiles.Items(i).Text)
                    If externalFormat(Mid(Path.GetExtension(found), 2)) Then addFile(found)
                Next
            Catch
            End Try
        Next
    End Function

    Function startWatch()

        ' Preferences are saved first, so the profile list being watched is the stored one.
        savePrefs()

        ' ReDim takes an upper bound, so this makes Count + 1 slots; the loop fills only 0 to
        ' Count - 1, and the last slot stays Nothing.
        ReDim watchers((lstProfiles.Items.Count))

        Dim i As Integer
        For i = 0 To lstProfiles.Items.Count - 1
            watchers(i) = New FileSystemWatcher
            Try
                watchers(i).Path = lstProfiles.Items(i).Text
                watchers(i).Filter = "*.*"
            Catch
                NotifyIconEx.ShowBalloon("AutoExtract 3", "One of the profiles you are monitoring is no longer available, please check settings", NETXP.Components.NotifyInfoFlags.NIIF_ERROR, 1500)
                ' The watchers already started are stopped, so none is left running that a later
                ' start could no longer reach; Start stays enabled.
                stopWatch()
                Exit Function
            End Try

            If subMonitor.Checked = True Then
                watchers(i).IncludeSubdirectories = True
            Else
                watchers(i).IncludeSubdirectories = False
            End If
            ' The filter is DirectoryName, FileName and Attributes, without LastWrite, so writing
            ' new content into an existing archive does not by itself raise Changed; an attribute
            ' change does.
            watchers(i).NotifyFilter = NotifyFilters.DirectoryName
            watchers(i).NotifyFilter = watchers(i).NotifyFilter _
                Or NotifyFilters.FileName
            watchers(i).NotifyFilter = watchers(i).NotifyFilter _
                Or NotifyFilters.Attributes
            ' Events are handled one at a time on the form's thread, so that addFile sees what an
            ' earlier event queued (Mono raises each event on a pool thread of its own otherwise).
            watchers(i).SynchronizingObject = Me
            AddHandler watchers(i).Changed, AddressOf logchange
            AddHandler watchers(i).Created, AddressOf logchange
            AddHandler watchers(i).Deleted, AddressOf logchange

            watchers(i).EnableRaisingEvents = True
            addtoReport("Monitoring: " & watchers(i).Path)

        Next
        Try
            StartButton.Enabled = False
            stopbutton.Enabled = True
            mnuStart.Enabled = False
            mnuStop.Enabled = True
        Catch
            stopWatch()
            MsgBox("AutoExtract cannot locate the folder to watch, please check the settings", MsgBoxStyle.Critical, "AutoExtract")
        End Try


    End Function

    ''' <summary>
    ''' Errors are ignored, for example stopping before any start while watchers is Nothing, so the
    ''' controls are still reset.
    ''' </summary>
    Function stopWatch()
        Try
            Dim i As Integer
            For i = 0 To lstProfiles.Items.Count - 1
                watchers(i).EnableRaisingEvents = False

            Next

        Catch
        End Try
        Try
            StartButton.Enabled = True
            stopbutton.Enabled = False
            mnuStart.Enabled = True
            mnuStop.Enabled = False
        Catch

        End Try

    End Function

    Private Sub Finished(ByVal fname, ByVal targetFolder, ByVal archiveFolder, Optional ByVal failed = "")
        If fname = "" Then Exit Sub 'just to be safe!
        Dim formatPreset As String
        Dim archiverCommandLine
        Dim okText
        Dim errorText
        Dim ext = Mid(fname, InStrRev(fname, ".") + 1)

        ' The settings file is named after the archive extension as written in the file name. Its
        ' nine lines are read in fixed order, and a missing file raises an error here.
        Dim settingsStream As New FileStream(Application.StartupPath & "\commandlines\" & ext & ".cfg", FileMode.Open)
        Dim fileReader1 As New StreamReader(settingsStream)
        formatPreset = fileReader1.ReadLine
        Dim archiverProgram = fileReader1.ReadLine
        archiverCommandLine = fileReader1.ReadLine
        okText = fileReader1.ReadLine
        errorText = fileReader1.ReadLine
        Dim passwordText = fileReader1.ReadLine
        Dim passwordCommandLine = fileReader1.ReadLine
        Dim formatEnabled = fileReader1.ReadLine
        Dim deleteOnSuccess = fileReader1.ReadLine
        fileReader1.Close()
        fileReader1 = Nothing
        settingsStream = Nothing

        ' The archive is deleted only when the option is on, the ninth line of the settings file
        ' reads as True, and the call does not mark a failure.
        If deleteAfter.Checked = True And deleteOnSuccess = True And failed = "" Then
            Try
                Kill(fname)
            Catch ex As Exception
                addtoReport("Cannot delete file, Windows refused to release control")
            End Try
        End If
        ' The entry leaves the list whether or not the delete succeeded.
        removeFromList(fname)

        If Me.iconFolder.Checked Then
            Dim extractedFolder As String
            extractedFolder = targetFolder & archiveFolder
            Try
                FileCopy(Me.iconFolder_file.Text, extractedFolder & "\folder.ico")
                Dim oFolder As FileInfo

                ' desktop.ini and folder.ico are written before they are hidden, because
                ' overwriting a hidden file with a create call is refused.
                Dim desktopIni As New StreamWriter(extractedFolder & "\desktop.ini", False)
                desktopIni.WriteLine("[.ShellClassInfo]")
                desktopIni.WriteLine("IconFile=folder.ico")
                desktopIni.WriteLine("IconIndex=0")
                desktopIni.Close()
                desktopIni = Nothing

                oFolder = New FileInfo(extractedFolder)
                ' Explorer reads desktop.ini for a custom folder icon only when the folder carries
                ' the System or ReadOnly attribute. FileInfo on the folder path changes the
                ' folder's own attributes.
                oFolder.Attributes = oFolder.Attributes Or FileAttributes.System
                Dim oFolder2 As New FileInfo(extractedFolder & "\desktop.ini")
                oFolder2.Attributes = oFolder2.Attributes Or FileAttributes.Hidden
                oFolder = Nothing
                oFolder2 = Nothing
                Dim oFolder3 As New FileInfo(extractedFolder & "\folder.ico")
                oFolder3.Attributes = oFolder3.Attributes Or FileAttributes.Hidden
                oFolder = Nothing
                oFolder3 = Nothing
            Catch

            End Try
        End If

    End Sub


End Class
