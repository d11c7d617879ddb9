Imports System.IO
Imports Access_History_Index
Imports Access_History_Index.History_Module_Table

''' <summary>
''' Starts the filer (007) once, behind the registered state, on a master of two rows. Like the
''' viewers, its home is the folder of the program that runs it, here the test host's folder.
''' </summary>
Public Class Filer_Started
    Implements IDisposable

    ''' <summary>
    ''' Home, Kept and Gone are fixed at construction. The master rows and each fact's asserts are
    ''' built from them.
    ''' </summary>
    Public ReadOnly Home As String = Test_Host_Home
    ''' <summary>
    ''' Kept is created empty by the constructor, while Gone is never created, so its row starts
    ''' held.
    ''' </summary>
    Public ReadOnly Kept As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kept.txt")
    Public ReadOnly Gone As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gone.txt")
    Public ReadOnly Form As History_Menu_Form
    ''' <summary>
    ''' Statuses are taken once, right after the start and keyed by path, so later facts cannot
    ''' change what the start showed.
    ''' </summary>
    Public ReadOnly Shown_Status As New Dictionary(Of String, Char)
    ''' <summary>
    ''' This is the number of open rows on the first page. The page facts use it as the page length.
    ''' </summary>
    Public ReadOnly Shown_Rows As Integer

    Public Sub New()
        Me.New(0)
    End Sub

    ''' <summary>
    ''' A master of the two rows and as many more rows of the kept file; wkPrepare readies the home
    ''' before the start.
    ''' </summary>
    Protected Sub New(wkMore As Integer, Optional wkPrepare As Action(Of String) = Nothing)
        Start_In_A_Clean_Home(Home)
        File.WriteAllText(Kept, "")
        Directory.CreateDirectory(Path.Combine(Home, "History"))
        ' There are two fixed rows and then wkMore rows of Kept, with minutes of i Mod 60. The
        ' count line is 2 + wkMore, so wkMore of 58 gives "dtHistory_Ended : 60".
        File.WriteAllText(Path.Combine(Home, "History", "History_Master.Master"),
            "12/01/2026 10:00:00,F,A,<Created>," & Kept & vbCrLf &
            "12/01/2026 09:00:00,F,A,<Changed>," & Gone & vbCrLf &
            String.Concat(Enumerable.Range(1, wkMore).Select(Function(i) "11/01/2026 09:" & (i Mod 60).ToString("00") & ":00,F,A,<Changed>," & Kept & vbCrLf)) &
            "dtHistory_Ended : " & (2 + wkMore) & vbCrLf)
        ' wkPrepare runs after the master is written and before the form is made, so it may
        ' overwrite the master and add files to the home.
        wkPrepare?.Invoke(Home)
        ' Each fixture starts a new filer, as a new run of the program would.
        Global.Access_History_Index.My.MyProject.Forms.History_Menu_Form = Nothing
        ' Setting the My.Forms entry to Nothing disposes the old form, and reading it creates a
        ' new one.
        Form = Global.Access_History_Index.My.MyProject.Forms.History_Menu_Form
        Form.Show()
        ' The start ends with a timer 200 ms after the window shows; a key before it would meet it.
        Access_History_Started.Pump(Function() dtHistory_Menu_Form_Mode = "Index")
        For Each wkRow In Rows()
            Shown_Status(Path_Of(wkRow)) = dtIndex(wkRow).Status
        Next
        Shown_Rows = Rows().Count()
    End Sub

    ''' <summary>The index rows open on the page.</summary>
    Public Shared Function Rows() As IEnumerable(Of Integer)
        ' Only index entries whose Mode is "O" count as shown, out of the first dtIndex_Max_Entry
        ' entries.
        Return Enumerable.Range(0, dtIndex_Max_Entry).Where(Function(i) dtIndex(i).Mode = "O"c)
    End Function

    Public Shared Function Path_Of(wkRow As Integer) As String
        ' History_Entry counts from 1, so 1 is subtracted to reach the data array.
        Return dtHistory_Data(dtIndex(wkRow).History_Entry - 1).Path
    End Function

    Public Sub Key(wkKeys As Keys)
        ' Keys bypass the message queue: the form's KeyDown handler is called with the form as
        ' sender.
        Run_Handler(Form, "History_Main_Form_KeyDown", Form, New KeyEventArgs(wkKeys))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The filer's windows close as they would when its process ends, so the next filer opens new ones.
        For Each wkWindow In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Assembly Is GetType(History_Menu_Form).Assembly).ToList()
            wkWindow.Close()
        Next
        Remove_Data_Folders(Home)
    End Sub
