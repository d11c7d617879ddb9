Imports System.IO
Imports Access_History_View
Imports Access_History_View.History_Module_Table

''' <summary>
''' Starts the history viewer (003) once, as its own default instance, behind the registered state.
''' Its home is the folder of the program that runs it (Application.StartupPath), here the test
''' host's folder: the data folders are made there and removed again.
''' </summary>
Public Class View_Started
    Implements IDisposable

    ''' <summary>
    ''' Home is the test host's folder, where the viewer makes its data folders; Dispose removes
    ''' them.
    ''' </summary>
    Public ReadOnly Home As String = Test_Host_Home
    ''' <summary>
    ''' Kept is written empty below, so its path exists. Gone is never written, so the master's row
    ''' for it points at a missing file.
    ''' </summary>
    Public ReadOnly Kept As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kept.txt")
    Public ReadOnly Gone As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gone.txt")
    Public ReadOnly Form As History_View_Form
    ''' <summary>The grid's row count and each row's status right after the start.</summary>
    Public ReadOnly Shown_Rows As Integer
    ''' <summary>
    ''' Keyed by path, so a path on two data rows, as Kept is, ends with the status of the later
    ''' row.
    ''' </summary>
    Public ReadOnly Shown_Status As New Dictionary(Of String, Char)

    ''' <summary>
    ''' xUnit builds class fixtures through this parameterless constructor; View_Tree_Started passes
    ''' its own preparation instead of Nothing.
    ''' </summary>
    Public Sub New()
        Me.New(Nothing)
    End Sub

    ''' <summary>wkPrepare may write another master and extension table into the home before the start.</summary>
    Protected Sub New(wkPrepare As Action(Of String))
        ' Starts from a fresh registry with flag 1 and no data folders, so nothing from an earlier
        ' fixture carries over.
        Start_In_A_Clean_Home(Home)
        File.WriteAllText(Kept, "")
        ' notes.log in the home matches the *.log entry of the extension table written next.
        File.WriteAllText(Path.Combine(Home, "notes.log"), "")
        ' The extension table names the programs that open .log and .zip files.
        Write_Extension_Data(Home, ("*.log", "log_viewer.exe"), ("*.zip", "zip.exe"))
        Directory.CreateDirectory(Path.Combine(Home, "History"))
        ' Five rows, newest first, each as date, F, A, tag and path, then the end line whose count
        ' of 5 matches them. Kept is on two rows, and elsewhere.txt is never written.
        File.WriteAllText(Path.Combine(Home, "History", "History_Master.Master"),
            "12/01/2026 10:00:00,F,A,<Created>," & Kept & vbCrLf &
            "12/01/2026 09:00:00,F,A,<Changed>," & Gone & vbCrLf &
            "12/01/2026 08:00:00,F,A,<Created>," & Kept & vbCrLf &
            "12/01/2026 07:00:00,F,A,<Created>," & Path.Combine(Home, "elsewhere.txt") & vbCrLf &
            "12/01/2026 06:00:00,F,A,<Created>," & Path.Combine(Home, "notes.log") & vbCrLf & "dtHistory_Ended : 5" & vbCrLf)
        ' Runs after the default files are written, so a preparation can overwrite the master and
        ' the extension table before the viewer reads them.
        wkPrepare?.Invoke(Home)
        ' Each fixture starts a new viewer, as a new run of the program would.
        Global.Access_History_View.My.MyProject.Forms.History_View_Form = Nothing
        Form = Global.Access_History_View.My.MyProject.Forms.History_View_Form
        Form.Show()
        ' Captured once at start, because all tests of a class share this fixture and later ones
        ' change the rows and their statuses.
        Shown_Rows = Form.History_DataGridView.Rows.Count
        ' The loaded rows fill the first dtHistory_Data_Use_Entry places of dtHistory_Data.
        For wkRow = 0 To dtHistory_Data_Use_Entry - 1
            Shown_Status(dtHistory_Data(wkRow).Path) = dtHistory_Data(wkRow).Status
        Next
    End Sub

    ''' <summary>
    ''' Calls the form's private key handler by name; modifiers join the key with Or, as in Keys.Alt
    ''' Or Keys.S.
    ''' </summary>
    Public Sub Key(wkKeys As Keys)
        Run_Handler(Form, "History_Form_KeyDown", Form, New KeyEventArgs(wkKeys))
    End Sub

    ''' <summary>The paths in the grid, as the user sees them.</summary>
    Public Function Shown_Paths() As String()
        ' Reads the viColumn_Path cell of each grid row in grid order, which may differ from data
        ' row order after a sort.
        Return Form.History_DataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("viColumn_Path").Value)).ToArray()
    End Function

    ''' <summary>Sorts by the entry of the sort menu that the button names.</summary>
    Public Sub Sort(wkButton As String)
        ' Alt+S must show the sort menu form. The answer finds the named button anywhere in its
        ' control tree and clicks it, and Find(...)(0) throws if no control has that name.
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) DirectCast(f.Controls.Find(wkButton, True)(0), Button).PerformClick())
            Key(Keys.Alt Or Keys.S)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Hide()
        ' The tray icon is hidden as well, so it does not stay after the class's tests end.
        Form.History_NotifyIcon.Visible = False
        Remove_Data_Folders(Home)
    End Sub
End Class

''' <summary>
''' All tests of this class share one View_Started, built before the first test and disposed after
''' the last. Each test sees the statuses and order that earlier tests left.
''' </summary>
Public Class View_Tests
    Implements IClassFixture(Of View_Started)

    Private ReadOnly wkView As View_Started

    Public Sub New(wkStarted As View_Started)
        wkView = wkStarted
    End Sub

    ''' <summary>
    ''' Gives the first data row with that path, which for Kept is the earlier of its two rows in
    ''' the current order. First throws if no row matches.
    ''' </summary>
    Private Function Row_Of(wkPath As String) As Integer
        Return Enumerable.Range(0, dtHistory_Data_Use_Entry).First(Function(i) dtHistory_Data(i).Path = wkPath)
    End Function

    ''' <summary>Selects the grid row that shows the data row, as a click would.</summary>
    Private Sub Select_Row(wkRow As Integer)
        ' viColumn_No holds the data row index plus one, so data row 2 is the grid row whose No is
        ' 3, wherever a sort has put it.
        Dim wkGrid = wkView.Form.History_DataGridView
        wkGrid.ClearSelection()
        wkGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("viColumn_No").Value) = wkRow + 1).Selected = True
    End Sub

    <Fact>
    Public Sub Start_Shows_The_Master_With_Hold_For_Missing_Paths()
        ' These values were captured at start, so tests run earlier do not change them. Kept's
        ' file exists and stays A; Gone's file is missing, so it is H.
        Assert.Equal(5, wkView.Shown_Rows)
        Assert.Equal("A"c, wkView.Shown_Status(wkView.Kept))
        Assert.Equal("H"c, wkView.Shown_Status(wkView.Gone))
    End Sub

    <Fact>
    Public Sub Selected_Rows_Are_Marked_Deleted_And_Restored()
        Dim wkRow = Row_Of(wkView.Kept)
        Select_Row(wkRow)
        ' Shift+D marks the selected rows D, and Shift+R brings them back to A.
        wkView.Key(Keys.Shift Or Keys.D)
        Assert.Equal("D"c, dtHistory_Data(wkRow).Status)
        Select_Row(wkRow)
        wkView.Key(Keys.Shift Or Keys.R)
        Assert.Equal("A"c, dtHistory_Data(wkRow).Status)
    End Sub

    <Fact>
    Public Sub Held_Rows_Are_Erased_And_The_Rest_Saved_As_A_Save_File()
        ' Shift+H marks the held rows D, as the edit tests show, and Shift+E takes them out of the
        ' rows. So Gone is not in the file saved next.
        wkView.Key(Keys.Shift Or Keys.H)
        wkView.Key(Keys.Shift Or Keys.E)
        Using answers As New Dialog_Answers()
            ' Alt+B shows the left menu, whose first button saves the rows as a new .Save_Master
            ' file in the Save folder.
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick())
            wkView.Key(Keys.Alt Or Keys.B)
            Assert.Equal(0, answers.Pending)
        End Using
        ' Single fails unless the Save folder holds exactly one such file. The clean start removed
        ' that folder, and no other test of this class saves.
        Dim wkSaved = Directory.GetFiles(Path.Combine(wkView.Home, "Save"), "*.Save_Master").Single()
        Dim wkRows = File.ReadAllLines(wkSaved)
        Assert.Contains(wkRows, Function(l) l.EndsWith("," & wkView.Kept))
        Assert.DoesNotContain(wkRows, Function(l) l.EndsWith("," & wkView.Gone))
    End Sub

    <Fact>
    Public Sub Sorting_By_Date_Orders_The_Rows_And_Again_Reverses_Them()
        ' Menu button 003 of Alt+S is pressed twice, and the loaded rows' dates are recorded after
        ' each press.
        Dim wkDates As New List(Of Date())
        For wkTime = 1 To 2
            Using answers As New Dialog_Answers()
                answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_003.PerformClick())
                wkView.Key(Keys.Alt Or Keys.S)
            End Using
            wkDates.Add(Enumerable.Range(0, dtHistory_Data_Use_Entry).Select(Function(i) dtHistory_Data(i).Access_Date).ToArray())
        Next
        Dim wkUp = wkDates(0).OrderBy(Function(d) d).ToArray()
        ' The first sort may run either way, but the second press must give exactly the reverse of
        ' the first.
        Assert.True(wkDates(0).SequenceEqual(wkUp) OrElse wkDates(0).SequenceEqual(wkUp.Reverse()))
        Assert.Equal(wkDates(0).Reverse(), wkDates(1))
    End Sub

    <Fact>
    Public Sub Shift_V_Writes_The_Log_And_Alt_Z_Shows_The_Resources()
        ' Shift+V must write the log file at dcProgram_Temp_Log_Path.
        wkView.Key(Keys.Shift Or Keys.V)
        Assert.True(File.Exists(dcProgram_Temp_Log_Path))
        Dim wkText As String = Nothing
        Using answers As New Dialog_Answers()
            ' Alt+Z shows a timed message form; its label text is kept and the form is closed.
            answers.Answer(Of History_Message_Time_Form)(Sub(f)
                                                             wkText = f.History_Msg_Label.Text
                                                             f.Close()
                                                         End Sub)
            wkView.Key(Keys.Alt Or Keys.Z)
        End Using
        Assert.Contains("物理メモリ使用量", wkText)
    End Sub

    <Fact>
    Public Sub The_Window_Buttons_Hide_To_The_Tray_And_Cycle_The_Size()
        ' Alt+Q hides the window to the tray, and the private tray click handler must show it
        ' again.
        wkView.Key(Keys.Alt Or Keys.Q)
        Assert.False(wkView.Form.Visible)
        Run_Handler(wkView.Form, "History_NotifyIcon_Click", wkView.Form, EventArgs.Empty)
        Assert.True(wkView.Form.Visible)
        Dim wkSizes As New List(Of Size)
        ' Alt+M is pressed three times, and at least two of the three sizes must differ; the test
        ' does not fix how many steps the cycle has.
        For wkTime = 1 To 3
            wkView.Key(Keys.Alt Or Keys.M)
            wkSizes.Add(wkView.Form.Size)
        Next
        Assert.True(wkSizes.Distinct().Count() >= 2, "the size changes as the button cycles")
    End Sub

    <Fact>
    Public Sub A_Document_Row_Opens_With_Explorer()
        Dim wkGrid = wkView.Form.History_DataGridView
        ' Finds Kept's grid row through viColumn_No minus one, the data row behind each grid row,
        ' because sorts in other tests may have moved it.
        Dim wkRow = wkGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) dtHistory_Data(CInt(r.Cells("viColumn_No").Value) - 1).Path = wkView.Kept).Index
        ' A program put in the current folder as EXPLORER.EXE shows what the viewer asks it to open.
        Dim wkLine = Access_History_Tests.Command_Of_Started(Path.Combine(Environment.CurrentDirectory, "EXPLORER.EXE"),
            Sub() Run_Handler(wkView.Form, "History_DataGridView_CellContentClick", wkGrid, New DataGridViewCellEventArgs(wkGrid.Columns("viColumn_Button").Index, wkRow)))
        ' Kept is a .txt file, which the extension table does not name, so it goes to EXPLORER.EXE
        ' rather than to log_viewer.exe or zip.exe.
        Assert.Contains(wkView.Kept, wkLine)
    End Sub
