Imports System.IO
Imports Access_History_Index
Imports Access_History_Index.History_Module_Table

''' <summary>Past, saved and searched history: each replaces the rows shown, so they have a filer of their own.</summary>
Public Class Filer_History_Tests
    Implements IClassFixture(Of Filer_Started)

    ''' <summary>
    ''' The fixture is made once for this class and shared by each of its facts, so the master, rows
    ''' and Save files that one fact changes are what the next one starts from.
    ''' </summary>
    Private ReadOnly wkFiler As Filer_Started

    Public Sub New(wkStarted As Filer_Started)
        wkFiler = wkStarted
    End Sub

    ''' <summary>
    ''' Each open index row is mapped through Path_Of to the path of its history row, in index
    ''' order.
    ''' </summary>
    Private Function Shown_Paths() As List(Of String)
        Return Filer_Started.Rows().Select(Function(i) Filer_Started.Path_Of(i)).ToList()
    End Function

    Private Function Shown_Dates() As IEnumerable(Of Date)
        ' History_Entry counts from 1 while dtHistory_Data counts from 0, so entry 1 reads element
        ' 0.
        Return Filer_Started.Rows().Select(Function(i) dtHistory_Data(dtIndex(i).History_Entry - 1).Access_Date)
    End Function

    ''' <summary>
    ''' Two answers are queued in order: the left menu dialog that Alt+5 opens gets the named button
    ''' clicked, then the dialog of type T that the button opens gets wkAnswer.
    ''' </summary>
    Private Sub Search(Of T As Form)(wkButton As String, wkAnswer As Action(Of T))
        Using answers As New Dialog_Answers()
            ' Find searches all child controls, and taking element 0 throws if the button name is
            ' wrong, which fails the fact inside the dialog.
            answers.Answer(Of History_Menu_Left_Form)(Sub(f) DirectCast(f.Controls.Find(wkButton, True)(0), Button).PerformClick()) _
                   .Answer(wkAnswer)
            ' Key runs the KeyDown handler directly and returns only after the modal dialogs
            ' close, because the answers run in their own message loops.
            wkFiler.Key(Keys.Alt Or Keys.D5)
            ' A count of zero shows that both dialogs opened and were answered in the queued
            ' order. Disposing the answers stops the timer, so a step left over cannot answer a
            ' later fact's dialog.
            Assert.Equal(0, answers.Pending)
        End Using
    End Sub

    ''' <summary>The master the searches read: two rows in the kept file's folder, one in a subfolder of it, two in the home.</summary>
    Private Sub Write_Search_Master()
        ' This overwrites the current master with five rows, newest first. The closing count line
        ' says 5 to match them.
        File.WriteAllText(Path.Combine(wkFiler.Home, "History", "History_Master.Master"),
            "12/01/2026 10:00:00,F,A,<Created>," & wkFiler.Kept & vbCrLf &
            "12/01/2026 09:00:00,F,A,<Created>," & wkFiler.Gone & vbCrLf &
            "12/01/2026 08:00:00,F,A,<Created>," & Path.Combine(Path.GetDirectoryName(wkFiler.Kept), "sub", "deep.txt") & vbCrLf &
            "12/01/2026 07:00:00,F,A,<Created>," & Path.Combine(wkFiler.Home, "elsewhere.txt") & vbCrLf &
            "12/01/2026 06:00:00,F,A,<Created>," & Path.Combine(wkFiler.Home, "notes.log") & vbCrLf & "dtHistory_Ended : 5" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Open_Folder is given the folder list box of the dialog and the folder that holds Kept.
    ''' </summary>
    Private Sub Choose_Folder(wkDialog As History_Menu_Select_Folder_Form)
        Open_Folder(wkDialog.History_Select_Folder_DirListBox, Path.GetDirectoryName(wkFiler.Kept))
    End Sub

    <Fact>
    Public Sub Past_History_Shows_The_Chosen_Sum_Master()
        ' The Sum_Master file is written into the History folder, beside the current master, and
        ' holds one row for Kept with its count line saying 1.
        File.WriteAllText(Path.Combine(wkFiler.Home, "History", "History_Master_20261101.Sum_Master"),
            "11/02/2026 08:00:00,F,A,<Created>," & wkFiler.Kept & vbCrLf & "dtHistory_Ended : 1" & vbCrLf)
        ' Alt+4 switches to past history.
        wkFiler.Key(Keys.Alt Or Keys.D4)
        ' Setting SelectedIndex raises the combo box's change event at once, so the rows are
        ' replaced before the assert.
        wkFiler.Form.History_Menu_Folder_ComboBox.SelectedIndex = 1
        ' Only the one row of the chosen file may be shown, so the whole date list equals a
        ' one-element array.
        Assert.Equal({#11/02/2026 08:00:00 AM#}, Shown_Dates())
        ' Alt+3 goes back to the current history.
        wkFiler.Key(Keys.Alt Or Keys.D3)
        Assert.Contains(#12/01/2026 10:00:00 AM#, Shown_Dates())
    End Sub

    <Fact>
    Public Sub Saved_History_Is_Shown_And_Overwritten_Keeping_A_Back_Copy()
        ' The Save folder is made first because the saved file is written into it directly.
        Directory.CreateDirectory(Path.Combine(wkFiler.Home, "Save"))
        Dim wkSaved = Path.Combine(wkFiler.Home, "Save", "Save_Master_20261101_000000.Save_Master")
        ' Gone has no file on disk, so its row comes up held, as
        ' Start_Shows_The_Master_As_Index_Rows_With_Hold_For_Missing_Paths checks. That held row
        ' is the one Shift+H and Shift+E later remove.
        Dim wkText = "11/03/2026 08:00:00,F,A,<Created>," & wkFiler.Kept & vbCrLf &
                     "11/03/2026 07:00:00,F,A,<Created>," & wkFiler.Gone & vbCrLf & "dtHistory_Ended : 2" & vbCrLf
        File.WriteAllText(wkSaved, wkText)
        ' Alt+6 switches to saved history, and index 1 of the combo box chooses the file written
        ' above.
        wkFiler.Key(Keys.Alt Or Keys.D6)
        wkFiler.Form.History_Menu_Folder_ComboBox.SelectedIndex = 1
        ' Sets are compared because the order of the shown rows is not part of this fact.
        Assert.Equal(New HashSet(Of String)({wkFiler.Kept, wkFiler.Gone}), New HashSet(Of String)(Shown_Paths()))
        ' The held row is marked and erased, then the rest is written over the file.
        wkFiler.Key(Keys.Shift Or Keys.H)
        wkFiler.Key(Keys.Shift Or Keys.E)
        ' With a saved history shown, the same first button that saves a new Save_Master elsewhere
        ' writes back over the chosen file.
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Menu_Left_Form)(Sub(f) f.History_Menu_Button_001.PerformClick())
            wkFiler.Key(Keys.Alt Or Keys.S)
            Assert.Equal(0, answers.Pending)
        End Using
        ' The back copy carries the "_Back" suffix and must hold the text exactly as it was before
        ' the overwrite.
        Assert.Equal(wkText, File.ReadAllText(wkSaved & "_Back"))
        ' After the overwrite, the kept row stays in the file and the erased gone row is no longer
        ' in it.
        Dim wkLines = File.ReadAllLines(wkSaved)
        Assert.Contains(wkLines, Function(l) l.Contains(wkFiler.Kept))
        Assert.DoesNotContain(wkLines, Function(l) l.Contains(wkFiler.Gone))
    End Sub

    <Fact>
    Public Sub Searching_By_Folder_Keeps_The_Rows_In_It_And_In_Its_Subfolders_When_Asked()
        ' Each path from Make_Tree becomes one row of the master, all with the same date and the
        ' Changed kind.
        Dim wkTree = Make_Tree()
        File.WriteAllText(Path.Combine(wkFiler.Home, "History", "History_Master.Master"),
            String.Concat(wkTree.Select(Function(p) "12/14/2026 10:00:00,F,A,<Changed>," & p & vbCrLf)) & "dtHistory_Ended : 4" & vbCrLf)
        ' The same search runs twice, first without subfolders and then with them. Each search
        ' replaces the shown rows, so the two results do not add up.
        For Each wkSub_Folders In {False, True}
            Search(Of History_Menu_Select_Folder_Form)("History_Menu_Button_001", Sub(f)
                ' The folder list box is opened at the folder of the first tree path.
                Open_Folder(f.History_Select_Folder_DirListBox, Path.GetDirectoryName(wkTree(0)))
                f.History_Watcher_Sub_Folder_CheckBox.Checked = wkSub_Folders
                ' Ticking the box clears the choice: the folder is clicked again, after its subfolder.
                Dim wkDocs_Item = f.History_Select_Folder_DirListBox.SelectedIndex
                f.History_Select_Folder_DirListBox.SelectedIndex = wkDocs_Item + 1
                f.History_Select_Folder_DirListBox.SelectedIndex = wkDocs_Item
                ' Clicking the dialog's button ends the choice and starts the search that fills
                ' the rows.
                f.History_Select_Folder_Button.PerformClick()
            End Sub)
            ' docs2 shares the prefix of docs and stays out.
            Assert.Equal(New HashSet(Of String)(If(wkSub_Folders, {wkTree(0), wkTree(1)}, {wkTree(0)})), New HashSet(Of String)(Shown_Paths()))
        Next
    End Sub

    <Fact>
    Public Sub Searching_By_File_Keeps_Only_Its_Rows()
        ' The folder search test writes its own master, so this fact rewrites the five-row master
        ' before searching.
        Write_Search_Master()
        Search(Of History_Menu_Select_Folder_Form)("History_Menu_Button_002", Sub(f)
            Choose_Folder(f)
            ' The file list shows names with an "F>" prefix. IndexOf gives -1 when the name is
            ' absent, which leaves nothing selected.
            f.History_Select_Folder_ListBox.SelectedIndex = f.History_Select_Folder_ListBox.Items.IndexOf("F>kept.txt")
            f.History_Select_Folder_Button.PerformClick()
        End Sub)
        ' Rows of the same file name in the past history are found too.
        Assert.NotEmpty(Shown_Paths())
        ' Every shown row must be Kept itself. The files in the subfolder and in the home, which
        ' share its folder or its extension, are left out.
        Assert.All(Shown_Paths(), Sub(p) Assert.Equal(wkFiler.Kept, p))
    End Sub

    <Fact>
    Public Sub Searching_By_Extension_Keeps_Only_Its_Rows()
        Write_Search_Master()
        ' The pattern is added to the extension list before the search button is clicked. Without
        ' the add, the search would run on an empty list.
        Search(Of History_Menu_Extension_Form)("History_Menu_Button_003", Sub(f)
            f.History_Select_Extension_TextBox.Text = "*.log"
            f.History_Select_Extension_Add_Button.PerformClick()
            f.History_Select_Extension_Button.PerformClick()
        End Sub)
        ' Of the five master rows, only notes.log ends in .log, so exactly one path is expected.
        Assert.Equal({Path.Combine(wkFiler.Home, "notes.log")}, Shown_Paths())
    End Sub
End Class

''' <summary>Sorting, erasing and reloading on a filer of their own, with a master of 60 rows.</summary>
Public Class Filer_Sort_Tests
    Implements IClassFixture(Of Filer_Started_Pages)

    ''' <summary>
    ''' This fixture has 60 rows: the two fixed rows and 58 more of Kept.
    ''' </summary>
    Private ReadOnly wkFiler As Filer_Started_Pages

    Public Sub New(wkStarted As Filer_Started_Pages)
        wkFiler = wkStarted
    End Sub

    ''' <summary>
    ''' The first dtHistory_Data_Use_Entry entries are read in array order, so the column shows the
    ''' order the last sort left behind.
    ''' </summary>
    Private Function Column(Of T)(wkOf As Func(Of Dummy_History_Data, T)) As T()
        Return Enumerable.Range(0, dtHistory_Data_Use_Entry).Select(Function(i) wkOf(dtHistory_Data(i))).ToArray()
    End Function

    ''' <summary>
    ''' Shift+S opens the left menu dialog, and the named button picks the sort key.
    ''' </summary>
    Private Sub Sort(wkButton As String)
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Menu_Left_Form)(Sub(f) DirectCast(f.Controls.Find(wkButton, True)(0), Button).PerformClick())
            wkFiler.Key(Keys.Shift Or Keys.S)
            Assert.Equal(0, answers.Pending)
        End Using
    End Sub

    <Fact>
    Public Sub Sorting_By_Path_Date_And_Status_And_Back_To_The_File_Order()
        Sort("History_Menu_Button_001")
        ' Paths are lower-cased before the ordinal comparison, so the check ignores letter case.
        Dim wkPaths = Column(Function(d) LCase(d.Path))
        Assert.Equal(wkPaths.OrderBy(Function(p) p, StringComparer.Ordinal), wkPaths)
        Sort("History_Menu_Button_002")
        wkPaths = Column(Function(d) LCase(d.Path))
        Assert.Equal(wkPaths.OrderByDescending(Function(p) p, StringComparer.Ordinal), wkPaths)
        Sort("History_Menu_Button_003")
        Dim wkDates = Column(Function(d) d.Access_Date)
        ' Either direction passes, so the fact holds whichever way the date sort runs.
        Assert.True(wkDates.SequenceEqual(wkDates.OrderBy(Function(d) d)) OrElse wkDates.SequenceEqual(wkDates.OrderByDescending(Function(d) d)))
        Sort("History_Menu_Button_004")
        Dim wkStatus = Column(Function(d) d.Status)
        Assert.True(wkStatus.SequenceEqual(wkStatus.OrderBy(Function(c) c)) OrElse wkStatus.SequenceEqual(wkStatus.OrderByDescending(Function(c) c)))
        Sort("History_Menu_Button_005")
        ' Button 005 must put the rows back in file order. Their Entry numbers then read 1 through
        ' 60, one per master row.
        Assert.Equal(Enumerable.Range(1, 60), Column(Function(d) CInt(d.Entry)))
    End Sub

    <Fact>
    Public Sub Deleted_Rows_Are_Erased_And_Reloading_Brings_Them_Back()
        ' Shift+H marks the held Gone row deleted, and Shift+E erases it. The used entries drop
        ' from 60 to 59.
        wkFiler.Key(Keys.Shift Or Keys.H)
        wkFiler.Key(Keys.Shift Or Keys.E)
        Assert.Equal(59, dtHistory_Data_Use_Entry)
        Assert.DoesNotContain(wkFiler.Gone, Column(Function(d) d.Path))
        ' Shift+U reloads from the master file, which still has the Gone row. Its file is still
        ' missing, so the row comes back held.
        wkFiler.Key(Keys.Shift Or Keys.U)
        Assert.Equal(60, dtHistory_Data_Use_Entry)
        Assert.Equal("H"c, Column(Function(d) d).First(Function(d) d.Path = wkFiler.Gone).Status)
    End Sub