End Class

Public Class Filer_Tests
    Implements IClassFixture(Of Filer_Started)

    Private ReadOnly wkFiler As Filer_Started

    Public Sub New(wkStarted As Filer_Started)
        wkFiler = wkStarted
    End Sub

    <Fact>
    Public Sub Start_Shows_The_Master_As_Index_Rows_With_Hold_For_Missing_Paths()
        ' The master written by the default constructor has two rows, and both fit on the first
        ' page.
        Assert.Equal(2, wkFiler.Shown_Rows)
        Assert.Equal("A"c, wkFiler.Shown_Status(wkFiler.Kept))
        Assert.Equal("H"c, wkFiler.Shown_Status(wkFiler.Gone))
    End Sub

    <Fact>
    Public Sub Checked_Rows_Are_Deleted_And_Restored()
        ' The row is looked up again after each key, so the fact holds even if the key moves the
        ' path to another index row.
        Dim wkRow = Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = wkFiler.Kept)
        dtIndex(wkRow).Check = "C"c
        wkFiler.Key(Keys.Shift Or Keys.D)
        wkRow = Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = wkFiler.Kept)
        Assert.Equal("D"c, dtIndex(wkRow).Status)
        dtIndex(wkRow).Check = "C"c
        wkFiler.Key(Keys.Shift Or Keys.R)
        wkRow = Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = wkFiler.Kept)
        Assert.Equal("A"c, dtIndex(wkRow).Status)
    End Sub
    <Fact>
    Public Sub All_Rows_Are_Checked_And_Unchecked_And_The_Log_Written()
        ' Shift+C checks every open row, Shift+F clears every check, and Shift+V writes the log
        ' file.
        wkFiler.Key(Keys.Shift Or Keys.C)
        Assert.All(Filer_Started.Rows(), Sub(i) Assert.Equal("C"c, dtIndex(i).Check))
        wkFiler.Key(Keys.Shift Or Keys.F)
        Assert.All(Filer_Started.Rows(), Sub(i) Assert.NotEqual("C"c, dtIndex(i).Check))
        wkFiler.Key(Keys.Shift Or Keys.V)
        Assert.True(File.Exists(dcProgram_Temp_Log_Path))
    End Sub
    <Fact>
    Public Sub Held_Rows_Are_Marked_Deleted()
        ' Only the held row of the missing Gone file is marked deleted. The kept row keeps status
        ' A.
        wkFiler.Key(Keys.Shift Or Keys.H)
        Assert.Equal("D"c, dtIndex(Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = wkFiler.Gone)).Status)
        Assert.Equal("A"c, dtIndex(Filer_Started.Rows().First(Function(i) Filer_Started.Path_Of(i) = wkFiler.Kept)).Status)
    End Sub
    <Fact>
    Public Sub Alt_L_Hides_And_Shows_The_Rows()
        ' This counts the visible row windows, whose type names start with History_Index_0.
        Dim wkShown = Function() Application.OpenForms.OfType(Of Form).Count(Function(f) f.Visible AndAlso f.GetType().Name.StartsWith("History_Index_0"))
        wkFiler.Key(Keys.Alt Or Keys.L)
        Assert.Equal(0, wkShown())
        wkFiler.Key(Keys.Alt Or Keys.L)
        ' The second Alt+L shows both rows again.
        Assert.Equal(2, wkShown())
    End Sub
    <Fact>
    Public Sub Alt_Z_Shows_The_Resource_Status()
        Dim wkText As String = Nothing
        Using answers As New Dialog_Answers()
            ' The answer closes the message form itself after copying its text.
            answers.Answer(Of History_Menu_Message_Time_Form)(Sub(f)
                                                                  wkText = f.History_Msg_Label.Text
                                                                  f.Close()
                                                              End Sub)
            wkFiler.Key(Keys.Alt Or Keys.Z)
        End Using
        Assert.Contains("物理メモリ使用量", wkText)
    End Sub
End Class

