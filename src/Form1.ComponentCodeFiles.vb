' Keeps the form's settings in text files in the program folder and works through a queue of
' files, one per timer tick. savePrefs writes three files: key=value options, two lines per
' profile, and one format name per line. getPrefs reads them back into the controls. Each tick
' calls beginProcess, which reloads passwords.cfg and then decides what happens to the first entry
' in fileList: processFile gets it, it is dropped, or it goes to the end of the list. Each
' format's command-line settings sit in commandlines\<format>.cfg as nine lines in fixed order,
' written by Button4 and read back when that format is selected.
Imports System.IO
Imports NETXP.Library.Com
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Windows.Forms
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes nothing while onLoading is True. Otherwise all three files are rewritten whole
    ''' (append is False), so they hold only what the controls show now.
    ''' </summary>
    Function savePrefs()
        If onLoading = True Then

        Else
            ' Checked is written as True or False, which getPrefs turns back into a Boolean on
            ' assignment. The key strings must match the ones getPrefs compares. Some keys differ
            ' from their control names: welcomeTip belongs to startBalloon.
            Dim NewFile As New StreamWriter(Application.StartupPath & "\autoExtract.cfg", False)
            NewFile.WriteLine("SuccessNotify" & "=" & successNotify.Checked)
            NewFile.WriteLine("deleteAfter" & "=" & deleteAfter.Checked)
            NewFile.WriteLine("iconFolder" & "=" & iconFolder.Checked)
            NewFile.WriteLine("iconFolderPath" & "=" & iconFolder_file.Text)
            NewFile.WriteLine("startMonOnRun" & "=" & startMonOnRun.Checked)
            NewFile.WriteLine("notifyFail" & "=" & notifyFail.Checked)
            NewFile.WriteLine("importOnStart" & "=" & importOnStart.Checked)
            NewFile.WriteLine("extractCreate" & "=" & extractCreate.Checked)
            NewFile.WriteLine("extractModify" & "=" & extractModify.Checked)
            NewFile.WriteLine("welcomeTip" & "=" & startBalloon.Checked)
            NewFile.WriteLine("looseExtract" & "=" & LooseExtract.Checked)
            NewFile.WriteLine("reprocessFiles" & "=" & reprocessFiles.Checked)
            NewFile.WriteLine("UsePasswordList" & "=" & chkPasswordList.Checked)
            NewFile.WriteLine("SubMonitor" & "=" & subMonitor.Checked)
            NewFile.Flush()
            NewFile.Close()
            NewFile = Nothing
            ' Two lines per profile: the source folder (item text), then the process folder
            ' (subitem 1). getPrefs reads them back in pairs, so this order must stay.
            Dim NewFile2 As New StreamWriter(Application.StartupPath & "\profiles.cfg", False)
            For i As Integer = 0 To lstProfiles.Items.Count - 1
                NewFile2.WriteLine(lstProfiles.Items(i).Text)
                NewFile2.WriteLine(lstProfiles.Items(i).SubItems(1).Text)
            Next
            NewFile2.Flush()
            NewFile2.Close()
            NewFile2 = Nothing
            Dim NewFile3 As New StreamWriter(Application.StartupPath & "\formats.cfg", False)
            For x As Integer = 0 To ComboBox1.Items.Count - 1
                NewFile3.WriteLine(ComboBox1.Items(x))
            Next
            NewFile3.Flush()
            NewFile3.Close()
            NewFile3 = Nothing
        End If
    End Function
    ''' <summary>
    ''' Each file is read in its own Try, so if one is missing or unreadable, only that part stays
    ''' empty or at its defaults and the rest still loads. The profile list and format list are
    ''' cleared first, so a second call does not duplicate entries.
    ''' </summary>
    Function getPrefs()
        lstProfiles.Items.Clear()
        Dim cont As String
        'Profile Manager
        Try
            Dim OldFile As New FileStream(Application.StartupPath & "\profiles.cfg", FileMode.Open)
            Dim sr As New StreamReader(OldFile)
            cont = sr.ReadLine()
            ' Comparing with vbNullString is true both at end of file (Nothing) and on an empty
            ' line, so the first blank line also ends the list. For example, the lines C:\in,
            ' C:\out and a blank line give one profile.
            Do While cont <> vbNullString
                Dim lItem As ListViewItem
                lItem = lstProfiles.Items.Add(cont)
                cont = sr.ReadLine()
                lItem.SubItems.Add(cont)
                cont = sr.ReadLine()
            Loop

            sr.Close()
            sr = Nothing
            OldFile.Close()
        Catch e As Exception

        End Try
        Try
            ComboBox1.Items.Clear()
            Dim OldFile3 As New FileStream(Application.StartupPath & "\formats.cfg", FileMode.Open)
            Dim sr3 As New StreamReader(OldFile3)

            cont = sr3.ReadLine()
            Do While cont <> vbNullString
                ComboBox1.Items.Add(cont)
                cont = sr3.ReadLine()
            Loop

            sr3.Close()
            sr3 = Nothing
            OldFile3.Close()
        Catch e As Exception

        End Try
        Try

            ' Each line is split at "=" into a Prefs row, starting at row 1, and reading stops at
            ' end of file or at the first empty line. The value is the second field of the split:
            ' iconFolderPath=C:\icons gives key iconFolderPath and value C:\icons.
            Dim OldFile2 As New FileStream(Application.StartupPath & "\autoExtract.cfg", FileMode.Open)
            Dim sr2 As New StreamReader(OldFile2)
            Dim parts As Array
            Dim counter2 As Object = 1
            Do
                cont = sr2.ReadLine()
                If cont = "" Then
                    Exit Do
                End If
                parts = Nothing
                parts = Split(cont, "=")
                Prefs(counter2, 1) = parts(0)
                Prefs(counter2, 2) = parts(1)
                counter2 = counter2 + 1
            Loop

            sr2.Close()
            sr2 = Nothing
            OldFile2.Close()
            opening = False
            ' Keys are matched by name, so their order in the file doesn't matter. An empty value
            ' leaves the control unchanged. A value that can't convert to Boolean throws into the
            ' outer Catch, and every later row stays unapplied.
            For x As Integer = 0 To UBound(Prefs) - 1
                If Prefs(x, 1) = "SuccessNotify" And Prefs(x, 2) <> "" Then
                    successNotify.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "deleteAfter" And Prefs(x, 2) <> "" Then
                    deleteAfter.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "iconFolder" And Prefs(x, 2) <> "" Then
                    iconFolder.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "iconFolderPath" And Prefs(x, 2) <> "" Then
                    iconFolder_file.Text = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "startMonOnRun" And Prefs(x, 2) <> "" Then
                    startMonOnRun.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "importOnStart" And Prefs(x, 2) <> "" Then
                    importOnStart.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "notifyFail" And Prefs(x, 2) <> "" Then
                    notifyFail.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "extractCreate" And Prefs(x, 2) <> "" Then
                    extractCreate.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "extractModify" And Prefs(x, 2) <> "" Then
                    extractModify.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "welcomeTip" And Prefs(x, 2) <> "" Then
                    startBalloon.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "looseExtract" And Prefs(x, 2) <> "" Then
                    LooseExtract.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "reprocessFiles" And Prefs(x, 2) <> "" Then
                    reprocessFiles.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "UsePasswordList" And Prefs(x, 2) <> "" Then
                    chkPasswordList.Checked = Prefs(x, 2)
                End If
                If Prefs(x, 1) = "SubMonitor" And Prefs(x, 2) <> "" Then
                    subMonitor.Checked = Prefs(x, 2)
                End If

            Next
        Catch

        End Try

    End Function


    ''' <summary>
    ''' Fills the about box with the licence fields from _static before showing it without blocking
    ''' the main form.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Dim aboutBox As New about
        aboutBox.licencedTo.Text = _static.LicencedTo
        aboutBox.company.Text = _static.company
        aboutBox.Show()

    End Sub

    ''' <summary>
    ''' End ends the process at once without raising the form's Closing event, so the settings are
    ''' saved here first and monitoring is stopped before the exit.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        savePrefs()
        stopWatch()
        End
    End Sub

    ''' <summary>
    ''' Any exception from one step is swallowed, so the timer keeps firing and the next tick tries
    ''' again.
    ''' </summary>
    Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            beginProcess()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Deals with at most one file per call: the first item in fileList, whose subitem 1 holds the
    ''' full path. usePassword is reset and the password list is reloaded on every call.
    ''' </summary>
    Function beginProcess()

        Dim counter As Integer = 0
        usePassword = 0
        Dim stateIcon
        Try
            ' Reads passwords.cfg into passwords from index 0 until a blank line or end of file,
            ' at most indices 0 to 100. The slot after the last password holds Nothing or an empty
            ' string, which marks the end. If the file is missing, the array keeps whatever it
            ' held before.
            Dim OldFile2 As New FileStream(Application.StartupPath & "\passwords.cfg", FileMode.Open)
            Dim sr2 As New StreamReader(OldFile2)
            passwords(0) = sr2.ReadLine()
            Do While passwords(counter) <> vbNullString
                counter = counter + 1
                passwords(counter) = sr2.ReadLine()
                If counter = 100 Then
                    Exit Do
                End If
            Loop
            sr2.Close()
            sr2 = Nothing
            OldFile2.Close()
        Catch
        End Try
        ' While an entry is handled the tray shows the processing icon. Each old icon is disposed
        ' before it is replaced. A missing .ico file throws out of this method, and Timer1_Tick
        ' swallows the exception.
        If Me.fileList.Items.Count >= 1 Then
            stateIcon = New Icon(Application.StartupPath & "\autoextract-processing.ico")
            NotifyIconEx.Icon.Dispose()
            NotifyIconEx.Icon = stateIcon
            ' What happens to the first entry: zero length drops it, and so does a lock while
            ' reprocessFiles is off. A lock with reprocessFiles on moves it to the end. A free
            ' file goes to processFile. If the file vanishes between the Exists check and
            ' FileInUse, the result is 2, no branch runs, and the entry stays first for the next
            ' tick.
            If File.Exists(fileList.Items.Item(0).SubItems(1).Text) Then
                Dim inUse As Object = FileInUse(fileList.Items.Item(0).SubItems(1).Text)
                Dim filer As New System.IO.FileInfo(fileList.Items.Item(0).SubItems(1).Text)
                Dim length As Object = filer.Length()
                If length = 0 Then
                    addtoReport("File is empty, waiting")
                    removeFromList(fileList.Items.Item(0).SubItems(1).Text)
                ElseIf inUse = 0 Then
                    processFile(fileList.Items.Item(0).SubItems(1).Text)
                ElseIf inUse = 1 Then
                    If reprocessFiles.Checked = False Then
                        addtoReport("File is in use, skipping")
                        removeFromList(fileList.Items.Item(0).SubItems(1).Text)
                    Else
                        addtoReport("File is in use, waiting")
                        moveToLastPlace(fileList.Items.Item(0).SubItems(1).Text)
                    End If
                End If
            Else
                ' The file was deleted or moved after it was queued.
                removeFromList(fileList.Items.Item(0).SubItems(1).Text)
            End If
        Else

        End If
        ' Runs whatever the outcome, including an empty queue, so the tray goes back to the idle
        ' icon after every call.
        stateIcon = New Icon(Application.StartupPath & "\autoextract.ico")
        NotifyIconEx.Icon.Dispose()
        NotifyIconEx.Icon = stateIcon
    End Function
    ''' <summary>
    ''' Matches entries by their path column (subitem 1) and adds each match again at the end of
    ''' the list, the last place that beginProcess comes to.
    ''' </summary>
    Function moveToLastPlace(ByVal itemName)
        ' Each removal is paired with an add, so Count stays the same and the loop bound stays
        ' valid. Only the entry's text and path are carried over to the new item.
        Try
            For x As Integer = 0 To Me.fileList.Items.Count - 1
                If fileList.Items.Item(x).SubItems(1).Text = itemName Then
                    Dim text As Object = fileList.Items.Item(x).Text
                    Dim path As Object = fileList.Items.Item(x).SubItems(1).Text
                    fileList.Items.RemoveAt(x)
                    fileList.Items.Add(text).SubItems.Add(path)
                End If
            Next
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Walks backwards, so RemoveAt only shifts items already visited. Every entry with that path
    ''' is removed, duplicates included.
    ''' </summary>
    Function removeFromList(ByVal itemName)

        Try
            For x As Integer = Me.fileList.Items.Count - 1 To 0 Step -1
                If fileList.Items.Item(x).SubItems(1).Text = itemName Then
                    fileList.Items.RemoveAt(x)
                End If
            Next
        Catch

        End Try

    End Function

    ''' <summary>
    ''' 0 means the file opened for reading with no sharing allowed, so nothing else held it open in
    ''' a conflicting way. 1 means the open failed for any reason, including denied access. 2 means
    ''' the file doesn't exist. FreeFile supplies an unused number for the legacy FileOpen call, and
    ''' the file is closed again at once.
    ''' </summary>
    Function FileInUse(ByVal Filespec As String) As Integer
        If IO.File.Exists(Filespec) Then
            Dim HNDfile

            HNDfile = FreeFile()

            Try
                FileOpen(HNDfile, Filespec, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)
                FileClose(HNDfile)
                Return 0
            Catch
                Return 1
            End Try
        Else
            Return 2
        End If
    End Function

    ''' <summary>
    ''' Every close of the form saves the settings, subject to the onLoading check in savePrefs.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        savePrefs()

    End Sub

    Private Sub mnuStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStart.Click
        startWatch()
    End Sub

    Private Sub mnuStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStop.Click
        stopWatch()
    End Sub

    ''' <summary>
    ''' The chosen file is saved at once. An empty FileName leaves iconFolder_file as it was.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click

        OpenFileDialog1.ShowDialog()
        If Not OpenFileDialog1.FileName = "" Then
            iconFolder_file.Text = OpenFileDialog1.FileName
        End If
        savePrefs()

    End Sub
    Private Sub closeHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeHide.Click
        savePrefs()
        ' The taskbar entry goes first: under Mono that change rebuilds the window and shows it
        ' again, so hiding it afterwards keeps it hidden.
        Me.ShowInTaskbar = False
        Me.Hide()
    End Sub

    Private Sub stopbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stopbutton.Click
        stopWatch()
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        startWatch()
    End Sub

    Private Sub PowerButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerButton1.Click
        Dim aboutBox As New about
        aboutBox.Show()
    End Sub

    ''' <summary>
    ''' Only the first selected entry is removed from the queue.
    ''' </summary>
    Private Sub btnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveItem.Click
        If fileList.SelectedItems.Count = 0 Then Exit Sub
        fileList.SelectedItems.Item(0).Remove()
    End Sub

    ''' <summary>
    ''' Any failure to start the updater from the program folder, such as a missing file, ends in
    ''' the message.
    ''' </summary>
    Private Sub checkUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkUpdates.Click

        Try
            Process.Start(Application.StartupPath & "\WebUpdater.exe")
        Catch
            MsgBox("Cannot locate Web Update Module please reinstall application", MsgBoxStyle.Critical, "ZenvaRo Pro")
        End Try

    End Sub

