Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Access_History_Index
Imports Access_History_Index.History_Module_Table

''' <summary>
''' Starts the filer (007) once, behind the registered state, on a master of two rows. Like the
''' viewers, its home is the folder of the program that runs it, here the test host's folder.
''' </summary>
Public Class Filer_Started
    Implements IDisposable

    Public ReadOnly Home As String = Path.GetDirectoryName(Path.GetFullPath(Environment.GetCommandLineArgs()(0)))
    Public ReadOnly Kept As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kept.txt")
    Public ReadOnly Gone As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gone.txt")
    Public ReadOnly Form As History_Menu_Form
    Public ReadOnly Shown_Status As New Dictionary(Of String, Char)

    Public Sub New()
        Application.DoEvents()
        Remove_Data_Folders(Home)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Access_History", False)
        Save_Registered_State(1, Home, 0)
        File.WriteAllText(Kept, "")
        Directory.CreateDirectory(Path.Combine(Home, "History"))
        File.WriteAllText(Path.Combine(Home, "History", "History_Master.Master"),
            "12/01/2026 10:00:00,F,A,<Created>," & Kept & vbCrLf &
            "12/01/2026 09:00:00,F,A,<Changed>," & Gone & vbCrLf & "dtHistory_Ended : 2" & vbCrLf)
        Form = Global.Access_History_Index.My.MyProject.Forms.History_Menu_Form
        Form.Show()
        For Each wkRow In Rows()
            Shown_Status(Path_Of(wkRow)) = dtIndex(wkRow).Status
        Next
    End Sub

    ''' <summary>The index rows in use on the page.</summary>
    Public Shared Function Rows() As IEnumerable(Of Integer)
        Return Enumerable.Range(0, dtIndex_Max_Entry).Where(Function(i) dtIndex(i).History_Entry > 0)
    End Function

    Public Shared Function Path_Of(wkRow As Integer) As String
        Return dtHistory_Data(dtIndex(wkRow).History_Entry - 1).Path
    End Function

    Public Sub Key(wkKeys As Keys)
        GetType(History_Menu_Form).GetMethod("History_Main_Form_KeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, {Form, New KeyEventArgs(wkKeys)})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Hide()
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
        Assert.Equal(2, wkFiler.Shown_Status.Count)
        Assert.Equal("A"c, wkFiler.Shown_Status(wkFiler.Kept))
        Assert.Equal("H"c, wkFiler.Shown_Status(wkFiler.Gone))
    End Sub

    <Fact>
    Public Sub Checked_Rows_Are_Deleted_And_Restored()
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
End Class
