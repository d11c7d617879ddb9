Imports System.IO
Imports Access_History_Aggregate_View
Imports Access_History_Aggregate_View.History_Module_Table
Imports Access_History.History_Module_Dir_Process
Imports Access_History.History_Module_Folder_Check
Imports Access_History.History_Module_Aggregate_Param

''' <summary>
''' Starts the aggregate viewer (006) once, behind the registered state, on the month's aggregate
''' that the Param file names. Like the history viewer, its home is the test host's folder.
''' </summary>
Public Class Aggregate_View_Started
    Implements IDisposable

    ''' <summary>
    ''' Every fixture uses the test host's folder as its home, and Dispose removes its data folders
    ''' again.
    ''' </summary>
    Public ReadOnly Home As String = Test_Host_Home
    Public ReadOnly Master As String
    Public ReadOnly Form As History_Aggregate_View_Form
    ''' <summary>
    ''' The row count is taken right after the start, before any test changes the grid.
    ''' </summary>
    Public ReadOnly Shown_Rows As Integer

    Public Sub New()
        ' The parameterless constructor is the one xUnit calls for a fixture; it runs no prepare
        ' step.
        Me.New(Nothing)
    End Sub

    ''' <summary>wkPrepare, given the master's path, may write other rows into it and another extension table before the start.</summary>
    Protected Sub New(wkPrepare As Action(Of String))
        Start_In_A_Clean_Home(Home)
        Directory.CreateDirectory(Path.Combine(Home, "History"))
        Directory.CreateDirectory(Path.Combine(Home, "Proc"))
        ' kept.txt and notes.log exist, but "gone, old.txt" is never created.
        File.WriteAllText(Path.Combine(Home, "History", "kept.txt"), "")
        File.WriteAllText(Path.Combine(Home, "notes.log"), "")
        ' The extension table names the programs that open .log and .zip files.
        Write_Extension_Data(Home, ("*.log", "log_viewer.exe"), ("*.zip", "zip.exe"))
        Master = Path.Combine(Home, "History", "History_Aggregate_Master_" & Format(Now, "yyyyMM") & ".Master_Aggregate")
        ' The three rows name kept.txt (status A), "gone, old.txt" and notes.log (both H). The
        ' second path is quoted because it holds a comma. Field 13 is the path and field 15 the
        ' extension.
        File.WriteAllText(Master,
            "0,0,12/01/2026 10:00:00,3,2,1,0,0,F,D,A, ,<Created>," & Path.Combine(Home, "History", "kept.txt") & ",,.txt" & vbCrLf &
            "0,0,12/01/2026 10:07:00,1,0,0,1,0,F,D,H, ,<Deleted>,""" & Path.Combine(Home, "gone, old.txt") & """,,.txt" & vbCrLf &
            "0,0,12/01/2026 10:08:00,1,1,0,0,0,F,D,H, ,<Changed>," & Path.Combine(Home, "notes.log") & ",,.log" & vbCrLf)
        ' The prepare step runs after the default master is written, so it can overwrite that
        ' master and the extension table.
        wkPrepare?.Invoke(Master)
        ' The Param is written by Access_History's own aggregate menu code, for the master its list finds.
        Access_History.History_Module_Table.dcProgram_Home_Dir = Home
        History_Module_Dir_Program_Dir_Proc()
        History_Module_History_Folder_Aggregate_Master()
        Access_History.History_Module_Table.dcProgram_Histry_Aggregate_Mode = "Aggregate"
        Access_History.History_Module_Table.dcProgram_Histry_Aggregate_Menu = "Aggregate"
        Access_History.History_Module_Table.dcProgram_Histry_Aggregate_Type = "Menu"
        ' Index 0 needs at least one aggregate in the folder list, which the master written above
        ' supplies.
        Access_History.History_Module_Table.dcProgram_Histry_Aggregate_Path = Access_History.History_Module_Table.dtAggregate_Folder(0).Path
        History_Module_Aggregate_Param_Write()
        ' Each fixture starts a new viewer, as a new run of the program would.
        Global.Access_History_Aggregate_View.My.MyProject.Forms.History_Aggregate_View_Form = Nothing
        Form = Global.Access_History_Aggregate_View.My.MyProject.Forms.History_Aggregate_View_Form
        Form.Show()
        ' The viewer reads the file on its menu timer's first tick, after the start.
        Access_History_Started.Pump(Function() Form.History_Aggregate_DataGridView.Rows.Count > 0)
        Shown_Rows = Form.History_Aggregate_DataGridView.Rows.Count
    End Sub

    Public Sub Key(wkKeys As Keys)
        ' The key handler is called by name with the key and modifiers combined, as in Shift Or D.
        Run_Handler(Form, "History_Form_KeyDown", Form, New KeyEventArgs(wkKeys))
    End Sub

    ''' <summary>The paths in the grid, as the user sees them.</summary>
    Public Function Shown_Paths() As String()
        Return Form.History_Aggregate_DataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("viColumn_Path").Value)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The tray icon is hidden as well as the form, so no icon is left behind once the fixture
        ' ends.
        Form.Hide()
        Form.History_Aggregate_NotifyIcon.Visible = False
        Remove_Data_Folders(Home)
    End Sub
End Class

''' <summary>
''' xUnit shares one fixture across all the tests of a class, and each class gets its own. Tests
''' that change the shown rows or end the viewer therefore sit in separate classes.
''' </summary>
Public Class Aggregate_View_Tests
    Implements IClassFixture(Of Aggregate_View_Started)

    Private ReadOnly wkView As Aggregate_View_Started

    Public Sub New(wkStarted As Aggregate_View_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub Start_Shows_The_Aggregate_The_Param_File_Names()
        Assert.Equal(3, wkView.Shown_Rows)
        ' The stored master path may use backslashes, so they are turned into the platform's
        ' separator before the comparison.
        Assert.Equal(wkView.Master, dtHistory_Aggregate_Master_Path.Replace("\"c, Path.DirectorySeparatorChar))
    End Sub

    ''' <summary>The grid row that shows the path; the grid is rebuilt after each change.</summary>
    Private Function Row_Of(wkPath As String) As DataGridViewRow
        ' First throws when no row shows the path; after each key the row must be looked up again,
        ' because the grid is rebuilt.
        Return wkView.Form.History_Aggregate_DataGridView.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("viColumn_Path").Value) = wkPath)
    End Function

    <Fact>
    Public Sub Selected_Rows_Are_Marked_Deleted_And_Restored()
        Dim wkKept = Path.Combine(wkView.Home, "History", "kept.txt")
        Dim wkWas = Row_Of(wkKept).Cells("viColumn_Status_Char").Value
        ' Only the kept row is selected, so Shift+D marks that row alone.
        wkView.Form.History_Aggregate_DataGridView.ClearSelection()
        Row_Of(wkKept).Selected = True
        wkView.Key(Keys.Shift Or Keys.D)
        Assert.Equal("D", Row_Of(wkKept).Cells("viColumn_Status_Char").Value)
        ' The row is selected again because the rebuild after Shift+D drops the earlier selection.
        Row_Of(wkKept).Selected = True
        wkView.Key(Keys.Shift Or Keys.R)
        Assert.Equal(wkWas, Row_Of(wkKept).Cells("viColumn_Status_Char").Value)
    End Sub

    <Fact>
    Public Sub The_Months_Master_Is_Saved_As_A_Save_Aggregate()
        Using answers As New Dialog_Answers()
            ' The left menu is answered with its first button, which Alt+U opens.
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick())
            wkView.Key(Keys.Alt Or Keys.U)
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkSaved = Directory.GetFiles(Path.Combine(wkView.Home, "History"), "History_Aggregate_Save_*.Save_Aggregate").Single()
        ' Only the two .txt rows are counted, kept.txt and "gone, old.txt"; the .log row does not
        ' match.
        Assert.Equal(2, File.ReadAllLines(wkSaved).Count(Function(l) l.Contains(".txt")))
        ' The path that holds a comma comes back whole.
        Assert.Contains(Path.Combine(wkView.Home, "gone, old.txt"), Csv_Rows(wkSaved).Select(Function(f) f(13)))
    End Sub
End Class

''' <summary>Held rows, erasing and re-reading, on a viewer of its own.</summary>
Public Class Aggregate_View_Edit_Tests
    Implements IClassFixture(Of Aggregate_View_Started)

    Private ReadOnly wkView As Aggregate_View_Started

    Public Sub New(wkStarted As Aggregate_View_Started)
        wkView = wkStarted
    End Sub

    Private Function Status_Of(wkName As String) As Object
        ' FirstOrDefault with ?. returns Nothing when no shown path ends with the name, which is
        ' how an erased row is detected.
        Dim wkRow = wkView.Form.History_Aggregate_DataGridView.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("viColumn_Path").Value).EndsWith(wkName))
        Return wkRow?.Cells("viColumn_Status_Char").Value
    End Function

    <Fact>
    Public Sub Held_Rows_Are_Marked_Restored_Erased_And_Read_Back_And_The_Log_Written()
        ' Shift+H marks held rows D and Shift+J sets them back to H. Shift+H then Shift+E drops
        ' the row from the grid, and Shift+N reads the file again, where the row is still held.
        wkView.Key(Keys.Shift Or Keys.H)
        Assert.Equal("D", Status_Of("gone, old.txt"))
        wkView.Key(Keys.Shift Or Keys.J)
        Assert.Equal("H", Status_Of("gone, old.txt"))
        wkView.Key(Keys.Shift Or Keys.H)
        wkView.Key(Keys.Shift Or Keys.E)
        Assert.Null(Status_Of("gone, old.txt"))
        wkView.Key(Keys.Shift Or Keys.N)
        ' The re-read row appears only after pumping, so the check waits for it.
        Access_History_Started.Pump(Function() Status_Of("gone, old.txt") IsNot Nothing)
        Assert.Equal("H", Status_Of("gone, old.txt"))
        wkView.Key(Keys.Shift Or Keys.V)
        ' Shift+V must leave a temp log file behind.
        Assert.True(File.Exists(dcProgram_Temp_Log_Path))
    End Sub
    <Fact>
    Public Sub Alt_E_Keeps_The_Months_Master_And_Alt_Z_Shows_The_Resources()
        ' Alt+E must leave the month's master in place, unlike a saved aggregate, which
        ' A_Saved_Aggregate_Is_Overwritten_And_Then_Deleted shows being deleted.
        wkView.Key(Keys.Alt Or Keys.E)
        Assert.True(File.Exists(wkView.Master))
        Dim wkText As String = Nothing
        Using answers As New Dialog_Answers()
            ' The message form's label is read, and then the form is closed so the key handler can
            ' return.
            answers.Answer(Of History_Message_Time_Form)(Sub(f)
                                                             wkText = f.History_Msg_Label.Text
                                                             f.Close()
                                                         End Sub)
            wkView.Key(Keys.Alt Or Keys.Z)
        End Using
        Assert.Contains("物理メモリ使用量", wkText)
    End Sub
    <Fact>
    Public Sub A_Document_Row_Opens_With_Explorer()
        Dim wkGrid = wkView.Form.History_Aggregate_DataGridView
        Dim wkKept = Path.Combine(wkView.Home, "History", "kept.txt")
        Dim wkRow = wkGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("viColumn_Path").Value) = wkKept).Index
        ' The .txt row has no entry in the extension table, so the click must start EXPLORER.EXE
        ' from the current directory with the path on its command line.
        Dim wkLine = Access_History_Tests.Command_Of_Started(Path.Combine(Environment.CurrentDirectory, "EXPLORER.EXE"),
            Sub() Run_Handler(wkView.Form, "History_Aggregate_DataGridView_CellContentClick", wkGrid, New DataGridViewCellEventArgs(wkGrid.Columns("viColumn_Button").Index, wkRow)))
        Assert.Contains(wkKept, wkLine)
    End Sub
    <Fact>
    Public Sub The_Window_Buttons_Collapse_Hide_To_The_Tray_And_Cycle_The_Size()
        Dim wkForm = wkView.Form
        Dim wkFull = wkForm.Height
        ' Alt+L pressed twice must collapse the form and then restore its full height.
        wkView.Key(Keys.Alt Or Keys.L)
        Assert.True(wkForm.Height < wkFull, "collapsed to the strip")
        wkView.Key(Keys.Alt Or Keys.L)
        Assert.Equal(wkFull, wkForm.Height)
        ' Alt+Q hides the form, and a click on the tray icon shows it again.
        wkView.Key(Keys.Alt Or Keys.Q)
        Assert.False(wkForm.Visible)
        Run_Handler(wkForm, "History_Aggregate_NotifyIcon_Click", wkForm, EventArgs.Empty)
        Assert.True(wkForm.Visible)
        Dim wkSizes As New List(Of Size)
        ' Alt+M pressed three times must give at least two different sizes.
        For wkTime = 1 To 3
            wkView.Key(Keys.Alt Or Keys.M)
            wkSizes.Add(wkForm.Size)
        Next
        Assert.True(wkSizes.Distinct().Count() >= 2, "the size changes as the button cycles")
    End Sub
    <Fact>
    Public Sub A_Row_Opens_With_The_Program_Its_Extension_Names()
        Dim wkGrid = wkView.Form.History_Aggregate_DataGridView
        Dim wkLog = Path.Combine(wkView.Home, "notes.log")
        Dim wkRow = wkGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("viColumn_Path").Value) = wkLog).Index
        ' notes.log has the extension .log, which the table maps to log_viewer.exe in the home
        ' folder.
        Dim wkLine = Access_History_Tests.Command_Of_Started(Path.Combine(wkView.Home, "log_viewer.exe"),
            Sub() Run_Handler(wkView.Form, "History_Aggregate_DataGridView_CellContentClick", wkGrid, New DataGridViewCellEventArgs(wkGrid.Columns("viColumn_Button").Index, wkRow)))
        Assert.Contains(wkLog, wkLine)
    End Sub
End Class

''' <summary>The search replaces the rows shown, so it runs on a viewer of its own.</summary>
Public Class Aggregate_View_Search_Tests
    Implements IClassFixture(Of Aggregate_View_Started)

    Private ReadOnly wkView As Aggregate_View_Started

    Public Sub New(wkStarted As Aggregate_View_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub Searching_By_Folder_Keeps_Only_The_Rows_Under_It()
        Dim wkFolder = Path.Combine(wkView.Home, "History")
        Dim wkGrid = wkView.Form.History_Aggregate_DataGridView
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Select_Folder_Form)(Sub(f)
                                                              ' Only kept.txt lies under History; the other two
                                                              ' paths are directly in the home folder.
                                                              Open_Folder(f.History_Select_Folder_DirListBox, Path.Combine(wkView.Home, "History"))
                                                              f.History_Folder_Select_Button.PerformClick()
                                                          End Sub)
            wkView.Key(Keys.Alt Or Keys.D4)
            Access_History_Started.Pump(Function() answers.Pending = 0 AndAlso wkGrid.Rows.Count = 1)
        End Using
        Assert.Equal({Path.Combine(wkFolder, "kept.txt")}, wkView.Shown_Paths())
    End Sub
    <Fact>
    Public Sub An_Aggregate_Chosen_From_The_List_Is_Shown()
        Dim wkSave = Path.Combine(wkView.Home, "History", "History_Aggregate_Save_202611_20261130_120000.Save_Aggregate")
        ' A save file named for another month holds one row, so showing it leaves exactly one grid
        ' row.
        File.WriteAllText(wkSave, "0,0,11/30/2026 10:00:00,1,1,0,0,0,F,D,A, ,<Changed>," & Path.Combine(wkView.Home, "History", "kept.txt") & ",,.txt" & vbCrLf)
        Dim wkCombo = wkView.Form.History_Aggregate_ComboBox
        ' Alt+3 fills the combo box with the aggregate list, and choosing the save file there
        ' loads it.
        wkView.Key(Keys.Alt Or Keys.D3)
        Access_History_Started.Pump(Function() wkCombo.Items.Cast(Of Object).Any(Function(o) CStr(o).Contains("Save_Aggregate")))
        wkCombo.SelectedIndex = wkCombo.Items.Cast(Of Object).ToList().FindIndex(Function(o) CStr(o).Contains("Save_Aggregate"))
        Access_History_Started.Pump(Function() dtHistory_Aggregate_Master_Path.EndsWith(".Save_Aggregate"))
        Assert.EndsWith("History_Aggregate_Save_202611_20261130_120000.Save_Aggregate", dtHistory_Aggregate_Master_Path)
        Assert.Equal(1, wkView.Form.History_Aggregate_DataGridView.Rows.Count)
    End Sub
    <Fact>
    Public Sub A_Saved_Aggregate_Is_Overwritten_And_Then_Deleted()
        Dim wkSave = Path.Combine(wkView.Home, "History", "History_Aggregate_Save_202610_20261031_120000.Save_Aggregate")
        File.WriteAllText(wkSave, "0,0,10/31/2026 10:00:00,1,1,0,0,0,F,D,A, ,<Changed>," & Path.Combine(wkView.Home, "History", "kept.txt") & ",,.txt" & vbCrLf)
        Dim wkCombo = wkView.Form.History_Aggregate_ComboBox
        wkView.Key(Keys.Alt Or Keys.D3)
        Access_History_Started.Pump(Function() wkCombo.Items.Cast(Of Object).Any(Function(o) CStr(o).Contains("20261031")))
        wkCombo.SelectedIndex = wkCombo.Items.Cast(Of Object).ToList().FindIndex(Function(o) CStr(o).Contains("20261031"))
        Access_History_Started.Pump(Function() dtHistory_Aggregate_Master_Path.EndsWith("20261031_120000.Save_Aggregate"))
        ' The save is emptied, so the kept.txt found in it afterwards must come from Alt+U writing
        ' out the shown rows.
        File.WriteAllText(wkSave, "")
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick())
            wkView.Key(Keys.Alt Or Keys.U)
            Assert.Equal(0, answers.Pending)
        End Using
        Assert.Contains("kept.txt", File.ReadAllText(wkSave))
        ' On a saved aggregate, Alt+E deletes the file.
        wkView.Key(Keys.Alt Or Keys.E)
        Assert.False(File.Exists(wkSave))
    End Sub
End Class

''' <summary>Closing ends the viewer, so it has a viewer of its own.</summary>
Public Class Aggregate_View_Exit_Tests
    Implements IClassFixture(Of Aggregate_View_Started)

    Private ReadOnly wkView As Aggregate_View_Started

    Public Sub New(wkStarted As Aggregate_View_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub Closing_Deletes_The_Temp_Copies_And_Writes_The_Log()
        Dim wkHistory = Path.Combine(wkView.Home, "History")
        ' The viewer makes temp copies at start, and Alt+T must remove them when it closes.
        Assert.NotEmpty(Directory.GetFiles(wkHistory, "*.Temp_Aggregate"))
        wkView.Key(Keys.Alt Or Keys.T)
        Assert.Empty(Directory.GetFiles(wkHistory, "*.Temp_Aggregate"))
        Assert.True(File.Exists(dcProgram_Temp_Log_Path))
    End Sub
End Class

''' <summary>The file and extension searches, on a viewer of their own.</summary>
Public Class Aggregate_View_Find_Tests
    Implements IClassFixture(Of Aggregate_View_Started)

    Private ReadOnly wkView As Aggregate_View_Started

    Public Sub New(wkStarted As Aggregate_View_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub Searching_By_Extension_And_By_File_Keep_Only_Their_Rows()
        Dim wkLog = Path.Combine(wkView.Home, "notes.log")
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Select_Extension_Form)(Sub(f)
                                                                 ' The extension is typed, added to the list and then
                                                                 ' chosen as the search.
                                                                 f.History_Select_Extension_TextBox.Text = "*.log"
                                                                 f.History_Select_Extension_Add_Button.PerformClick()
                                                                 f.History_Select_Extension_Button.PerformClick()
                                                             End Sub)
            wkView.Key(Keys.Alt Or Keys.D6)
            Access_History_Started.Pump(Function() answers.Pending = 0 AndAlso wkView.Shown_Paths().Length = 1)
        End Using
        Assert.Equal({wkLog}, wkView.Shown_Paths())
        ' Each search works on the rows shown: read the file again first.
        wkView.Key(Keys.Shift Or Keys.N)
        Access_History_Started.Pump(Function() wkView.Shown_Paths().Length = 3)
        Dim wkKept = Path.Combine(wkView.Home, "History", "kept.txt")
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Select_Folder_Form)(Sub(f)
                                                              Open_Folder(f.History_Select_Folder_DirListBox, Path.Combine(wkView.Home, "History"))
                                                              ' The list shows files with an "F>" prefix, so that
                                                              ' is the item to select.
                                                              f.History_Select_Folder_ListBox.SelectedIndex = f.History_Select_Folder_ListBox.Items.IndexOf("F>kept.txt")
                                                              f.History_Folder_Select_Button.PerformClick()
                                                          End Sub)
            wkView.Key(Keys.Alt Or Keys.D5)
            Access_History_Started.Pump(Function() answers.Pending = 0 AndAlso wkView.Shown_Paths().Length = 1)
        End Using
        Assert.Equal({wkKept}, wkView.Shown_Paths())
    End Sub
End Class

''' <summary>An aggregate viewer on the totals of the scratch tree, with an extension table of one entry: *.abc.</summary>
Public Class Aggregate_View_Tree_Started
    Inherits Aggregate_View_Started

    ''' <summary>
    ''' As a Shared ReadOnly field, the tree is made once and seen the same by the fixture and the
    ''' tests.
    ''' </summary>
    Public Shared ReadOnly Tree As String() = Make_Tree()

    Public Sub New()
        MyBase.New(Sub(wkMaster)
                       ' The master is replaced with one row per tree path, with its extension
                       ' taken from Path.GetExtension.
                       File.WriteAllText(wkMaster, String.Concat(Tree.Select(Function(p) "0,0,12/14/2026 10:00:00,1,1,0,0,0,F,D,A, ,<Changed>," & p & ",," & Path.GetExtension(p) & vbCrLf)))
                       ' The extension table is replaced with a single entry.
                       Write_Extension_Data(Test_Host_Home, ("*.abc", "abc_viewer.exe"))
                   End Sub)
    End Sub
End Class

Public Class Aggregate_View_Tree_Tests
    Implements IClassFixture(Of Aggregate_View_Tree_Started)

    Private ReadOnly wkView As Aggregate_View_Tree_Started

    Public Sub New(wkStarted As Aggregate_View_Tree_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub A_One_Entry_Extension_Table_Opens_Its_Program()
        Dim wkGrid = wkView.Form.History_Aggregate_DataGridView
        ' Shown_Paths is in grid order, so its index is the grid row of Tree(3).
        Dim wkRow = Array.IndexOf(wkView.Shown_Paths(), Aggregate_View_Tree_Started.Tree(3))
        Dim wkLine = Access_History_Tests.Command_Of_Started(Path.Combine(wkView.Home, "abc_viewer.exe"),
            Sub() Run_Handler(wkView.Form, "History_Aggregate_DataGridView_CellContentClick", wkGrid, New DataGridViewCellEventArgs(wkGrid.Columns("viColumn_Button").Index, wkRow)))
        Assert.Contains(Aggregate_View_Tree_Started.Tree(3), wkLine)
    End Sub
End Class

''' <summary>The search replaces the rows shown, so it runs on a viewer of its own.</summary>
Public Class Aggregate_View_Tree_Search_Tests
    Implements IClassFixture(Of Aggregate_View_Tree_Started)

    Private ReadOnly wkView As Aggregate_View_Tree_Started

    Public Sub New(wkStarted As Aggregate_View_Tree_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub Searching_By_Folder_With_Its_Subfolders_Leaves_A_Sibling_Folder_Out()
        Dim wkTree = Aggregate_View_Tree_Started.Tree
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Select_Folder_Form)(Sub(f)
                                                              ' The search starts at the folder of Tree(0) with
                                                              ' subfolders included, and it must keep only Tree(0)
                                                              ' and Tree(1), in any order.
                                                              Open_Folder(f.History_Select_Folder_DirListBox, Path.GetDirectoryName(wkTree(0)))
                                                              f.History_Select_Sub_Folder_CheckBox.Checked = True
                                                              f.History_Folder_Select_Button.PerformClick()
                                                          End Sub)
            wkView.Key(Keys.Alt Or Keys.D4)
            Access_History_Started.Pump(Function() answers.Pending = 0 AndAlso wkView.Shown_Paths().Length = 2)
        End Using
        Assert.Equal({wkTree(0), wkTree(1)}.OrderBy(Function(p) p), wkView.Shown_Paths().OrderBy(Function(p) p))
    End Sub
End Class
