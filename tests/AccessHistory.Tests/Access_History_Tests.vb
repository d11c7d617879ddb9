Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Access_History
Imports Access_History.History_Module_Table
Imports Access_History.History_Module_Registry_Process

''' <summary>
''' Starts Access_History (004) once, as its own default instance, behind the registered state
''' written into the scratch registry; its home folder is the stored one (option 129), where the
''' programs it starts lie.
''' </summary>
Public Class Access_History_Started
    Implements IDisposable

    ' Away from the tests' own folder, whose DLLs a program started from the wrong folder would find.
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "AccessHistory.Tests.programs")
    ''' <summary>
    ''' This folder is registered as the only watched folder in the .watch file written below.
    ''' </summary>
    Public ReadOnly Watched As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "watched")
    Public ReadOnly Start_Message_Seen As Boolean
    Public ReadOnly Form As History_Form

    ''' <summary>
    ''' A fresh home and registry are set up before the program's bar is shown once. Everything the
    ''' tests see follows from this state.
    ''' </summary>
    Public Sub New()
        Application.DoEvents()
        ' Clearing the key means the program starts from nothing but what Save_Registered_State
        ' writes.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Access_History", False)
        For Each wkDir In {Home, Watched}
            ' Both folders are emptied on each run, so the copy below never meets an existing
            ' file.
            If Directory.Exists(wkDir) Then Directory.Delete(wkDir, True)
            Directory.CreateDirectory(wkDir)
        Next
        ' The home holds the programs as they are built, with all that lies beside them, as a user has them.
        For Each wkFile In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "bin"))
            ' The five ".." steps climb from the test output folder to the shared bin folder where
            ' the programs are built.
            File.Copy(wkFile, Path.Combine(Home, Path.GetFileName(wkFile)))
        Next
        ' The arguments are setup finished, Home as the home folder and option 16 off.
        Save_Registered_State(1, Home, 0)
        Directory.CreateDirectory(Path.Combine(Home, "Watcher"))
        ' Each key is padded to the same width before its comma. dtWatcher_Path names Watched, and
        ' dtWatcher_Data_Ended of 1 counts the one folder entry. The folder test later checks that
        ' a saved file keeps this layout.
        File.WriteAllText(Path.Combine(Home, "Watcher", "History_Watcher_Master.watch"),
            "dtWatcher_Make_Date ," & Format(Now, "yyyyMMdd") & vbCrLf &
            "dtWatcher_Status    ,A" & vbCrLf & "dtWatcher_Sub_Folder,S" & vbCrLf & "dtWatcher_File_Mode ,A" & vbCrLf &
            "dtWatcher_Buffrt    ,8192" & vbCrLf & "dtWatcher_Path      ," & Watched & vbCrLf & "dtWatcher_Data_Ended,1" & vbCrLf)

        Using answers As New Dialog_Answers()
            ' The start message is closed as soon as it shows; using this answer is what sets
            ' Start_Message_Seen.
            answers.Answer(Of History_Message_Time_Form)(Sub(f) f.Close())
            ' This is the My.Forms default instance, the same object the program's own code
            ' reaches.
            Form = Global.Access_History.My.MyProject.Forms.History_Form
            Form.Show()
            Start_Message_Seen = answers.Pending = 0
        End Using
    End Sub

    ''' <summary>Sends a key to the bar's own key handler.</summary>
    Public Sub Key(wkKeys As Keys)
        ' Run_Handler calls the form's private KeyDown handler directly, so a key needs neither
        ' focus nor a real keyboard.
        Run_Handler(Form, "History_Form_KeyDown", Form, New KeyEventArgs(wkKeys))
    End Sub

    ''' <summary>
    ''' Pump keeps this thread's message loop going with DoEvents, so the program's timers and
    ''' watcher events run while it waits. It returns when wkUntil is true or after wkSeconds,
    ''' without failing, so callers assert afterwards.
    ''' </summary>
    Public Shared Sub Pump(wkUntil As Func(Of Boolean), Optional wkSeconds As Integer = 10)
        Dim wkEnd = Now.AddSeconds(wkSeconds)
        While Not wkUntil() AndAlso Now < wkEnd
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim wkWatcher = Global.Access_History.My.MyProject.Forms.History_Watcher_Form
        wkWatcher.History_Watcher_Stop()
        ' The program's timers would go on saving into the registry the later tests set up.
        For Each wkForm As Form In {Form, wkWatcher}
            ' Reflection finds only non-public instance fields whose declared type is exactly
            ' Timer, on the bar and on the watcher form, and disables each one.
            For Each wkField In wkForm.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(Timer))
                DirectCast(wkField.GetValue(wkForm), Timer).Enabled = False
            Next
        Next
        Form.Hide()
    End Sub
