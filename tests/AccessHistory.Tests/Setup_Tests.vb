Imports System.IO
Imports Microsoft.Win32
Imports Access_History_setup
Imports Access_History_setup.History_Module_Table
Imports Access_History_setup.History_Module_Registry_Process

''' <summary>
''' The setup program (008) through its own forms, in the scratch registry of test.runsettings. The
''' test host's own folder is not writable, so the data folders' names are pointed at a scratch
''' folder below the tests' output; the program still joins them to its exe folder as it always does.
''' </summary>
Public Class Setup_Tests

    ''' <summary>
    ''' The scratch home lies below the tests' output, and each test starts with it removed.
    ''' </summary>
    Private Shared ReadOnly dcHome As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "setup_home")
    ''' <summary>
    ''' This is the per-user key of the desktop background menu entry; the trial install test reads
    ''' the default value of its Command subkey.
    ''' </summary>
    Private Shared ReadOnly dcShell As String = "Software\Classes\DesktopBackground\shell\[Access_History]の起動"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. DeleteSubKeyTree
    ''' with False raises no error when the key is already missing.
    ''' </summary>
    Public Sub New()
        ' Install, cancel and uninstall end with Application.Exit, whose quit message would end the
        ' next dialog at once: it is taken off the queue here.
        Application.DoEvents()
        Registry.CurrentUser.DeleteSubKeyTree("Software\Access_History", False)
        Registry.CurrentUser.DeleteSubKeyTree(dcShell, False)
        If Directory.Exists(dcHome) Then Directory.Delete(dcHome, True)
        ' Sixteen "\.." steps precede dcHome in each of the five folder names the program joins to
        ' its exe folder. The start test checks that all five folders appear under dcHome.
        Dim wkUp = String.Concat(Enumerable.Repeat("\..", 16))
        dcProgram_Proc_Dir = wkUp & dcHome & "\Proc"
        dcProgram_Temp_Dir = wkUp & dcHome & "\Temp"
        dcProgram_Watcher_Dir = wkUp & dcHome & "\Watcher"
        dcProgram_History_Dir = wkUp & dcHome & "\History"
        dcProgram_View_Dir = wkUp & dcHome & "\Save"
    End Sub

    ''' <summary>Writes the state an install leaves, through the program's own save routines.</summary>
    Friend Shared Sub Save_State(wkFlag As Integer)
        Folder_Friend_Module_Table_Sub_First_Initilaize()
        History_Module_Registry_Initilaize()
        ' Copying the program's own version, revision and key numbers makes the registry gate find
        ' them matching; the gate test shows that a key number one off gives SETUP with mode
        ' VERSION.
        dcProgram_Reg_Version = dcProgram_Version
        dcProgram_Reg_Revision = dcProgram_Revision
        dcProgram_Reg_Key_Version = dcProgram_key_Version
        dcProgram_Reg_Key_Number = dcProgram_key_Number
        ' Flag 1 saves the state Status reads back as "SETUP END", and flag 0 the state it reads
        ' as "LICENSE".
        dtOption_Select_00 = wkFlag
        dtOption_Select_18 = wkFlag
        dtOption_Select_19 = wkFlag
        History_Module_Registry_Sub_Version_Save()
        History_Module_Registry_Sub_Registry_Save()
        History_Module_Registry_Sub_Registry_Color_Save()
        History_Module_Registry_Sub_Registry_Count_Save()
    End Sub

    ''' <summary>
    ''' Re-reads the settings from the registry and returns the status that read leaves in
    ''' dcProgram_key_Status.
    ''' </summary>
    Private Shared Function Status() As String
        History_Module_Registry_Initilaize()
        Return dcProgram_key_Status
    End Function

    <Fact>
    Public Sub Start_Creates_The_Data_Folders_And_Shows_The_Version()
        Using form As New History_Setup_Main_Form()
            form.Show()
            For Each wkName In {"Proc", "Temp", "Watcher", "History", "Save"}
                Assert.True(Directory.Exists(Path.Combine(dcHome, wkName)), wkName)
            Next
            ' The "02 - 00" matches dcProgram_Version, which the gate test sets to "03" only
            ' inside its Try and restores in Finally.
            Assert.Contains("Setup Version 02 - 00", form.History_Main_Version_Label.Text)
            Assert.True(form.History_Install_Button.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Start_After_A_Trial_Install_Warns_And_Disables_Install()
        ' A trial state makes the start show one OK message; once that message is answered,
        ' install is off and uninstall is on.
        Save_State(0)
        Using answers As New Dialog_Answers(), form As New History_Setup_Main_Form()
            answers.Answer(Of History_Messge_OK_Form)(Sub(f) f.Folder_Friend_Msg_OK_Button.PerformClick())
            form.Show()
            Assert.Equal(0, answers.Pending)
            Assert.False(form.History_Install_Button.Enabled)
            Assert.True(form.History_Un_Install_Button.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Licence_Dialog_Refuses_A_Wrong_Key_And_Stays()
        Folder_Friend_Module_Table_Sub_First_Initilaize()
        Using form As New History_SetUp_Form()
            form.Show()
            ' A key the program refuses leaves the status PASSWORD, keeps the dialog open, clears
            ' the third box and sets none of the three flags.
            form.Setup_Password_Textbox_000.Text = "0000"
            form.Setup_Password_Textbox_001.Text = "0000"
            form.Setup_Password_Textbox_002.Text = "111111"
            form.Setup_登録_Button.PerformClick()
            Assert.Equal("PASSWORD", dcProgram_key_Status)
            Assert.True(form.Visible)
            Assert.Equal("", form.Setup_Password_Textbox_002.Text)
            Assert.Equal(0, dtOption_Select_00 + dtOption_Select_18 + dtOption_Select_19)
        End Using
    End Sub

    <Fact>
    Public Sub Trial_Install_Saves_The_Licence_State_And_Registers_The_Desktop_Entry()
        Using answers As New Dialog_Answers(), form As New History_Setup_Main_Form()
            ' The answers follow the order the install shows its dialogs: trial in the licence
            ' dialog, OK on the message, then setup in the shortcut dialog with its checkbox as it
            ' opens, which the assert below shows registers the entry.
            answers.Answer(Of History_SetUp_Form)(Sub(f) f.Setup_試用_Button.PerformClick()) _
                   .Answer(Of History_Messge_OK_Form)(Sub(f) f.Folder_Friend_Msg_OK_Button.PerformClick()) _
                   .Answer(Of History_Menu_Shortcut_Form)(Sub(f) f.Friend_Menu_Shortcut_Setup_Button.PerformClick())
            form.Show()
            form.History_Install_Button.PerformClick()
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkExe_Dir = Path.GetDirectoryName(Environment.GetCommandLineArgs()(0))
        ' Clearing the home first makes the value asserted below come from the registry read
        ' inside Status, not from the install just run.
        dtOption_Home_Dir = ""
        Assert.Equal("LICENSE", Status())
        Assert.Equal(wkExe_Dir, dtOption_Home_Dir)
        Using wkKey = Registry.CurrentUser.OpenSubKey(dcShell & "\Command")
            ' The default value of the Command key must be the quoted path of Access_History.exe
            ' in the test host's folder.
            Assert.Equal("""" & wkExe_Dir & "\Access_History.exe""", wkKey.GetValue(""))
        End Using
    End Sub

    <Fact>
    Public Sub Shortcut_Left_Unchecked_Registers_No_Desktop_Entry()
        Using form As New History_Menu_Shortcut_Form()
            form.Show()
            ' Setup with the box checked writes the entry, cancel keeps it, and setup with the box
            ' unchecked removes it.
            form.Friend_Shortcut_DesktopBackground_CheckBox.Checked = True
            form.Friend_Menu_Shortcut_Setup_Button.PerformClick()
        End Using
        ' Cancel leaves the registered entry as it was.
        Using form As New History_Menu_Shortcut_Form()
            form.Show()
            form.Friend_Menu_Shortcut_Cancel_Button.PerformClick()
        End Using
        Assert.NotNull(Registry.CurrentUser.OpenSubKey(dcShell))
        Using form As New History_Menu_Shortcut_Form()
            form.Show()
            form.Friend_Shortcut_DesktopBackground_CheckBox.Checked = False
            form.Friend_Menu_Shortcut_Setup_Button.PerformClick()
        End Using
        Assert.Null(Registry.CurrentUser.OpenSubKey(dcShell))
    End Sub

    <Fact>
    Public Sub Cancel_In_The_Licence_Dialog_Saves_Nothing()
        Using answers As New Dialog_Answers(), form As New History_Setup_Main_Form()
            answers.Answer(Of History_SetUp_Form)(Sub(f) f.Setup_キャンセル_Button.PerformClick()) _
                   .Answer(Of History_Messge_OK_Form)(Sub(f) f.Folder_Friend_Msg_OK_Button.PerformClick())
            form.Show()
            form.History_Install_Button.PerformClick()
            Assert.Equal(0, answers.Pending)
        End Using
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Access_History"))
        Assert.Null(Registry.CurrentUser.OpenSubKey(dcShell))
    End Sub

    <Fact>
    Public Sub Uninstall_Removes_The_Folders_The_Settings_And_The_Desktop_Entry()
        ' The trial state makes the start show its warning, answered by the first OK as in the
        ' trial start test; the contract dialog and a second OK follow the uninstall click.
        Save_State(0)
        Registry.CurrentUser.CreateSubKey(dcShell & "\Command").Close()
        Using answers As New Dialog_Answers(), form As New History_Setup_Main_Form()
            answers.Answer(Of History_Messge_OK_Form)(Sub(f) f.Folder_Friend_Msg_OK_Button.PerformClick()) _
                   .Answer(Of History_End_Contract_Form)(Sub(f) f.History_End_Contract_OK_Button.PerformClick()) _
                   .Answer(Of History_Messge_OK_Form)(Sub(f) f.Folder_Friend_Msg_OK_Button.PerformClick())
            form.Show()
            ' A file left in History shows that the uninstall removes folders that are not empty.
            File.WriteAllText(Path.Combine(dcHome, "History", "a.history"), "x")
            form.History_Un_Install_Button.PerformClick()
            Assert.Equal(0, answers.Pending)
        End Using
        Assert.Empty(Directory.GetDirectories(dcHome))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Access_History"))
        Assert.Null(Registry.CurrentUser.OpenSubKey(dcShell))
    End Sub

    <Fact>
    Public Sub Registry_Gate_Gives_Setup_Version_Setup_End_Or_Licence()
        Folder_Friend_Module_Table_Sub_First_Initilaize()
        ' With nothing saved, the gate gives SETUP with mode NOTHING.
        Assert.Equal("SETUP", Status())
        Assert.Equal("NOTHING", dcProgram_Reg_Mode)

        Save_State(1)
        Assert.Equal("SETUP END", Status())

        Save_State(0)
        Assert.Equal("LICENSE", Status())

        ' A key number one off the program's own gives SETUP with mode VERSION, and so does a
        ' program version that differs from the saved one.
        dcProgram_Reg_Key_Number = dcProgram_key_Number + 1
        History_Module_Registry_Sub_Version_Save()
        Assert.Equal("SETUP", Status())
        Assert.Equal("VERSION", dcProgram_Reg_Mode)

        Save_State(1)
        dcProgram_Version = "03"
        Try
            Assert.Equal("SETUP", Status())
            Assert.Equal("VERSION", dcProgram_Reg_Mode)
        Finally
            ' dcProgram_Version is shared with later tests, and the start test expects "02" on its
            ' label.
            dcProgram_Version = "02"
        End Try
    End Sub
End Class