End Class

''' <summary>The search replaces the rows shown, so it runs on a viewer of its own.</summary>
Public Class View_Search_Tests
    Implements IClassFixture(Of View_Started)

    Private ReadOnly wkView As View_Started

    Public Sub New(wkStarted As View_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub Searching_By_Folder_Keeps_Only_The_Rows_Under_It()
        ' Kept lies in the tests' output folder, so that folder is the one opened in the folder
        ' list.
        Dim wkFolder = Path.GetDirectoryName(wkView.Kept)
        Using answers As New Dialog_Answers()
            ' Alt+5 shows the search menu. Button 001 picks the folder search, whose dialog is
            ' walked down to the folder and then confirmed.
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick()) _
                   .Answer(Of History_Select_Folder_Form)(Sub(f)
                                                              Open_Folder(f.History_Select_Folder_DirListBox, wkFolder)
                                                              f.History_Folder_Select_Button.PerformClick()
                                                          End Sub)
            wkView.Key(Keys.Alt Or Keys.D5)
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkShown = wkView.Shown_Paths()
        Assert.Contains(wkView.Kept, wkShown)
        ' This is a prefix check, so a sibling folder whose name starts the same way would also
        ' pass; the tree search test covers that case.
        Assert.All(wkShown, Sub(p) Assert.StartsWith(wkFolder, p))
    End Sub
    <Fact>
    Public Sub Past_History_Shows_The_Chosen_Sum_Master()
        ' A summary master in History; Alt+4 lists past history in the combo box, and index 1
        ' picks this file.
        Dim wkSum = Path.Combine(wkView.Home, "History", "History_Master_20261101.Sum_Master")
        File.WriteAllText(wkSum, "11/02/2026 08:00:00,F,A,<Created>," & wkView.Kept & vbCrLf & "dtHistory_Ended : 1" & vbCrLf)
        wkView.Key(Keys.Alt Or Keys.D4)
        wkView.Form.History_View_ComboBox.SelectedIndex = 1
        Assert.EndsWith("History_Master_20261101.Sum_Master", dtHistory_View_Form_Path)
        ' The rows shown now must be the one row of that file, matched by its date.
        Assert.Equal({#11/02/2026 08:00:00 AM#}, Enumerable.Range(0, dtHistory_Data_Use_Entry).Select(Function(i) dtHistory_Data(i).Access_Date).ToArray())
    End Sub
    <Fact>
    Public Sub Saved_History_Is_Shown_And_Overwritten_Keeping_A_Back_Copy()
        ' No save has run in this fixture yet, so the Save folder is created before the file is
        ' written into it.
        Directory.CreateDirectory(Path.Combine(wkView.Home, "Save"))
        Dim wkSaved = Path.Combine(wkView.Home, "Save", "Save_Master_20261101_000000.Save_Master")
        File.WriteAllText(wkSaved, "11/03/2026 08:00:00,F,A,<Created>," & wkView.Kept & vbCrLf & "dtHistory_Ended : 1" & vbCrLf)
        ' Alt+6 lists the saved files, and index 1 loads this file's single row.
        wkView.Key(Keys.Alt Or Keys.D6)
        wkView.Form.History_View_ComboBox.SelectedIndex = 1
        Assert.Equal({#11/03/2026 08:00:00 AM#}, Enumerable.Range(0, dtHistory_Data_Use_Entry).Select(Function(i) dtHistory_Data(i).Access_Date).ToArray())
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick())
            wkView.Key(Keys.Alt Or Keys.B)
            Assert.Equal(0, answers.Pending)
        End Using
        ' Saving over an opened saved file must keep the old file under the same name with _Back
        ' added, and the new file must still hold Kept's row.
        Assert.True(File.Exists(wkSaved & "_Back"))
        Assert.Contains(File.ReadAllLines(wkSaved), Function(l) l.EndsWith("," & wkView.Kept))
    End Sub
    <Fact>
    Public Sub Searching_By_File_Keeps_Only_Its_Rows()
        Dim wkFolder = Path.GetDirectoryName(wkView.Kept)
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_002.PerformClick()) _
                   .Answer(Of History_Select_Folder_Form)(Sub(f)
                                                              Open_Folder(f.History_Select_Folder_DirListBox, wkFolder)
                                                              ' Entries in the file list read as F> followed by
                                                              ' the name; IndexOf gives -1 when the entry is
                                                              ' missing.
                                                              f.History_Select_Folder_ListBox.SelectedIndex = f.History_Select_Folder_ListBox.Items.IndexOf("F>kept.txt")
                                                              f.History_Folder_Select_Button.PerformClick()
                                                          End Sub)
            wkView.Key(Keys.Alt Or Keys.D5)
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkShown = wkView.Shown_Paths()
        ' Checked first because All passes on an empty list.
        Assert.NotEmpty(wkShown)
        Assert.All(wkShown, Sub(p) Assert.Equal(wkView.Kept, p))
    End Sub
    <Fact>
    Public Sub Searching_By_Extension_Keeps_Only_Its_Rows()
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_003.PerformClick()) _
                   .Answer(Of History_Select_Extension_Form)(Sub(f)
                                                                 ' The pattern is added to the list before the dialog
                                                                 ' is confirmed; only notes.log in the master matches
                                                                 ' *.log.
                                                                 f.History_Select_Extension_TextBox.Text = "*.log"
                                                                 f.History_Select_Extension_Add_Button.PerformClick()
                                                                 f.History_Select_Extension_Button.PerformClick()
                                                             End Sub)
            wkView.Key(Keys.Alt Or Keys.D5)
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkShown = wkView.Shown_Paths()
        Assert.Equal({Path.Combine(wkView.Home, "notes.log")}, wkShown)
    End Sub
End Class

''' <summary>Sorting and marking on a viewer of its own, so the order of the other tests does not matter.</summary>
Public Class View_Edit_Tests
    Implements IClassFixture(Of View_Started)

    Private ReadOnly wkView As View_Started

    Public Sub New(wkStarted As View_Started)
        wkView = wkStarted
    End Sub

    ''' <summary>
    ''' Projects each loaded data row through wkOf, in the current data order.
    ''' </summary>
    Private Function Column(Of T)(wkOf As Func(Of Integer, T)) As T()
        Return Enumerable.Range(0, dtHistory_Data_Use_Entry).Select(wkOf).ToArray()
    End Function

    <Fact>
    Public Sub Sorting_By_Path_And_Status_And_Back_To_The_File_Order()
        ' Entry keeps each row's place in the file, so the return to file order is checked as
        ' Entry rising.
        Dim wkOriginal = Column(Function(i) dtHistory_Data(i).Entry)
        wkView.Sort("History_Menu_Button_001")
        Dim wkPaths = Column(Function(i) LCase(dtHistory_Data(i).Path))
        ' Paths are compared lowercased by ordinal, and either direction passes; the same holds
        ' for status after button 004.
        Assert.True(wkPaths.SequenceEqual(wkPaths.OrderBy(Function(p) p, StringComparer.Ordinal)) OrElse wkPaths.SequenceEqual(wkPaths.OrderByDescending(Function(p) p, StringComparer.Ordinal)))
        wkView.Sort("History_Menu_Button_004")
        Dim wkStatus = Column(Function(i) dtHistory_Data(i).Status)
        Assert.True(wkStatus.SequenceEqual(wkStatus.OrderBy(Function(c) c)) OrElse wkStatus.SequenceEqual(wkStatus.OrderByDescending(Function(c) c)))
        wkView.Sort("History_Menu_Button_005")
        Assert.Equal(wkOriginal.OrderBy(Function(e) e), Column(Function(i) dtHistory_Data(i).Entry))
    End Sub

    <Fact>
    Public Sub Held_Rows_Are_Marked_Deleted_And_Restored_And_All_Rows_Selected_Or_None()
        ' Shift+H turns Gone's H into D, and Shift+J turns it back to H; Gone's row is looked up
        ' again after each key.
        wkView.Key(Keys.Shift Or Keys.H)
        Dim wkGone = Column(Function(i) dtHistory_Data(i)).First(Function(d) d.Path = wkView.Gone)
        Assert.Equal("D"c, wkGone.Status)
        wkView.Key(Keys.Shift Or Keys.J)
        wkGone = Column(Function(i) dtHistory_Data(i)).First(Function(d) d.Path = wkView.Gone)
        Assert.Equal("H"c, wkGone.Status)
        ' Shift+C must select every grid row, and Shift+F must clear the selection.
        wkView.Key(Keys.Shift Or Keys.C)
        Assert.Equal(wkView.Form.History_DataGridView.Rows.Count, wkView.Form.History_DataGridView.SelectedRows.Count)
        wkView.Key(Keys.Shift Or Keys.F)
        Assert.Equal(0, wkView.Form.History_DataGridView.SelectedRows.Count)
    End Sub
    <Fact>
    Public Sub A_Row_Opens_With_The_Program_Its_Extension_Names()
        Dim wkGrid = wkView.Form.History_DataGridView
        Dim wkLog = Path.Combine(wkView.Home, "notes.log")
        ' notes.log's grid row is found through viColumn_No. Its *.log entry names log_viewer.exe
        ' in the home, so that program must be started with the log's path.
        Dim wkRow = wkGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) dtHistory_Data(CInt(r.Cells("viColumn_No").Value) - 1).Path = wkLog).Index
        Dim wkLine = Access_History_Tests.Command_Of_Started(Path.Combine(wkView.Home, "log_viewer.exe"),
            Sub() Run_Handler(wkView.Form, "History_DataGridView_CellContentClick", wkGrid, New DataGridViewCellEventArgs(wkGrid.Columns("viColumn_Button").Index, wkRow)))
        Assert.Contains(wkLog, wkLine)
    End Sub
End Class

''' <summary>
''' A viewer on the history of the scratch tree as the watcher writes it, with two rows of files
''' since gone, and an extension table of one entry: *.abc opens with abc_viewer.exe.
''' </summary>
Public Class View_Tree_Started
    Inherits View_Started

    ''' <summary>
    ''' Shared fields are set once, when the type is first used; Make_Tree writes the four empty
    ''' files under the output's tree folder.
    ''' </summary>
    Public Shared ReadOnly Tree As String() = Make_Tree()
    ''' <summary>
    ''' gone.txt sits in docs beside Tree(0), and gone2.txt sits in docs2 beside Tree(2); neither
    ''' file is written.
    ''' </summary>
    Public Shared ReadOnly Gone_Rows As String() = {Path.Combine(Path.GetDirectoryName(Tree(0)), "gone.txt"), Path.Combine(Path.GetDirectoryName(Tree(2)), "gone2.txt")}

    Public Sub New()
        ' Overwrites the default master with six rows, newest first, and a count of 6. The
        ' two-entry extension table is replaced by one entry.
        MyBase.New(Sub(wkHome)
                       File.WriteAllText(Path.Combine(wkHome, "History", "History_Master.Master"),
                           "12/14/2026 10:06:00,F,A,<Changed>," & Tree(0) & vbCrLf & "12/14/2026 10:05:00,F,A,<Created>," & Tree(2) & vbCrLf &
                           "12/14/2026 10:04:00,F,A,<Changed>," & Tree(1) & vbCrLf & "12/14/2026 10:03:00,F,A,<Deleted>," & Gone_Rows(0) & vbCrLf &
                           "12/14/2026 10:02:00,F,A,<Created>," & Tree(3) & vbCrLf & "12/14/2026 10:01:00,F,A,<Deleted>," & Gone_Rows(1) & vbCrLf &
                           "dtHistory_Ended : 6" & vbCrLf)
                       Write_Extension_Data(wkHome, ("*.abc", "abc_viewer.exe"))
                   End Sub)
    End Sub

End Class

''' <summary>Sorting, saving, marking and re-reading the rows shown, on the tree's history.</summary>
Public Class View_Tree_Tests
    Implements IClassFixture(Of View_Tree_Started)

    Private ReadOnly wkView As View_Tree_Started

    Public Sub New(wkStarted As View_Tree_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub After_A_Sort_Save_As_Writes_The_Rows_Shown_And_Another_Sort_Follows()
        wkView.Sort("History_Menu_Button_001")
        Dim wkShown = wkView.Shown_Paths()
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick())
            wkView.Key(Keys.Alt Or Keys.B)
            Assert.Equal(0, answers.Pending)
        End Using
        Dim wkSaved = Directory.GetFiles(Path.Combine(wkView.Home, "Save"), "*.Save_Master").Single()
        ' The fifth comma field of each saved row is its path. With the end line left out, the
        ' saved rows must follow the shown order exactly.
        Assert.Equal(wkShown, File.ReadAllLines(wkSaved).Where(Function(l) Not l.StartsWith("dtHistory_Ended")).Select(Function(l) l.Split(","c)(4)))
        wkView.Sort("History_Menu_Button_001")
        ' A second path sort may reverse the order, so only the set of paths is compared.
        Assert.Equal(wkShown.OrderBy(Function(p) p), wkView.Shown_Paths().OrderBy(Function(p) p))
    End Sub

    <Fact>
    Public Sub After_A_Sort_The_Selected_Row_Is_Marked_Deleted()
        wkView.Sort("History_Menu_Button_001")
        Dim wkGrid = wkView.Form.History_DataGridView
        wkGrid.ClearSelection()
        ' The row is chosen by its path cell rather than by viColumn_No, since the sort has moved
        ' rows.
        wkGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("viColumn_Path").Value) = View_Tree_Started.Tree(1)).Selected = True
        wkView.Key(Keys.Shift Or Keys.D)
        ' Exactly one data row, Tree(1), must carry D.
        Assert.Equal({View_Tree_Started.Tree(1)}, Enumerable.Range(0, dtHistory_Data_Use_Entry).Where(Function(i) dtHistory_Data(i).Status = "D"c).Select(Function(i) dtHistory_Data(i).Path))
    End Sub

    <Fact>
    Public Sub After_Held_Rows_Are_Erased_A_Re_Read_Shows_Every_Row_Again()
        wkView.Key(Keys.Shift Or Keys.H)
        wkView.Key(Keys.Shift Or Keys.E)
        Assert.DoesNotContain(View_Tree_Started.Gone_Rows(0), wkView.Shown_Paths())
        ' Shift+U reads the master again, and all six rows must come back, the erased one
        ' included.
        wkView.Key(Keys.Shift Or Keys.U)
        Assert.Equal(6, wkView.Shown_Paths().Length)
    End Sub