End Class

''' <summary>
''' xUnit builds the Access_History_Started fixture once for this class and shares it. Every test
''' therefore works on the same running program, registry and folders, and an option a test changes
''' stays changed for later tests unless that test resets it.
''' </summary>
Public Class Access_History_Tests
    Implements IClassFixture(Of Access_History_Started)

    Private ReadOnly wkApp As Access_History_Started

    Public Sub New(wkStarted As Access_History_Started)
        wkApp = wkStarted
    End Sub

    <Fact>
    Public Sub Start_Passes_The_Gate_Creates_The_Folders_And_Shows_The_Bar()
        ' After start, dcProgram_key_Status holds "SETUP END", matching the finished setup written
        ' by the fixture.
        Assert.Equal("SETUP END", dcProgram_key_Status)
        Assert.True(wkApp.Start_Message_Seen)
        ' The program creates these four folders under its home when it starts.
        For Each wkName In {"Proc", "Temp", "Watcher", "History"}
            Assert.True(Directory.Exists(Path.Combine(wkApp.Home, wkName)), wkName)
        Next
        Assert.Equal(New Size(180, 30), wkApp.Form.Size)
        Assert.True(wkApp.Form.History_NotifyIcon.Visible)
    End Sub

    Private Shared Function Pending_Paths() As List(Of String)
        ' Returns the watcher's pending list in order, entries 0 to Use_Entry - 1.
        Return Enumerable.Range(0, dtWatcher_List_Use_Entry).Select(Function(i) dtWatcher_List(i).Path).ToList()
    End Function

    <Fact>
    Public Sub A_File_Created_In_A_Watched_Folder_Ends_As_A_History_Row()
        Dim wkFile = Path.Combine(wkApp.Watched, "note.txt")
        File.WriteAllText(wkFile, "x")
        ' Waits up to 10 seconds for the watcher to record the file, then forces the buffer check
        ' so the history file is written now rather than on the timer.
        Access_History_Started.Pump(Function() Pending_Paths().Contains(wkFile))
        Global.Access_History.My.MyProject.Forms.History_Watcher_Form.History_Watcher_Buffer_Check()
        Dim wkHistory = Directory.GetFiles(Path.Combine(wkApp.Home, "History"), "History_Master_*.history")
        Dim wkLines = wkHistory.SelectMany(Function(f) File.ReadAllLines(f)).ToArray()
        ' Writing the file can reach the watcher as one combined event, so either action is
        ' accepted.
        Assert.Contains(wkLines, Function(l) l.EndsWith(",F,A,<Created>," & wkFile) OrElse l.EndsWith(",F,A,<Created+Changed>," & wkFile))
        Assert.Contains(wkLines, Function(l) l.StartsWith("dtHistory_Ended : "))
    End Sub

    <Fact>
    Public Sub Alt_Q_Pauses_And_Resumes_Watching()
        ' Alt+Q toggles watching: the first press sets the request to Ended, and the second sets
        ' it back to Start.
        wkApp.Key(Keys.Alt Or Keys.Q)
        Assert.Equal("Ended", dtWatcher_Proc_Request)
        File.WriteAllText(Path.Combine(wkApp.Watched, "paused.txt"), "x")
        ' A condition that is never true makes Pump wait the full two seconds, enough time for an
        ' unpaused watcher to have listed the file.
        Access_History_Started.Pump(Function() False, 2)
        Assert.DoesNotContain(Path.Combine(wkApp.Watched, "paused.txt"), Pending_Paths())
        wkApp.Key(Keys.Alt Or Keys.Q)
        Assert.Equal("Start", dtWatcher_Proc_Request)
    End Sub

    <Fact>
    Public Sub V_Writes_The_Log_Into_Temp()
        wkApp.Key(Keys.V)
        ' The log file's name carries today's date as yyyyMMdd.
        Assert.True(File.Exists(Path.Combine(wkApp.Home, "Temp", "Access_History_Log_" & Format(Now, "yyyyMMdd") & ".txt")))
    End Sub

    <Fact>
    Public Sub Tray_Click_Shows_The_Hidden_Bar()
        wkApp.Form.Hide()
        ' The tray icon's click handler is called directly, as Key does for keys.
        Run_Handler(wkApp.Form, "History_NotifyIcon_Click", wkApp.Form, EventArgs.Empty)
        Assert.True(wkApp.Form.Visible)
    End Sub

    ''' <summary>Mono may name a program it starts after itself: the command line tells it.</summary>
    Friend Shared Function Command_Line(wkProcess As Process) As String
        ' On Linux, /proc/<pid>/cmdline holds the arguments separated by NUL characters, so
        ' Contains still finds a name inside one argument. If the process has already ended, the
        ' read throws IOException and this returns "".
        Try
            Return File.ReadAllText("/proc/" & wkProcess.Id & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub Help_Menu_Starts_The_Key_Help_Program()
        Using answers As New Dialog_Answers()
            ' Shift+H opens the left menu; the answer clicks its fourth button, which must start
            ' the key help program and keep it running past the wait.
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_004.PerformClick())
            Assert.NotNull(Running_After_Start(Sub() wkApp.Key(Keys.Shift Or Keys.H), "Access_History_Key_Help.exe"))
            Assert.Equal(0, answers.Pending)
        End Using
    End Sub

    ''' <summary>Runs the action and returns the program it started whose command line names wkExe; Nothing when none started.</summary>
    Private Shared Function Started_By(wkAction As Action, wkExe As String) As Process
        ' Keeps the process ids present before the action. A started program is one with a new id
        ' whose command line contains wkExe, and Pump gives it up to 10 seconds to appear.
        Dim wkBefore = Process.GetProcesses().Select(Function(p) p.Id).ToList()
        wkAction()
        Dim wkStarted As Process = Nothing
        Access_History_Started.Pump(Function()
                                        wkStarted = Process.GetProcesses().FirstOrDefault(Function(p) Not wkBefore.Contains(p.Id) AndAlso Command_Line(p).Contains(wkExe))
                                        Return wkStarted IsNot Nothing
                                    End Function)
        Return wkStarted
    End Function

    ''' <summary>
    ''' Runs the action and returns the command line of the program it started from the home, once
    ''' that program is still running a few seconds later (a start that fails ends it within one);
    ''' the program is then ended. Nothing when none started or it ended.
    ''' </summary>
    Private Function Running_After_Start(wkAction As Action, wkExe As String) As String
        Dim wkStarted = Started_By(wkAction, wkExe)
        If wkStarted Is Nothing Then Return Nothing
        Dim wkLine = Command_Line(wkStarted)
        ' Waits up to four seconds for the program to exit. One still running after that is taken
        ' as started properly, then killed and waited for.
        Access_History_Started.Pump(Function() wkStarted.HasExited, 4)
        If wkStarted.HasExited Then Return Nothing
        wkStarted.Kill()
        wkStarted.WaitForExit()
        Return wkLine
    End Function

    ''' <summary>
    ''' Puts a program (the key help) at the given path, runs the action, and returns the command line
    ''' of the program the action started from there, which is then ended.
    ''' </summary>
    Friend Shared Function Command_Of_Started(wkExe_Path As String, wkAction As Action) As String
        ' Copies the key help exe to wkExe_Path, overwriting any file there, and matches the
        ' started program by that file name only.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Access_History_Key_Help.exe"), wkExe_Path, True)
        Dim wkStarted = Started_By(wkAction, Path.GetFileName(wkExe_Path))
        If wkStarted Is Nothing Then Return Nothing
        Dim wkLine = Command_Line(wkStarted)
        wkStarted.Kill()
        Return wkLine
    End Function

    <Fact>
    Public Sub Alt_3_Shows_The_History_In_The_Filer_Or_The_Viewer_As_Option_27_Says()
        ' Option 27 chooses the program: at 0, Alt+3 starts the filer with a Master file on its
        ' command line; at 1, Alt+4 starts the viewer with a Sum_Master one. The option is left at
        ' 1 afterwards.
        dtOption_Select_27 = 0
        Assert.Contains("Master", Running_After_Start(Sub() wkApp.Key(Keys.Alt Or Keys.D3), "Access_History_Filer.exe"))
        dtOption_Select_27 = 1
        Assert.Contains("Sum_Master", Running_After_Start(Sub() wkApp.Key(Keys.Alt Or Keys.D4), "Access_History_View.exe"))
    End Sub

    ''' <summary>
    ''' Writes history files as the watcher does, each of one row of the path, runs the action that
    ''' starts the merge and returns the master's rows once the files are merged.
    ''' </summary>
    Private Function Merged_By(wkAction As Action, wkRow_Path As String, ParamArray wkNames As String()) As String()
        Dim wkFiles = wkNames.Select(Function(n) Path.Combine(wkApp.Home, "History", n)).ToArray()
        For Each wkFile In wkFiles
            ' Each input holds one row for wkRow_Path and a trailer count of 1.
            File.WriteAllText(wkFile, "12/14/2026 10:00:00,F,A,<Created>," & wkRow_Path & vbCrLf & "dtHistory_Ended : 1,0" & vbCrLf)
        Next
        Dim wkMaster = Path.Combine(wkApp.Home, "History", "History_Master.Master")
        wkAction()
        ' Waits up to 60 seconds for every input to be gone and for the master to exist and
        ' mention the path.
        Access_History_Started.Pump(Function() Not wkFiles.Any(Function(f) File.Exists(f)) AndAlso File.Exists(wkMaster) AndAlso File.ReadAllText(wkMaster).Contains(wkRow_Path), 60)
        Assert.DoesNotContain(wkFiles, Function(f) File.Exists(f))
        Return File.ReadAllLines(wkMaster)
    End Function

    <Fact>
    Public Sub Alt_M_Merges_The_History_Files_Into_The_Master()
        Dim wkRow_Path = Path.Combine(wkApp.Watched, "merged.txt")
        ' merged.txt is never created, so the merge writes the row's third field as H.
        Assert.Contains("12/14/2026 10:00:00,F,H,<Created>," & wkRow_Path, Merged_By(Sub() wkApp.Key(Keys.Alt Or Keys.M), wkRow_Path, "History_Master_20261214_100000_01_001.history"))
    End Sub

    <Fact>
    Public Sub Process_Timer_Starts_The_Merge_Once_Option_12_History_Files_Wait()
        ' The timer's private Tick handler is fetched by reflection and invoked the way the timer
        ' would invoke it.
        Dim wkTick = GetType(History_Form).GetMethod("History_Proc_Timer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim wkRow_Path = Path.Combine(wkApp.Watched, "timed.txt")
        ' In File mode the tick starts the merge once dtOption_Select_12 inputs wait. With 3, for
        ' example, the names end _001, _002 and _003.
        dtHistory_Form_Proc_Mode = "File"
        Dim wkRows = Merged_By(Sub() wkTick.Invoke(wkApp.Form, {wkApp.Form, EventArgs.Empty}), wkRow_Path,
                               Enumerable.Range(1, dtOption_Select_12).Select(Function(n) "History_Master_20260101_000000_01_" & n.ToString("000") & ".history").ToArray())
        ' Each input adds one row, so the master holds exactly that many rows for timed.txt,
        ' whatever earlier tests merged for other paths.
        Assert.Equal(dtOption_Select_12, wkRows.Count(Function(l) l.EndsWith(wkRow_Path)))
    End Sub

    <Fact>
    Public Sub Alt_Z_Shows_The_Resource_Status()
        Dim wkText As String = Nothing
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Message_Time_Form)(Sub(f)
                                                             wkText = f.History_Msg_Label.Text
                                                             f.Close()
                                                         End Sub)
            ' The expected label text is Japanese for physical memory usage.
            wkApp.Key(Keys.Alt Or Keys.Z)
        End Using
        Assert.Contains("物理メモリ使用量", wkText)
    End Sub

    <Fact>
    Public Sub Option_111_Adds_The_Debug_Panel_To_The_Right_Menu()
        ' Turning option 111 on adds a seventh button to the menu; the Finally block turns it off
        ' again for the tests after.
        dtOption_Select_111 = 1
        Try
            Right_Menu_Entry_Opens(Of History_Debug_Form)("History_Menu_Button_007")
        Finally
            dtOption_Select_111 = 0
        End Try
    End Sub

    <Fact>
    Public Sub Option_125_Shows_Each_Key_In_The_Key_Display()
        dtOption_Select_125 = 1
        Try
            wkApp.Key(Keys.V)
            ' Single fails unless exactly one key display form is open.
            Dim wkShown = Application.OpenForms.OfType(Of History_Key_Form).Single()
            Assert.Equal("V", wkShown.History_Key_001_Button.Text)
        Finally
            dtOption_Select_125 = 0
        End Try
    End Sub

    <Fact>
    Public Sub Watched_Folders_Are_Added_Moved_Saved_Watched_And_Deleted()
        ' A folder outside the program's folder, reached from the root.
        Dim wkNew = Path.Combine(Path.GetTempPath(), "AccessHistory.Tests.more")
        Directory.CreateDirectory(wkNew)
        Dim wkWatch = Path.Combine(wkApp.Home, "Watcher", "History_Watcher_Master.watch")
        Using answers As New Dialog_Answers()
            ' Alt+2 opens the left menu, and its second button opens the folder list. Add opens
            ' the add form, which picks wkNew with subfolders and closes; the folder list then
            ' comes back for the second answer.
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_002.PerformClick()) _
                   .Answer(Of History_Watcher_Folder_Form)(Sub(f) f.History_Watcher_Folder_Add_Button.PerformClick()) _
                   .Answer(Of History_Watcher_Add_Folder_Form)(Sub(f)
                                                                   ' Ticking subfolders is what later shows up as
                                                                   ' dtWatcher_Sub_Folder,S in the saved file.
                                                                   f.History_Watcher_Folder_Add_Sub_CheckBox.Checked = True
                                                                   Open_Folder(f.History_Watcher_Folder_Add_DirListBox, wkNew)
                                                                   f.History_Watcher_Folder_Add_Button.PerformClick()
                                                                   f.History_Watcher_Folder_Add_Close_Button.PerformClick()
                                                               End Sub) _
                   .Answer(Of History_Watcher_Folder_Form)(Sub(f)
                                                               Dim wkLast = f.History_Watcher_Folder_ListView.Items.Count - 1
                                                               ' The new folder is the last item. It is selected,
                                                               ' given a 32768 buffer and moved up one place, and
                                                               ' Term saves the .watch file.
                                                               f.History_Watcher_Folder_ListView.Items(wkLast).Selected = True
                                                               f.History_Watcher_Buff_32768_RadioButton.Checked = True
                                                               f.History_Watcher_Folder_ListView.Items(wkLast).Selected = True
                                                               f.History_Watcher_Folder_Up_Button.PerformClick()
                                                               f.History_Watcher_Folder_Term_Button.PerformClick()
                                                           End Sub)
            wkApp.Key(Keys.Alt Or Keys.D2)
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkSaved = File.ReadAllText(wkWatch)
        Assert.Contains("dtWatcher_Sub_Folder,S" & vbCrLf & "dtWatcher_File_Mode ,A", wkSaved)
        Assert.Contains("dtWatcher_Buffrt    ,32768" & vbCrLf & "dtWatcher_Path      ," & wkNew, wkSaved)
        ' With the fixture's single folder, one Up puts wkNew first, before Watched.
        Assert.True(wkSaved.IndexOf(wkNew) < wkSaved.IndexOf(wkApp.Watched), "moved up")

        File.WriteAllText(Path.Combine(wkNew, "seen.txt"), "x")
        ' Waits for the running watcher to list a file made in the new folder, which shows the
        ' saved folder is watched without a restart.
        Access_History_Started.Pump(Function() Pending_Paths().Contains(Path.Combine(wkNew, "seen.txt")))
        Assert.Contains(Path.Combine(wkNew, "seen.txt"), Pending_Paths())

        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_002.PerformClick()) _
                   .Answer(Of History_Watcher_Folder_Form)(Sub(f)
                                                               ' After the move up, index 0 is wkNew, so deleting
                                                               ' it removes the added folder.
                                                               f.History_Watcher_Folder_ListView.Items(0).Selected = True
                                                               f.History_Watcher_Folder_Delete_Button.PerformClick()
                                                               f.History_Watcher_Folder_Term_Button.PerformClick()
                                                           End Sub)
            wkApp.Key(Keys.Alt Or Keys.D2)
        End Using
        Assert.DoesNotContain(wkNew, File.ReadAllText(wkWatch))
        ' wkNew lives outside Home, so it is removed here.
        Directory.Delete(wkNew, True)
    End Sub

    <Fact>
    Public Sub Options_Are_Saved_To_The_Registry_And_Used()
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick()) _
                   .Answer(Of History_Option_Watcher_Form)(Sub(f)
                                                               ' The 88_Navy radio button matches colour number 88,
                                                               ' Navy, in the colour list; the assert at the end
                                                               ' expects it as the bar's BackColor.
                                                               f.History_Option_Back_RadioButton_88_Navy.Checked = True
                                                               ' A button is clicked only while its tab page is shown.
                                                               Dim wkPage = f.History_Option_Folder_Icon_03_Button.Parent
                                                               ' Climbs the parents to the TabPage holding the
                                                               ' button, then selects that page.
                                                               While Not TypeOf wkPage Is TabPage
                                                                   wkPage = wkPage.Parent
                                                               End While
                                                               f.History_Option_TabControl.SelectedTab = DirectCast(wkPage, TabPage)
                                                               f.History_Option_Folder_Icon_03_Button.PerformClick()
                                                               f.History_Option_Caution_02_Button.PerformClick()
                                                               f.History_Option_History_View_RadioButton.Checked = True
                                                               f.History_Option_History_Day_NumericUpDown.Value = 20
                                                               f.History_Menu_Term_Button.PerformClick()
                                                           End Sub)
            wkApp.Key(Keys.Alt Or Keys.D2)
            Assert.Equal(0, answers.Pending)
        End Using
        Using wkKey = Registry.CurrentUser.OpenSubKey("Software\Access_History\Access_History_0200\Option_Section")
            ' Option 60 becomes 3 from the third icon button, 64 becomes 2 from the second caution
            ' button, 27 becomes 1 from the viewer radio button and 09 becomes 20 from the day
            ' counter; 63 is expected to read 16.
            Assert.Equal({3, 2, 16, 1, 20}, {"60", "64", "63", "27", "09"}.Select(Function(n) CInt(wkKey.GetValue("dtOption_Select_" & n))).ToArray())
        End Using
        Assert.Equal(Color.Navy, wkApp.Form.BackColor)
    End Sub

    <Fact>
    Public Sub Extension_Table_Pairs_An_Extension_With_Its_Program()
        Dim wkApps = Path.Combine(wkApp.Home, "apps")
        Directory.CreateDirectory(wkApps)
        ' The key help exe, copied as viewer.exe, serves as the program for the new extension.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Access_History_Key_Help.exe"), Path.Combine(wkApps, "viewer.exe"), True)
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_003.PerformClick()) _
                   .Answer(Of History_Option_Extension_Form)(Sub(f)
                                                                 f.History_Ext_Add_Kaku_TextBox.Text = "*.zzq"
                                                                 f.History_Ext_Add_Comment_TextBox.Text = "test"
                                                                 f.History_Ext_Add_Kaku_Button.PerformClick()
                                                                 ' The extension just added is the last entry, at
                                                                 ' Use_Entry - 1.
                                                                 f.History_Ext_ListBox.SelectedIndex = dtExtension_Data_Use_Entry - 1
                                                                 f.History_Ext_App_Add_Button.PerformClick()
                                                                 Open_Folder(f.History_Search_DirListBox, wkApps)
                                                                 f.History_Menu_Exe_FileListBox.SelectedIndex = f.History_Menu_Exe_FileListBox.Items.IndexOf("viewer.exe")
                                                                 f.History_Exe_Update_Button.PerformClick()
                                                                 f.History_Menu_Exe_Term_Button.PerformClick()
                                                             End Sub)
            wkApp.Key(Keys.Alt Or Keys.D2)
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkSaved = File.ReadAllText(Path.Combine(wkApp.Home, "Proc", "Extension_Data.txt"))
        ' The saved path is the folder and the name joined with a backslash, compared as the text
        ' stands.
        Assert.Contains("dtExtension_Kaku    ,*.zzq" & vbCrLf & "dtExtension_Program ,viewer.exe" & vbCrLf & "dtExtension_Path    ," & wkApps & "\viewer.exe", wkSaved)
    End Sub

    <Fact>
    Public Sub Quiet_Hours_Are_Saved_And_Pause_Watching_While_They_Last()
        Dim wkSkip = Path.Combine(wkApp.Home, "Watcher", "History_Watcher_Master.skip")
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_004.PerformClick()) _
                   .Answer(Of History_Option_Deterrence_Form)(Sub(f)
                                                                  ' A daily rule from 30 minutes ago to 30 minutes
                                                                  ' ahead covers now, so saving it pauses watching at
                                                                  ' once.
                                                                  f.History_Deterrence_Day_RadioButton.Checked = True
                                                                  f.History_Deterrence_Form_DateTimePicker.Value = Now.AddMinutes(-30)
                                                                  f.History_Deterrence_To_DateTimePicker.Value = Now.AddMinutes(30)
                                                                  f.History_Deterrence_Add_Button.PerformClick()
                                                                  f.History_Menu_Term_Button.PerformClick()
                                                              End Sub)
            wkApp.Key(Keys.Alt Or Keys.D2)
            Assert.Equal(0, answers.Pending)
        End Using
        ' The skip file records S_Type 0 for this daily rule.
        Assert.Contains("dtWatcher_S_Type    ,0", File.ReadAllText(wkSkip))
        Assert.Equal("Skip", dtWatcher_Time_Check)
        Assert.Equal("Ended", dtWatcher_Proc_Request)

        ' Removes the first listed rule. As it is the only rule, the skip file is deleted and
        ' watching resumes.
        Dim wkRemove_Rule = Sub()
                                Using answers As New Dialog_Answers()
                                    answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_004.PerformClick()) _
                                           .Answer(Of History_Option_Deterrence_Form)(Sub(f)
                                                                                          f.History_Deterrence_ListView.Items(0).Selected = True
                                                                                          f.History_Deterrence_Delete_Button.PerformClick()
                                                                                          f.History_Menu_Term_Button.PerformClick()
                                                                                      End Sub)
                                    wkApp.Key(Keys.Alt Or Keys.D2)
                                End Using
                            End Sub
        wkRemove_Rule()
        Assert.False(File.Exists(wkSkip))
        Assert.Equal("Start", dtWatcher_Proc_Request)

        ' A weekly rule that runs past midnight pauses the morning after its day.
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) f.History_Menu_Button_004.PerformClick()) _
                   .Answer(Of History_Option_Deterrence_Form)(Sub(f)
                                                                  f.History_Deterrence_Week_RadioButton.Checked = True
                                                                  ' The combo's index is set to yesterday's DayOfWeek
                                                                  ' number, with Sunday as 0.
                                                                  f.History_Deterrence_Week_ComboBox.SelectedIndex = Now.AddDays(-1).DayOfWeek
                                                                  ' The rule starts at 23:59:59 (86399 s) and ends at
                                                                  ' 23:59:58 (86398 s). An end before the start makes
                                                                  ' yesterday's rule run past midnight and reach
                                                                  ' almost to the end of today.
                                                                  f.History_Deterrence_Form_DateTimePicker.Value = Today.AddSeconds(86399)
                                                                  f.History_Deterrence_To_DateTimePicker.Value = Today.AddSeconds(86398)
                                                                  f.History_Deterrence_Add_Button.PerformClick()
                                                                  f.History_Menu_Term_Button.PerformClick()
                                                              End Sub)
            wkApp.Key(Keys.Alt Or Keys.D2)
            Assert.Equal(0, answers.Pending)
        End Using
        Assert.Equal("Skip", dtWatcher_Time_Check)
        ' The weekly rule is removed too, so the tests after find no rule.
        wkRemove_Rule()
    End Sub

    <Fact>
    Public Sub Aggregate_Menu_Writes_The_Param_File_And_Starts_The_Aggregate_Viewer()
        Dim wkMaster = Path.Combine(wkApp.Home, "History", "History_Aggregate_Master_202612.Master_Aggregate")
        ' An empty December 2026 aggregate master gives the menu a file to offer. Choosing index 1
        ' and pressing the run button must write its path into the param file.
        File.WriteAllText(wkMaster, "")
        Dim wkLine As String
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Menu_Form)(Sub(f)
                                                               f.dtHistory_Aggregate_ComboBox.SelectedIndex = 1
                                                               f.dtHistory_Aggregate_Proc_Button.PerformClick()
                                                           End Sub)
            ' Alt+X opens the aggregate menu, and the viewer it starts must still be running after
            ' the wait.
            wkLine = Running_After_Start(Sub() wkApp.Key(Keys.Alt Or Keys.X), "Access_History_Aggregate_View.exe")
        End Using
        Assert.NotNull(wkLine)
        ' The dot before Master_Aggregate is escaped so the pattern matches only that extension.
        Assert.Matches("dtAggregate_Path    ,.*History_Aggregate_Master_202612\.Master_Aggregate", File.ReadAllText(Path.Combine(wkApp.Home, "Proc", "Access_History_Aggregate_Proc.Param")))
        File.Delete(wkMaster)
    End Sub

    <Fact>
    Public Sub F1_Hides_And_Shows_The_Bar()
        ' Two presses return the bar to how it was, so the test holds whether the bar starts shown
        ' or hidden.
        Dim wkShown = wkApp.Form.Visible
        wkApp.Key(Keys.F1)
        Assert.NotEqual(wkShown, wkApp.Form.Visible)
        wkApp.Key(Keys.F1)
        Assert.Equal(wkShown, wkApp.Form.Visible)
    End Sub

    Private Sub Right_Menu_Entry_Opens(Of T As Form)(wkButton As String)
        Using answers As New Dialog_Answers()
            ' Controls.Find with True searches nested containers, and the first match is clicked.
            ' The form of type T is closed as it shows, and the Pending of 0 requires that it did
            ' show.
            answers.Answer(Of History_Left_Menu_Form)(Sub(f) DirectCast(f.Controls.Find(wkButton, True)(0), Button).PerformClick()) _
                   .Answer(Of T)(Sub(f) f.Close())
            wkApp.Key(Keys.Alt Or Keys.D2)
            Assert.Equal(0, answers.Pending)
        End Using
    End Sub

    <Fact>
    Public Sub Right_Menu_Opens_Each_Option_Screen()
        ' Buttons 001 to 004 open the watcher options, the folder list, the extension table and
        ' the quiet hours form.
        Right_Menu_Entry_Opens(Of History_Option_Watcher_Form)("History_Menu_Button_001")
        Right_Menu_Entry_Opens(Of History_Watcher_Folder_Form)("History_Menu_Button_002")
        Right_Menu_Entry_Opens(Of History_Option_Extension_Form)("History_Menu_Button_003")
        Right_Menu_Entry_Opens(Of History_Option_Deterrence_Form)("History_Menu_Button_004")
    End Sub
End Class
