' Scans the history file directory and fills the shared folder table dtHistory_Folder with one
' record per matching file, and checks for the current month's aggregate master file. The two list
' routines only set the shared dtHistory_Folder_Path and dtHistory_Folder_Extension and then call
' the search routine, which reads those two fields, so they must be set before it runs. The
' *.Sum_Master listing also sorts the names in descending order and stops at
' dtHistory_Folder_Max_Entry. A separate routine deletes *.Master_Aggregate files whose age in
' days reaches dtOption_Select_09.
Imports Access_History_Aggregate.History_Module_Table

Imports System.IO
Imports Microsoft.VisualBasic.FileSystem

Module History_Aggregate_Module_Folder

    ''' <summary>
    ''' Scratch record filled for each file and then stored into dtHistory_Folder. Both search
    ''' routines share it, and each sets all six of its fields before storing it.
    ''' </summary>
    Private pdSearch_Folder_Edit As Dummy_History_Folder

    Public Sub History_Aggregate_Module_Folder_Aggregate_Master()
        '******************************************************
        '*  Aggregate History Master File Control             *
        '*                                                    *
        '******************************************************
        dcProgram_Aggregate_Master_SUB = Format(Now, "yyyyMM")
        ' The master name is the directory, base name, yyyyMM stamp and extension joined together.
        ' A run in month 03 gives a stamp ending in 03, so each month has its own master file
        ' name.
        dcProgram_Aggregate_Master_Path = dcProgram_History_File_Dir + "\" +
                                          dcProgram_Aggregate_Master_File +
                                          dcProgram_Aggregate_Master_SUB +
                                          dcProgram_Aggregate_Master_Ext

        '  Aggregate Master file Active

        dtHistory_Folder_Master_Status = "N"
        ' dtHistory_Folder_Master_Status stays "N" when no file exists and becomes "F" only after
        ' the master record is filled, so callers can test the flag instead of the record.
        If File.Exists(dcProgram_Aggregate_Master_Path) Then
            dtHistory_Folder_Master.Access_Date = File.GetCreationTime(dcProgram_Aggregate_Master_Path)
            dtHistory_Folder_Master.Type = "F"
            dtHistory_Folder_Master.Status = "A"
            dtHistory_Folder_Master.File_Name = Path.GetFileName(dcProgram_Aggregate_Master_Path)
            ' FileLen returns a Long, and CInt throws OverflowException for files of 2 GiB or
            ' more.
            dtHistory_Folder_Master.Size = CInt(FileSystem.FileLen(dcProgram_Aggregate_Master_Path))
            dtHistory_Folder_Master.Path = dcProgram_Aggregate_Master_Path

            dtHistory_Folder_Master_Status = "F"

        Else
            Exit Sub
        End If

        Exit Sub

    End Sub

    Public Sub History_Aggregate_Module_Folder_List_History_Aggregate()
        dtHistory_Folder_Path = dcProgram_History_File_Dir
        dtHistory_Folder_Extension = "*.History_Aggregate"
        Call History_Aggregate_Module_Folder_Search_Old_New()

    End Sub

    Public Sub History_Aggregate_Module_Folder_List_Master_Aggregate()
        dtHistory_Folder_Path = dcProgram_History_File_Dir
        dtHistory_Folder_Extension = "*.Master_Aggregate"
        Call History_Aggregate_Module_Folder_Search_Old_New()

    End Sub

    Public Sub History_Aggregate_Module_Folder_Search_Old_New()
        '*******************************************
        '*  history_View History_File_Folder Sort  *
        '*                                         *
        '*******************************************
        Dim wx_Str As String

        ' The count is reset so the table is refilled from index 0, and entry n lands at index
        ' n-1.
        dtHistory_Folder_Use_Entry = 0

        ' Files are stored in whatever order Directory.GetFiles returns them, with no sorting. A
        ' missing directory throws DirectoryNotFoundException.
        For Each wx_Str In Directory.GetFiles(dtHistory_Folder_Path,
                                              dtHistory_Folder_Extension)

            '      Next History Aggregate File

            pdSearch_Folder_Edit.Access_Date = File.GetCreationTime(wx_Str)
            pdSearch_Folder_Edit.Type = "F"
            pdSearch_Folder_Edit.Status = "A"
            pdSearch_Folder_Edit.File_Name = Path.GetFileName(wx_Str)
            pdSearch_Folder_Edit.Size = CInt(FileSystem.FileLen(wx_Str))
            pdSearch_Folder_Edit.Path = wx_Str

            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = pdSearch_Folder_Edit
        Next

    End Sub

    Public Sub History_View_Folder_Search_New_Old()
        '*************************************************
        '*  history_View History sum_File_Folder Sort    *
        '*                                               *
        '*************************************************
        Dim wx_File(999) As String
        Dim wx_Str As String, wx_tx As String
        Dim wx_Entry As Short, wx_Sort_Max_Entry As Short
        Dim wx_No As Short, wx_No_Next As Short

        dtHistory_Folder_Extension = "*.Sum_Master"
        dtHistory_Folder_Path = dcProgram_History_File_Dir

        wx_Entry = 0
        For Each wx_Str In Directory.GetFiles(dtHistory_Folder_Path,
                                              dtHistory_Folder_Extension)
            wx_Entry = wx_Entry + 1
            ' The buffer starts with 1000 slots and doubles when full, so the 1001st file grows it
            ' to 2000 slots.
            If wx_Entry > wx_File.Length Then
                ReDim Preserve wx_File(wx_File.Length * 2 - 1)
            End If
            wx_File(wx_Entry - 1) = wx_Str
        Next

        wx_Sort_Max_Entry = wx_Entry - 1
        ' Exchange sort: each slot is compared with every later slot and swapped when it is
        ' smaller. The names therefore end in descending text order, for example ...\B.Sum_Master
        ' before ...\A.Sum_Master.
        For wx_No = 1 To wx_Sort_Max_Entry
            For wx_No_Next = wx_No + 1 To wx_Entry
                If wx_File(wx_No - 1) < wx_File(wx_No_Next - 1) Then
                    wx_tx = wx_File(wx_No_Next - 1)
                    wx_File(wx_No_Next - 1) = wx_File(wx_No - 1)
                    wx_File(wx_No - 1) = wx_tx
                End If
            Next
        Next

        ' The table is rebuilt from index 0 in the sorted order.
        dtHistory_Folder_Use_Entry = 0

        For wx_No = 1 To CInt(wx_Entry)
            wx_Str = wx_File(wx_No - 1)

            '      Next History File

            pdSearch_Folder_Edit.Access_Date = File.GetCreationTime(wx_Str)
            pdSearch_Folder_Edit.Type = "F"
            pdSearch_Folder_Edit.Status = "A"
            pdSearch_Folder_Edit.File_Name = Path.GetFileName(wx_Str)
            pdSearch_Folder_Edit.Size = CInt(FileSystem.FileLen(wx_Str))
            pdSearch_Folder_Edit.Path = wx_Str

            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = pdSearch_Folder_Edit

            ' Only the first dtHistory_Folder_Max_Entry files of the descending list are kept (700
            ' after table initialisation), and the rest are dropped.
            If dtHistory_Folder_Use_Entry >= dtHistory_Folder_Max_Entry Then
                Exit For
            End If

        Next

        Exit Sub

    End Sub

    Public Sub History_View_Module_History_View_Master_Delete()
        '************************************
        '  View Data Area Resort Master deta
        '************************************
        Dim wx_File_Name As String
        Dim wx_Times As TimeSpan
        Dim wx_Day_End As Integer

        If Directory.Exists(dcProgram_History_File_Dir) Then

            dfDir_Info = New DirectoryInfo(dcProgram_History_File_Dir)

            '      Backup Master delete

            For Each dfFile_Info In dfDir_Info.GetFiles

                If dfFile_Info.Extension = ".Master_Aggregate" Then

                    wx_File_Name = dfFile_Info.FullName

                    ' Today is midnight, so the age is counted back from midnight. A file created
                    ' 10 days ago at 15:00 gives 9 days 9 hours, so Days = 9.
                    wx_Times = Today - dfFile_Info.CreationTime
                    wx_Day_End = wx_Times.Days

                    ' The file is deleted once its age in whole days is at least the
                    ' dtOption_Select_09 value.
                    If dtOption_Select_09 <= wx_Day_End Then
                        My.Computer.FileSystem.DeleteFile(wx_File_Name)
                    End If

                End If
            Next

        End If

        Exit Sub

    End Sub

End Module