End Class

''' <summary>The search replaces the rows shown, so it runs on a viewer of its own.</summary>
Public Class View_Tree_Search_Tests
    Implements IClassFixture(Of View_Tree_Started)

    Private ReadOnly wkView As View_Tree_Started

    Public Sub New(wkStarted As View_Tree_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub Searching_By_Folder_With_Its_Subfolders_Leaves_A_Sibling_Folder_Out()
        ' Docs is the folder of Tree(0). With subfolders checked, the search must give docs/a.txt,
        ' docs/gone.txt and docs/sub/b.txt, and leave out docs2's two rows although docs2 starts
        ' with docs.
        Dim wkDocs = Path.GetDirectoryName(View_Tree_Started.Tree(0))
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Aggregate_Left_Menu_Form)(Sub(f) f.History_Menu_Button_001.PerformClick()) _
                   .Answer(Of History_Select_Folder_Form)(Sub(f)
                                                              Open_Folder(f.History_Select_Folder_DirListBox, wkDocs)
                                                              f.History_Select_Sub_Folder_CheckBox.Checked = True
                                                              f.History_Folder_Select_Button.PerformClick()
                                                          End Sub)
            wkView.Key(Keys.Alt Or Keys.D5)
            Assert.Equal(0, answers.Pending)
        End Using
        ' Both sides are sorted because the grid's order is not part of the check.
        Assert.Equal({View_Tree_Started.Tree(0), View_Tree_Started.Gone_Rows(0), View_Tree_Started.Tree(1)}.OrderBy(Function(p) p), wkView.Shown_Paths().OrderBy(Function(p) p))
    End Sub
End Class

''' <summary>A re-read or a search leaves the rows without their program, so the open runs on a viewer of its own.</summary>
Public Class View_Tree_Open_Tests
    Implements IClassFixture(Of View_Tree_Started)

    Private ReadOnly wkView As View_Tree_Started

    Public Sub New(wkStarted As View_Tree_Started)
        wkView = wkStarted
    End Sub

    <Fact>
    Public Sub A_One_Entry_Extension_Table_Opens_Its_Program()
        Dim wkGrid = wkView.Form.History_DataGridView
        ' Shown_Paths follows grid order, so its index is the grid row index passed to the click.
        Dim wkRow = Array.IndexOf(wkView.Shown_Paths(), View_Tree_Started.Tree(3))
        Dim wkLine = Access_History_Tests.Command_Of_Started(Path.Combine(wkView.Home, "abc_viewer.exe"),
            Sub() Run_Handler(wkView.Form, "History_DataGridView_CellContentClick", wkGrid, New DataGridViewCellEventArgs(wkGrid.Columns("viColumn_Button").Index, wkRow)))
        ' t.abc matches the single *.abc entry, so abc_viewer.exe in the home must receive its
        ' path.
        Assert.Contains(View_Tree_Started.Tree(3), wkLine)
    End Sub
End Class