''' <summary>
''' Saving adds a file to the Save folder, so this class has a filer of its own.
''' </summary>
Public Class Filer_Save_Tests
    Implements IClassFixture(Of Filer_Started)

    Private ReadOnly wkFiler As Filer_Started

    Public Sub New(wkStarted As Filer_Started)
        wkFiler = wkStarted
    End Sub

    <Fact>
    Public Sub The_Shown_History_Is_Saved_As_A_Save_File()
        Using answers As New Dialog_Answers()
            answers.Answer(Of History_Menu_Left_Form)(Sub(f) f.History_Menu_Button_001.PerformClick())
            wkFiler.Key(Keys.Alt Or Keys.S)
            Assert.Equal(0, answers.Pending)
        End Using
        ' Single requires exactly one Save_Master file in the Save folder.
        Dim wkSaved = Directory.GetFiles(Path.Combine(wkFiler.Home, "Save"), "*.Save_Master").Single()
        Assert.Contains(File.ReadAllLines(wkSaved), Function(l) l.EndsWith("," & wkFiler.Kept))
    End Sub
End Class

''' <summary>A master longer than a page.</summary>
Public Class Filer_Started_Pages
    Inherits Filer_Started

    Public Sub New()
        ' With 58 more rows, the master has 60 rows.
        MyBase.New(58)
    End Sub
End Class

Public Class Filer_Page_Tests
    Implements IClassFixture(Of Filer_Started_Pages)

    Private ReadOnly wkFiler As Filer_Started_Pages

    Public Sub New(wkStarted As Filer_Started_Pages)
        wkFiler = wkStarted
    End Sub

    <Fact>
    Public Sub Rows_Come_A_Page_At_A_Time_And_Page_Down_Shows_The_Next()
        Dim wkPage = wkFiler.Shown_Rows
        ' The first page holds at most 50 rows and fewer than all 60.
        Assert.InRange(wkPage, 1, 50)
        Assert.True(wkPage < 60, "the first page holds part of the 60 rows")
        Dim wkFirst = Filer_Started.Rows().Select(Function(i) dtIndex(i).History_Entry).ToList()
        wkFiler.Key(Keys.PageDown)
        Dim wkSecond = Filer_Started.Rows().Select(Function(i) dtIndex(i).History_Entry).ToList()
        Assert.NotEmpty(wkSecond)
        Assert.Empty(wkFirst.Intersect(wkSecond))
        ' Pages follow on without a gap. For example, if the first page showed 30 entries, the
        ' next one starts at entry 31.
        Assert.Equal(wkPage + 1, wkSecond.Min())
    End Sub

    <Fact>
    Public Sub The_Page_Picker_Shows_The_Chosen_Page_And_Page_Up_The_One_Before()
        Using answers As New Dialog_Answers()
            ' Button 002 of the page picker chooses page 2, which dtPage_Proc_Entry then records.
            answers.Answer(Of History_Index_Page_Form)(Sub(f) f.History_Page_Name_Button_002.PerformClick())
            wkFiler.Key(Keys.Alt Or Keys.P)
            Assert.Equal(0, answers.Pending)
        End Using
        Assert.Equal(2, dtPage_Proc_Entry)
        Assert.Equal(wkFiler.Shown_Rows + 1, Filer_Started.Rows().Min(Function(i) dtIndex(i).History_Entry))
        wkFiler.Key(Keys.PageUp)
        ' PageUp returns to page 1, which starts at entry 1.
        Assert.Equal(1, Filer_Started.Rows().Min(Function(i) dtIndex(i).History_Entry))
    End Sub

    <Fact>
    Public Sub A_Page_Ends_Above_The_Screen_Bottom_And_At_50_Rows()
        ' The bottom edge of every shown row stays within dcWindows_Max_Height.
        Assert.InRange(Filer_Started.Rows().Max(Function(i) dtIndex(i).Top + dtIndex(i).Height), 0, dcWindows_Max_Height)
        ' On a screen tall enough for all 60 rows, the page still stops at 50; reloading pages again.
        Dim wkHeight = dcWindows_Max_Height
        ' With a height that does not limit the page, only the 50-row cap can end it.
        dcWindows_Max_Height = 30000
        Try
            wkFiler.Key(Keys.Shift Or Keys.U)
            Assert.Equal(50, Filer_Started.Rows().Count())
        Finally
            ' The height is restored and the pages reloaded even if the assert fails, so later
            ' facts see the normal paging.
            dcWindows_Max_Height = wkHeight
            wkFiler.Key(Keys.Shift Or Keys.U)
        End Try
    End Sub
End Class