#Region "taskbar"
    ''' <summary>
    ''' One handler serves both the tray double-click and the showWindow item. It restores the fixed
    ''' size of 456 by 364 and makes the form visible.
    ''' </summary>
    Private Sub NotifyIconEx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles showWindow.Click, NotifyIconEx.DoubleClick
        Me.Width = 456
        Me.Height = 364
        Me.Visible = True
    End Sub
#End Region
#Region "init"
    ''' <summary>
    ''' Acts on the first activation only: the form is hidden and its state set to Normal.
    ''' programReady then makes later activations do nothing.
    ''' </summary>
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If programReady = False Then
            Me.Visible = False
            Me.WindowState = FormWindowState.Normal
            programReady = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Loads the nine-line file written by Button4 in the same order: preset, program, command
    ''' line, ok text, error text, password text, password command line, enabled flag, delete flag.
    ''' The six text fields are cleared first, so a blank or missing line leaves them empty. The
    ''' preset and the two check boxes keep their previous values instead. If no file exists, every
    ''' field keeps what the previous format showed.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        GroupBox1.Text = ComboBox1.Text
        GroupBox1.Enabled = True
        Dim a As String
        Dim counter
        If File.Exists(Application.StartupPath & "\commandlines\" & ComboBox1.Text & ".cfg") Then
            Dim OldFile4 As New FileStream(Application.StartupPath & "\commandlines\" & ComboBox1.Text & ".cfg", FileMode.Open)
            Dim sr4 As New StreamReader(OldFile4)
            counter = 1

            progLocation.Text = ""
            cmdLine.Text = ""
            okResponse.Text = ""
            errorResponse.Text = ""
            passwordResponse.Text = ""
            passwordCmdLine.Text = ""
            ' Reading past the end returns Nothing, which equals "" and is skipped, so shorter
            ' files still load.
            a = sr4.ReadLine
            If a <> "" Then
                preset.Text = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                progLocation.Text = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                cmdLine.Text = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                okResponse.Text = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                errorResponse.Text = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                passwordResponse.Text = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                passwordCmdLine.Text = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                ' The stored text True or False converts to Boolean on assignment; any other
                ' non-empty text throws.
                chkFileFormatEnabled.Checked = a
            End If
            a = sr4.ReadLine
            If a <> "" Then
                chkDeleteSuccess.Checked = a
            End If

            sr4.Close()
            sr4 = Nothing
            ' Closing sr4 also closes the FileStream under it.
            OldFile4 = Nothing
        End If
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        ' Only while no format is chosen; a chosen format keeps its name for loading and saving.
        If ComboBox1.SelectedIndex = -1 Then ComboBox1.Text = "External Format..."
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Writes lines in the order ComboBox1_SelectedIndexChanged reads them. The commandlines
        ' folder must exist, or the StreamWriter throws here uncaught. With no format selected,
        ' the text is "External Format...", and that becomes the file name.
        Dim commandLineCfg As New StreamWriter(Application.StartupPath & "\commandlines\" & ComboBox1.Text & ".cfg", False)
        commandLineCfg.WriteLine(preset.Text)
        commandLineCfg.WriteLine(progLocation.Text)
        commandLineCfg.WriteLine(cmdLine.Text)
        commandLineCfg.WriteLine(okResponse.Text)
        commandLineCfg.WriteLine(errorResponse.Text)
        commandLineCfg.WriteLine(passwordResponse.Text)
        commandLineCfg.WriteLine(passwordCmdLine.Text)
        commandLineCfg.WriteLine(chkFileFormatEnabled.Checked)
        commandLineCfg.WriteLine(chkDeleteSuccess.Checked)
        commandLineCfg.Close()
        commandLineCfg = Nothing
    End Sub

    Private Sub ForceProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForceProcess.Click
        ' Runs the timer's step once for each queued file.
        For i As Integer = 1 To fileList.Items.Count
            ' The loop bound is fixed at the starting count. Calls made after the queue has
            ' emptied only reset the tray icon.
            Timer1_Tick(sender, e)
        Next
    End Sub

    Private Sub CollectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollectFolder.Click
        importFolder()
    End Sub

    Private Sub browseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browseSource.Click, ProcessBrowse.Click
        ' Cancel leaves the folder as it was.
        If FolderDialog1.ShowDialog() = DialogResult.OK Then
            ' One handler serves both browse buttons, and sender picks which text box gets the
            ' path.
            If sender Is browseSource Then
                sourceFolder.Text = FolderDialog1.SelectedPath
            Else
                processFolder.Text = FolderDialog1.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Profiles can't be changed while monitoring runs (Start is disabled then): says so in
    ''' Label15's words and returns True.
    ''' </summary>
    Function profilesLocked() As Boolean
        If StartButton.Enabled = False Then
            MsgBox(Label15.Text, MsgBoxStyle.Exclamation, "AutoExtract")
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Adds a profile as the source folder text with the process folder as subitem 1. That is the
    ''' pair savePrefs writes to profiles.cfg. The same pair can be added more than once.
    ''' </summary>
    Private Sub PowerButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerButton5.Click
        If profilesLocked() Then Exit Sub
        If sourceFolder.Text = "" Or processFolder.Text = "" Then
            MsgBox("Choose a source folder and a process folder first", MsgBoxStyle.Exclamation, "AutoExtract")
            Exit Sub
        End If
        Dim li As ListViewItem
        li = lstProfiles.Items.Add(sourceFolder.Text)
        li.SubItems.Add(processFolder.Text)
        savePrefs()
    End Sub

    Private Sub PowerButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerButton4.Click
        If lstProfiles.SelectedItems.Count = 0 Then Exit Sub
        ' The selection is checked before the lock, so a click with nothing selected shows no
        ' message.
        If profilesLocked() Then Exit Sub
        lstProfiles.SelectedItems.Item(0).Remove()
        savePrefs()
    End Sub

    Private Sub addFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addFormat.Click
        ' An empty answer, or a format already listed, adds nothing.
        Dim ext As String = LCase(Trim(InputBox("File extension of the new format:", "AutoExtract")))
        ' ext is already trimmed and lower-cased, so an answer of " XYZ " is stored as xyz.
        If ext = "" Or externalFormat(ext) <> 0 Then Exit Sub
        ComboBox1.Items.Add(ext)
        savePrefs()
    End Sub

    Private Sub deleteFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteFormat.Click
        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        ' The format's commandlines file stays on disk, so adding the same name later brings its
        ' settings back on selection. The group box stays disabled until a format is selected
        ' again, when SelectedIndexChanged enables it.
        ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
        GroupBox1.Text = "Select File Format"
        GroupBox1.Enabled = False
        savePrefs()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim programDialog As New OpenFileDialog
        programDialog.Title = "Locate the archiver program"
        If programDialog.ShowDialog() = DialogResult.OK Then
            progLocation.Text = programDialog.FileName
        End If
    End Sub

    Private Sub preset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles preset.SelectedIndexChanged
        ' The first two presets are 7-Zip consoles: the one that comes with the program, and an
        ' installed 7-Zip. The others leave the fields to the user.
        If preset.SelectedIndex = 0 Then
            progLocation.Text = Application.StartupPath & "\7z.exe"
        ElseIf preset.SelectedIndex = 1 Then
            ' SpecialFolder.ProgramFiles resolves to the Program Files folder that matches the
            ' running process's bitness.
            progLocation.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\7-Zip\7z.exe"
        Else
            Exit Sub
        End If
        ' Both presets share these arguments, and only the program path differs. In VB a quote
        ' inside a string is doubled, so the field holds: x -y "%file%" -o"%folder%".
        cmdLine.Text = "x -y ""%file%"" -o""%folder%"""
        okResponse.Text = "Everything is Ok"
        errorResponse.Text = "ERROR"
        passwordResponse.Text = "Enter password"
        passwordCmdLine.Text = "x -y -p""%password%"" ""%file%"" -o""%folder%"""
    End Sub

End Class