End Class

''' <summary>A master of a document, a .log file that the extension table gives a program, and a program.</summary>
Public Class Filer_Started_Rows
    Inherits Filer_Started

    Public Sub New()
        ' Prepare runs after the base constructor has written its two-row master, and it replaces
        ' that master with three rows of its own.
        MyBase.New(0, AddressOf Prepare)
    End Sub

    Private Shared Sub Prepare(wkHome As String)
        ' The test's helper program is copied under two names. The copies only have to be program
        ' files that rows and the extension table can point to.
        Dim wkProgram = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Access_History_Key_Help.exe")
        File.Copy(wkProgram, Path.Combine(wkHome, "log_viewer.exe"), True)
        File.Copy(wkProgram, Path.Combine(wkHome, "tool.exe"), True)
        File.WriteAllText(Path.Combine(wkHome, "notes.log"), "")
        ' The extension table sends *.log files to log_viewer.exe, so the notes.log row opens with
        ' that program.
        Write_Extension_Data(wkHome, ("*.log", "log_viewer.exe"))
        File.WriteAllText(Path.Combine(wkHome, "History", "History_Master.Master"),
            "12/01/2026 10:00:00,F,A,<Created>," & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kept.txt") & vbCrLf &
            "12/01/2026 09:00:00,F,A,<Created>," & Path.Combine(wkHome, "notes.log") & vbCrLf &
            "12/01/2026 08:00:00,F,A,<Created>," & Path.Combine(wkHome, "tool.exe") & vbCrLf & "dtHistory_Ended : 3" & vbCrLf)
    End Sub
End Class

''' <summary>
''' Rows are opened, checked and shown on the three-row master of Filer_Started_Rows: a document, a
''' .log file and a program.
''' </summary>
Public Class Filer_Row_Tests
    Implements IClassFixture(Of Filer_Started_Rows)

    Private ReadOnly wkFiler As Filer_Started_Rows

    Public Sub New(wkStarted As Filer_Started_Rows)
        wkFiler = wkStarted
    End Sub

    ''' <summary>The window of the row that shows the path: History_Index_001_Form for the first row.</summary>
    Private Function Row_Window(wkPath As String) As Form
        ' A row at index 0 gives "001". First throws if no open row shows the path.
        Dim wkName = "History_Index_" & (Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = wkPath) + 1).ToString("000") & "_Form"
        Return Application.OpenForms.OfType(Of Form).First(Function(f) f.Visible AndAlso f.GetType().Name = wkName)
    End Function

    Private Function Opened_By(wkProgram As String, wkPath As String) As String
        ' Command_Of_Started gets the program expected to start and an action that clicks the
        ' row's data button. Its result is checked for the row's path.
        Return Access_History_Tests.Command_Of_Started(wkProgram, Sub() Run_Handler(Row_Window(wkPath), "History_Data_Button_Click", Nothing, EventArgs.Empty))
    End Function

    <Fact>
    Public Sub Clicking_A_Row_Opens_Its_Target()
        Dim wkLog = Path.Combine(wkFiler.Home, "notes.log")
        Dim wkTool = Path.Combine(wkFiler.Home, "tool.exe")
        ' A plain document opens with EXPLORER.EXE from the current directory, the .log file opens
        ' with its table program, and a program starts itself.
        Assert.Contains(wkFiler.Kept, Opened_By(Path.Combine(Environment.CurrentDirectory, "EXPLORER.EXE"), wkFiler.Kept))
        Assert.Contains(wkLog, Opened_By(Path.Combine(wkFiler.Home, "log_viewer.exe"), wkLog))
        Assert.Contains(wkTool, Opened_By(wkTool, wkTool))
    End Sub

    <Fact>
    Public Sub Clicking_The_Icon_Toggles_The_Check_And_A_Right_Click_Shows_The_Properties()
        Dim wkRow = Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = wkFiler.Kept)
        ' Each click on the icon flips the check, so two clicks leave the row unchecked again.
        Run_Handler(Row_Window(wkFiler.Kept), "History_Index_Image_Button_Click", Nothing, EventArgs.Empty)
        Assert.Equal("C"c, dtIndex(wkRow).Check)
        Run_Handler(Row_Window(wkFiler.Kept), "History_Index_Image_Button_Click", Nothing, EventArgs.Empty)
        Assert.NotEqual("C"c, dtIndex(wkRow).Check)
        Dim wkText As String = Nothing
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Index_Property_Form)(Sub(f)
                                                               wkText = f.History_Property_Label.Text
                                                               f.History_Property_Button.PerformClick()
                                                           End Sub)
            ' A right button MouseDown on the file button opens the property dialog. The answer
            ' copies its label and closes it with its button.
            Run_Handler(Row_Window(wkFiler.Kept), "History_File_Button_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        End Using
        Assert.Contains(wkFiler.Kept, wkText)
        ' Kept was written empty by Filer_Started, so its size shows as 0 B.
        Assert.Contains("0 B", wkText)
    End Sub

    <Fact>
    Public Sub The_Alt_Arrow_Keys_Select_Check_And_Open_A_Row()
        ' Two Alt+Down presses land on the notes.log row, which Alt+Right checks. Alt+Up then
        ' moves to the kept row, which Alt+Enter opens with EXPLORER.EXE.
        wkFiler.Key(Keys.Alt Or Keys.Down)
        wkFiler.Key(Keys.Alt Or Keys.Down)
        wkFiler.Key(Keys.Alt Or Keys.Right)
        Assert.Equal("C"c, dtIndex(Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = Path.Combine(wkFiler.Home, "notes.log"))).Check)
        wkFiler.Key(Keys.Alt Or Keys.Up)
        Assert.Contains(wkFiler.Kept, Access_History_Tests.Command_Of_Started(Path.Combine(Environment.CurrentDirectory, "EXPLORER.EXE"), Sub() wkFiler.Key(Keys.Alt Or Keys.Enter)))
    End Sub
End Class

''' <summary>Closing ends the filer, so it has a filer of its own.</summary>
Public Class Filer_Exit_Tests
    Implements IClassFixture(Of Filer_Started)

    Private ReadOnly wkFiler As Filer_Started

    Public Sub New(wkStarted As Filer_Started)
        wkFiler = wkStarted
    End Sub

    <Fact>
    Public Sub Alt_T_Writes_The_Log_And_Closes_The_Filer()
        ' Alt+T writes the log at dcProgram_Temp_Log_Path, then leaves no visible window of the
        ' program's assembly.
        wkFiler.Key(Keys.Alt Or Keys.T)
        Assert.True(File.Exists(dcProgram_Temp_Log_Path))
        Assert.DoesNotContain(Application.OpenForms.OfType(Of Form), Function(f) f.Visible AndAlso f.GetType().Assembly Is GetType(History_Menu_Form).Assembly)
    End Sub
End Class
