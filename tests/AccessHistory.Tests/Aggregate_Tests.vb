Imports System.IO
Imports System.Reflection
Imports Access_History_Aggregate.History_Module_Table

''' <summary>
''' The aggregate program (005), started as the merge starts it, from the tests' output folder,
''' which is its home; its History folder gets the .History_Aggregate files the tests make.
''' </summary>
Public Class Aggregate_Tests

    Private Shared ReadOnly dcHome As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly dcHistory As String = Path.Combine(dcHome, "History")
    Private Shared ReadOnly dcKept As String = Path.Combine(dcHome, "kept.txt")
    Private Shared ReadOnly dcGone As String = Path.Combine(dcHome, "gone.txt")
    Private Shared ReadOnly dcMaster As String = Path.Combine(dcHistory, "History_Aggregate_Master_" & Format(Now, "yyyyMM") & ".Master_Aggregate")

    Public Sub New()
        ' A program closed by an earlier test leaves a quit message that would end the next dialog.
        Application.DoEvents()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Access_History", False)
        If Directory.Exists(dcHistory) Then Directory.Delete(dcHistory, True)
        Directory.CreateDirectory(dcHistory)
        File.WriteAllText(dcKept, "")
        Save_Registered_State(1, dcHome, 1)
    End Sub

    Private Shared Sub Write_Aggregate(wkName As String, ParamArray wkRows As String())
        File.WriteAllText(Path.Combine(dcHistory, wkName & ".History_Aggregate"), String.Join(vbCrLf, wkRows) & vbCrLf & "dtHistory_Ended : " & wkRows.Length & vbCrLf)
    End Sub

    Private Shared Sub Run_Aggregate()
        Using wkRun = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dcHome, "Access_History_Aggregate.exe") & """ ""Aggregate""") With {.UseShellExecute = False})
            Assert.True(wkRun.WaitForExit(60000), "the aggregate ends by itself")
        End Using
    End Sub

    ''' <summary>The master's row for a path: total, changed, created, deleted, renamed and status.</summary>
    Private Shared Function Totals(wkPath As String) As String
        Dim wkRow = File.ReadAllLines(dcMaster).Select(Function(l) l.Split(","c)).Single(Function(f) f(13) = wkPath)
        Return String.Join(",", wkRow(3), wkRow(4), wkRow(5), wkRow(6), wkRow(7), wkRow(10))
    End Function

    <Fact>
    Public Sub Each_Path_Is_Counted_Missing_Paths_Held_And_The_Inputs_Deleted()
        Write_Aggregate("History_Aggregate_20261201_100000_01_001",
                        "12/01/2026 10:00:00,F,A,<Created>," & dcKept,
                        "12/01/2026 10:05:00,F,A,<Changed>," & dcKept,
                        "12/01/2026 10:06:00,F,A,<Renamed>," & dcKept,
                        "12/01/2026 10:07:00,F,A,<Deleted>," & dcGone)
        Run_Aggregate()
        Assert.Equal("3,1,1,0,1,A", Totals(dcKept))
        Assert.Equal("1,0,0,1,0,H", Totals(dcGone))
        Assert.Empty(Directory.GetFiles(dcHistory, "*.History_Aggregate"))
    End Sub

    <Fact>
    Public Sub A_Second_Run_Adds_To_The_Months_Master()
        Write_Aggregate("History_Aggregate_20261201_100000_01_001", "12/01/2026 10:00:00,F,A,<Created>," & dcKept)
        Run_Aggregate()
        Write_Aggregate("History_Aggregate_20261202_100000_01_001", "12/02/2026 10:00:00,F,A,<Changed>," & dcKept)
        Run_Aggregate()
        Assert.Equal("2,1,1,0,0,A", Totals(dcKept))
    End Sub

    <Fact>
    Public Sub A_File_It_Cannot_Read_Shows_The_Error_Form()
        Write_Aggregate("broken", "not a date,F,A,<Created>," & dcKept)
        dcProgram_History_Master_Path = Path.Combine(dcHistory, "broken.History_Aggregate")
        Dim wkShown As String = Nothing
        Using answers As New Dialog_Answers()
            answers.Answer(Of Access_History_Aggregate.History_Aggregate_Error_Form)(Sub(f)
                                                                                        wkShown = f.History_File_File_Label.Text
                                                                                        f.History_File_Skip_Button.PerformClick()
                                                                                    End Sub)
            GetType(Access_History_Aggregate.History_Aggregate_Form).Assembly.GetType("Access_History_Aggregate.History_View_Module_History") _
                .GetMethod("History_View_Module_dtHistory_Data_Csv_Read", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing)
        End Using
        Assert.Contains("broken.History_Aggregate", wkShown)
    End Sub
End Class
