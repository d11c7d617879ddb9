Imports System.IO
Imports Microsoft.Win32
Imports Access_History
Imports Access_History.History_Module_Table
Imports Access_History.History_Module_Merge_Table

''' <summary>
''' The merge program (002), started as Access_History starts it, from the tests' output folder,
''' which is its home; its History folder gets the .history files the tests make.
''' </summary>
Public Class Merge_Tests

    ''' <summary>
    ''' The merge program is started from this folder, and Save_Registered_State names it as the
    ''' home, so its History folder is the one below.
    ''' </summary>
    Private Shared ReadOnly dcHome As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly dcHistory As String = Path.Combine(dcHome, "History")
    Private Shared ReadOnly dcMaster As String = Path.Combine(dcHistory, "History_Master.Master")
    ''' <summary>
    ''' kept.txt exists on disk, so rows naming it keep A, while gone.txt is never made and its row
    ''' turns to H. kept,2.txt puts a comma inside a path.
    ''' </summary>
    Private Shared ReadOnly dcKept As String = Path.Combine(dcHome, "kept.txt")
    Private Shared ReadOnly dcKept_Comma As String = Path.Combine(dcHome, "kept,2.txt")

    ''' <summary>
    ''' xUnit builds a new instance for each Fact. Every test therefore starts with no
    ''' Access_History registry key, an empty History folder and both kept files present.
    ''' </summary>
    Public Sub New()
        ' Passing False lets the first run pass when the key doesn't exist yet.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Access_History", False)
        If Directory.Exists(dcHistory) Then Directory.Delete(dcHistory, True)
        Directory.CreateDirectory(dcHistory)
        File.WriteAllText(dcKept, "")
        File.WriteAllText(dcKept_Comma, "")
    End Sub

    Private Shared Sub Write_History(wkName As String, ParamArray wkRows As String())
        ' Rows are joined by CRLF and closed by a trailer holding the row count and ",0". For
        ' example, three rows end in "dtHistory_Ended : 3,0".
        File.WriteAllText(Path.Combine(dcHistory, wkName), String.Join(vbCrLf, wkRows) & vbCrLf & "dtHistory_Ended : " & wkRows.Length & ",0" & vbCrLf)
    End Sub

    ''' <summary>Runs Access_History_Merge.exe "Merge" and waits until it ends by itself.</summary>
    Private Shared Sub Run_Merge()
        ' mono runs the built exe with the argument Merge. No shell is involved, so the quoted
        ' path reaches it whole.
        Using wkMerge = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dcHome, "Access_History_Merge.exe") & """ ""Merge""") With {.UseShellExecute = False})
            ' WaitForExit returns False if the program is still running after 60 seconds, and the
            ' assert then fails.
            Assert.True(wkMerge.WaitForExit(60000), "the merge ends by itself")
        End Using
    End Sub

    Private Shared Function Master_Rows() As String()
        ' Any U+FEFF at the start of a line is dropped so that rows compare as plain text.
        Return File.ReadAllLines(dcMaster).Select(Function(l) l.TrimStart(ChrW(&HFEFF))).ToArray()
    End Function

    <Fact>
    Public Sub Merge_Writes_The_Master_Marks_Missing_Paths_H_And_Deletes_The_Inputs()
        ' The arguments are setup finished (1), home dcHome and option 16 off (0), the three
        ' values the other tests vary.
        Save_Registered_State(1, dcHome, 0)
        Write_History("History_Master_20261201_100000_01_001.history",
                      "12/01/2026 10:00:00,F,A,<Created>," & dcKept,
                      "12/01/2026 10:00:01,F,A,<Deleted>," & Path.Combine(dcHome, "gone.txt"),
                      "12/01/2026 10:00:02,F,A,<Created>," & dcKept_Comma)
        Run_Merge()
        Dim wkRows = Master_Rows()
        Assert.Contains("12/01/2026 10:00:00,F,A,<Created>," & dcKept, wkRows)
        ' The row for the missing gone.txt has its third field changed from A to H, and its other
        ' fields stay as written.
        Assert.Contains("12/01/2026 10:00:01,F,H,<Deleted>," & Path.Combine(dcHome, "gone.txt"), wkRows)
        ' A comma in a path stays part of it.
        Assert.Contains("12/01/2026 10:00:02,F,A,<Created>," & dcKept_Comma, wkRows)
        ' The master's trailer carries the row count without the ",0" that the inputs have.
        Assert.Equal("dtHistory_Ended : 3", wkRows.Last())
        Assert.Empty(Directory.GetFiles(dcHistory, "*.history"))
        Using wkKey = Registry.CurrentUser.OpenSubKey("Software\Access_History\Access_History_0200\Option_Section")
            ' The run records today's date and a processed count of 1 in the Option_Section key.
            Assert.Equal(Format(Now, "yyyyMMdd"), wkKey.GetValue("dtOption_Merge_Date"))
            Assert.Equal(1, CInt(wkKey.GetValue("dtOption_Merge_Proc_Count")))
        End Using
    End Sub

    <Fact>
    Public Sub A_Second_Merge_Adds_To_The_Existing_Master()
        Save_Registered_State(1, dcHome, 0)
        Write_History("History_Master_20261201_100000_01_001.history", "12/01/2026 10:00:00,F,A,<Created>," & dcKept)
        Run_Merge()
        Write_History("History_Master_20261202_100000_01_001.history", "12/02/2026 09:00:00,F,A,<Changed>," & dcKept)
        Run_Merge()
        Dim wkRows = Master_Rows()
        Assert.Contains("12/01/2026 10:00:00,F,A,<Created>," & dcKept, wkRows)
        Assert.Contains("12/02/2026 09:00:00,F,A,<Changed>," & dcKept, wkRows)
        ' The count covers both runs' rows, which shows the second merge added to the master
        ' rather than replacing it.
        Assert.Equal("dtHistory_Ended : 2", wkRows.Last())
    End Sub

    <Fact>
    Public Sub Option_16_Hands_The_Inputs_To_The_Aggregate()
        ' With option 16 at 1, the inputs still leave History as .history files and come back as
        ' .History_Aggregate files for the aggregate program.
        Save_Registered_State(1, dcHome, 1)
        Write_History("History_Master_20261201_100000_01_001.history", "12/01/2026 10:00:00,F,A,<Created>," & dcKept)
        Run_Merge()
        Assert.Empty(Directory.GetFiles(dcHistory, "*.history"))
        ' The aggregate program the merge started totals the file moved aside into the month's master.
        Dim wkMaster = Path.Combine(dcHistory, "History_Aggregate_Master_" & Format(Now, "yyyyMM") & ".Master_Aggregate")
        Dim wkEnd = Now.AddSeconds(60)
        ' Polls every 200 ms, for up to 60 seconds, until the month's aggregate master exists and
        ' no .History_Aggregate file is left. The asserts after it fail if time ran out.
        While (Not File.Exists(wkMaster) OrElse Directory.GetFiles(dcHistory, "*.History_Aggregate").Length > 0) AndAlso Now < wkEnd
            Threading.Thread.Sleep(200)
        End While
        ' The aggregate master holds the path in double quotes between commas.
        Assert.Contains(File.ReadAllLines(wkMaster), Function(l) l.Contains(",""" & dcKept & ""","))
        Assert.Empty(Directory.GetFiles(dcHistory, "*.History_Aggregate"))
    End Sub

    <Fact>
    Public Sub Without_A_Finished_Setup_It_Merges_Nothing()
        ' A setup state of 0 stops the merge before it reads anything: the input stays and no
        ' master is written.
        Save_Registered_State(0, dcHome, 0)
        Write_History("History_Master_20261201_100000_01_001.history", "12/01/2026 10:00:00,F,A,<Created>," & dcKept)
        Run_Merge()
        Assert.Single(Directory.GetFiles(dcHistory, "*.history"))
        Assert.False(File.Exists(dcMaster))
    End Sub

    <Fact>
    Public Sub A_File_It_Cannot_Read_Shows_The_Error_Form()
        ' This test calls the merge inside this process, so the tables are initialised first and
        ' the file path and option are set directly.
        History_Module_Table_Sub_First_Initilaize()
        Write_History("broken.history", "not a date,F,A,<Created>," & dcKept)
        dtHistory_Folder_Read.Path = Path.Combine(dcHistory, "broken.history")
        dtOption_Select_16 = 2
        Dim wkShown As String = Nothing
        Using answers As New Dialog_Answers()
            ' The answer records the label that names the file, then presses Skip so the merge
            ' goes on.
            answers.Answer(Of History_File_Error_Form)(Sub(f)
                                                           wkShown = f.History_File_File_Label.Text
                                                           f.History_File_Skip_Button.PerformClick()
                                                       End Sub)
            History_Module_Master_Marge.History_Module_History_File_Marge_Proc()
        End Using
        Assert.Contains("broken.history", wkShown)
        ' Skipping the unreadable file leaves no rows in use.
        Assert.Equal(0, dtHistory_Data_Use_Entry)
    End Sub
End Class
