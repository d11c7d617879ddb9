Imports System.IO
Imports Access_History_Aggregate.History_Module_Table

''' <summary>
''' The aggregate program (005), started as the merge starts it, from the tests' output folder,
''' which is its home; its History folder gets the .History_Aggregate files the tests make.
''' </summary>
Public Class Aggregate_Tests

    Private Shared ReadOnly dcHome As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly dcHistory As String = Path.Combine(dcHome, "History")
    ''' <summary>
    ''' kept.txt is written empty, and gone.txt never is, so the rows for the first come out with
    ''' status A and those for the second with H.
    ''' </summary>
    Private Shared ReadOnly dcKept As String = Path.Combine(dcHome, "kept.txt")
    Private Shared ReadOnly dcGone As String = Path.Combine(dcHome, "gone.txt")
    ''' <summary>
    ''' The master's name carries the current year and month from Now, as six digits. The tests
    ''' therefore read the same month's master that the program writes during the run.
    ''' </summary>
    Private Shared ReadOnly dcMaster As String = Path.Combine(dcHistory, "History_Aggregate_Master_" & Format(Now, "yyyyMM") & ".Master_Aggregate")

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts with no Access_History
    ''' registry key, an empty History folder, an existing kept.txt and freshly saved registered
    ''' state.
    ''' </summary>
    Public Sub New()
        ' A program closed by an earlier test leaves a quit message that would end the next dialog.
        Application.DoEvents()
        ' Passing False lets the delete go ahead without an error when the key is already absent.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Access_History", False)
        ' Deleting and recreating History drops any master, aggregate or "_Old" folder an earlier
        ' test left behind.
        If Directory.Exists(dcHistory) Then Directory.Delete(dcHistory, True)
        Directory.CreateDirectory(dcHistory)
        File.WriteAllText(dcKept, "")
        Save_Registered_State(1, dcHome, 1)
    End Sub

    Private Shared Sub Write_Aggregate(wkName As String, ParamArray wkRows As String())
        ' Writes the rows joined by CRLF, then a trailer line holding the row count. Two rows give
        ' two lines followed by "dtHistory_Ended : 2".
        File.WriteAllText(Path.Combine(dcHistory, wkName & ".History_Aggregate"), String.Join(vbCrLf, wkRows) & vbCrLf & "dtHistory_Ended : " & wkRows.Length & vbCrLf)
    End Sub

    Private Shared Sub Run_Aggregate()
        ' Each argument is wrapped in quotes, so a home path with spaces stays one argument to the
        ' exe run under mono. UseShellExecute False starts the process directly.
        Using wkRun = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dcHome, "Access_History_Aggregate.exe") & """ ""Aggregate""") With {.UseShellExecute = False})
            ' WaitForExit returns False after 60 seconds, so a program that never ends fails the
            ' test instead of hanging it.
            Assert.True(wkRun.WaitForExit(60000), "the aggregate ends by itself")
        End Using
    End Sub

    ''' <summary>The master's row for a path.</summary>
    Private Shared Function Row(wkPath As String) As String()
        ' Field 13 holds the path. Single also proves the master has exactly one row per path, and
        ' it throws on none or two.
        Return Csv_Rows(dcMaster).Single(Function(f) f(13) = wkPath)
    End Function

    ''' <summary>The master's row for a path: total, changed, created, deleted, renamed and status.</summary>
    Private Shared Function Totals(wkPath As String) As String
        Dim wkRow = Row(wkPath)
        ' Fields 3 to 7 are the counts and field 10 is the status. For kept.txt in the first test
        ' this gives "3,1,1,0,1,A".
        Return String.Join(",", wkRow(3), wkRow(4), wkRow(5), wkRow(6), wkRow(7), wkRow(10))
    End Function

    <Fact>
    Public Sub Each_Path_Is_Counted_Missing_Paths_Held_And_The_Inputs_Deleted()
        ' kept.txt gets Created, Changed and Renamed, which totals 3 with one of each kind and
        ' status A because the file exists. gone.txt gets one Deleted and status H because it does
        ' not exist.
        Write_Aggregate("History_Aggregate_20261201_100000_01_001",
                        "12/01/2026 10:00:00,F,A,<Created>," & dcKept,
                        "12/01/2026 10:05:00,F,A,<Changed>," & dcKept,
                        "12/01/2026 10:06:00,F,A,<Renamed>," & dcKept,
                        "12/01/2026 10:07:00,F,A,<Deleted>," & dcGone,
                        "12/01/2026 10:09:00,F,A,<Changed>," & Path.Combine(dcHome, "tool.exe"),
                        "12/01/2026 10:10:00,P,A,<Changed>," & dcHistory)
        Run_Aggregate()
        Assert.Equal("3,1,1,0,1,A", Totals(dcKept))
        Assert.Equal("1,0,0,1,0,H", Totals(dcGone))
        ' The folder row takes no ID or extension from the .exe row before it.
        Dim wkFolder = Row(dcHistory)
        ' Field 9 is the folder row's ID and field 15 its extension; they must be N and empty.
        Assert.Equal({"N", ""}, {wkFolder(9), wkFolder(15)})
        ' The totalled inputs must be gone from History once the run ends.
        Assert.Empty(Directory.GetFiles(dcHistory, "*.History_Aggregate"))
    End Sub

    <Fact>
    Public Sub A_Second_Run_Adds_To_The_Months_Master()
        ' A path holding a comma checks that the master keeps it whole across being written and
        ' read back.
        Dim wkComma = Path.Combine(dcHome, "kept,2.txt")
        File.WriteAllText(wkComma, "")
        Write_Aggregate("History_Aggregate_20261201_100000_01_001", "12/01/2026 10:00:00,F,A,<Created>," & dcKept, "12/01/2026 10:00:00,F,A,<Created>," & wkComma)
        Run_Aggregate()
        Write_Aggregate("History_Aggregate_20261202_100000_01_001", "12/02/2026 10:00:00,F,A,<Changed>," & dcKept, "12/02/2026 10:00:00,F,A,<Changed>," & wkComma)
        Run_Aggregate()
        ' The second run adds to the first run's row rather than replacing it: one Created plus
        ' one Changed gives 2,1,1,0,0.
        Assert.Equal("2,1,1,0,0,A", Totals(dcKept))
        Assert.Equal("2,1,1,0,0,A", Totals(wkComma))
    End Sub

    ''' <summary>The aggregate's own steps, run here so that the test answers its error form.</summary>
    Private Shared Sub Aggregate_Here(wkAnswer As Action(Of Access_History_Aggregate.History_Aggregate_Error_Form))
        History_Module_Table_Sub_First_Initilaize()
        ' The History folder is set after the initialization, so the module folder list reads the
        ' test's folder.
        dcProgram_History_File_Dir = dcHistory
        Using answers As New Dialog_Answers()
            answers.Answer(wkAnswer)
            Access_History_Aggregate.History_Aggregate_Module_Folder.History_Aggregate_Module_Folder_List_History_Aggregate()
            Access_History_Aggregate.History_View_Module_History.History_Aggregate_Module_History_Data_Make()
            ' Pending at zero requires the queued answer to have been used, which shows that the
            ' error form did appear.
            Assert.Equal(0, answers.Pending)
        End Using
    End Sub

    <Fact>
    Public Sub A_Retry_Counts_Once_And_A_Log_It_Cannot_Read_Or_Total_Is_Kept()
        ' The second row's date cannot be read, which raises the error form. The answer rewrites
        ' the log with readable rows and presses Retry.
        Write_Aggregate("History_Aggregate_20261201_100000_01_001", "12/01/2026 10:00:00,F,A,<Created>," & dcKept, "not a date,F,A,<Changed>," & dcKept)
        Aggregate_Here(Sub(f)
                           Write_Aggregate("History_Aggregate_20261201_100000_01_001", "12/01/2026 10:00:00,F,A,<Created>," & dcKept, "12/01/2026 10:01:00,F,A,<Changed>," & dcKept)
                           f.History_File_Retry_Button.PerformClick()
                       End Sub)
        ' After the retry the log counts once, as Created plus Changed, and not again for the
        ' failed pass.
        Assert.Equal("2,1,1,0,0,A", Totals(dcKept))

        Dim wkSecond = Path.Combine(dcHistory, "History_Aggregate_20261202_100000_01_001.History_Aggregate")
        Write_Aggregate("History_Aggregate_20261202_100000_01_001", "not a date,F,A,<Changed>," & dcKept)
        Dim wkShown As String = Nothing
        Aggregate_Here(Sub(f)
                           wkShown = f.History_File_File_Label.Text
                           f.History_File_Skip_Button.PerformClick()
                       End Sub)
        Assert.Contains(Path.GetFileName(wkSecond), wkShown)
        Assert.True(File.Exists(wkSecond), "the log it could not read is kept")

        ' A folder in the way of the month's master's "_Old" name stops the rename.
        Write_Aggregate("History_Aggregate_20261202_100000_01_001", "12/02/2026 10:00:00,F,A,<Changed>," & dcKept)
        ' A directory already sits at the master's "_Old" path, so the rename fails and the log
        ' must stay with the totals left at 2.
        Directory.CreateDirectory(dcMaster & "_Old")
        Aggregate_Here(Sub(f) f.History_File_Skip_Button.PerformClick())
        Assert.True(File.Exists(wkSecond), "the log it could not total is kept")
        Assert.Equal("2,1,1,0,0,A", Totals(dcKept))
    End Sub
End Class
