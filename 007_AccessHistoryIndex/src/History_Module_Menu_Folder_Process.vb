''' <summary>
''' Fills the shared dtHistory_Folder table with file entries and sets dtHistory_Folder_Use_Entry to
''' how many were stored. Each entry holds creation time, file name, size, full path, type "F" and
''' status "A". The source can be the single master file, every *.Sum_Master or *.Save_Master file,
''' or the *.Sum_Master files in descending path order. Every list routine resets the count to 0
''' first, so each call replaces the previous listing instead of adding to it.
''' </summary>
Module History_Module_Menu_Folder_Process

    ''' <summary>
    ''' Module-level scratch record, filled for each file and then stored into the table; it keeps
    ''' the last file's values between calls.
    ''' </summary>
    Dim pdSearch_Folder_Edit As Dummy_History_Folder
    Public Sub History_Module_Menu_Folder_List_Master()
        Dim Wk_Fold_Name As String
        Dim Wk_File_Name As String
        dtHistory_Folder_Path = dcProgram_History_File_Dir & "\" &
                                dcProgram_History_Master_File
        ' The count is reset before the existence check, so a missing master file gives an empty
        ' listing rather than leaving old entries counted.
        dtHistory_Folder_Use_Entry = 0
        If System.IO.File.Exists(dtHistory_Folder_Path) = True Then
            dtHistory_Folder_Read.Access_Date = System.IO.File.GetCreationTime(dtHistory_Folder_Path)
            dtHistory_Folder_Read.Type = "F"
            dtHistory_Folder_Read.Status = "A"
            dtHistory_Folder_Read.File_Name = System.IO.Path.GetFileName(dtHistory_Folder_Path)
            dtHistory_Folder_Read.Size = FileLen(dtHistory_Folder_Path)
            dtHistory_Folder_Read.Path = dtHistory_Folder_Path
            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            ' This routine yields at most one entry, and it is always at index 0.
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = dtHistory_Folder_Read
        End If
    End Sub
    Public Sub History_Module_Menu_Folder_List_Sum_Master()

        ' History_View_Folder_Search_Old_New reads the path and pattern from these globals, so
        ' both must be set before the call.
        dtHistory_Folder_Path = dcProgram_History_File_Dir
        dtHistory_Folder_Extension = "*.Sum_Master"
        History_View_Folder_Search_Old_New()

    End Sub
    Public Sub History_Module_Menu_Folder_List_Save_Master()

        dtHistory_Folder_Path = dcProgram_Save_File_Dir
        dtHistory_Folder_Extension = "*.Save_Master"
        History_View_Folder_Search_Old_New()

    End Sub
    ''' <summary>
    ''' Stores matches in the order GetFiles returns them, with no sorting.
    ''' </summary>
    Public Sub History_View_Folder_Search_Old_New()
        Dim Wk_Fold_Name As String
        dtHistory_Folder_Use_Entry = 0
        For Each Wk_Fold_Name In _
             System.IO.Directory.GetFiles(dtHistory_Folder_Path, dtHistory_Folder_Extension)
            pdSearch_Folder_Edit.Access_Date = System.IO.File.GetCreationTime(Wk_Fold_Name)
            pdSearch_Folder_Edit.Type = "F"
            pdSearch_Folder_Edit.Status = "A"
            pdSearch_Folder_Edit.File_Name = System.IO.Path.GetFileName(Wk_Fold_Name)
            pdSearch_Folder_Edit.Size = FileLen(Wk_Fold_Name)
            pdSearch_Folder_Edit.Path = Wk_Fold_Name
            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = pdSearch_Folder_Edit
        Next
    End Sub
    Public Sub History_Module_Folder_Search_New_Old()
        Dim Imax As Short
        Dim i, j As Short
        Dim Wk_Fold_Name As String
        ' Holds up to 1000 paths (indices 0 to 999) before sorting.
        Dim Wk_File_Name(999) As String
        dtHistory_Folder_Extension = "*.Sum_Master"
        dtHistory_Folder_Path = dcProgram_History_File_Dir
        Imax = 0
        For Each Wk_Fold_Name In _
               System.IO.Directory.GetFiles(dtHistory_Folder_Path, dtHistory_Folder_Extension)
            Imax = Imax + 1
            Wk_File_Name(Imax - 1) = Wk_Fold_Name
        Next
        ' Exchange sort into descending order of full path string. For paths a, c, b, the i=1 pass
        ' gives c, a, b and the i=2 pass gives c, b, a. With zero or one file the body never runs.
        For i = 1 To Imax - 1
            For j = i + 1 To Imax
                If Wk_File_Name(i - 1) < Wk_File_Name(j - 1) Then
                    Wk_Fold_Name = Wk_File_Name(j - 1)
                    Wk_File_Name(j - 1) = Wk_File_Name(i - 1)
                    Wk_File_Name(i - 1) = Wk_Fold_Name
                End If
            Next
        Next
        dtHistory_Folder_Use_Entry = 0
        For i = 1 To Imax
            Wk_Fold_Name = Wk_File_Name(i - 1)
            pdSearch_Folder_Edit.Access_Date = System.IO.File.GetCreationTime(Wk_Fold_Name)
            pdSearch_Folder_Edit.Type = "F"
            pdSearch_Folder_Edit.Status = "A"
            pdSearch_Folder_Edit.File_Name = System.IO.Path.GetFileName(Wk_Fold_Name)
            pdSearch_Folder_Edit.Size = FileLen(Wk_Fold_Name)
            pdSearch_Folder_Edit.Path = Wk_Fold_Name
            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = pdSearch_Folder_Edit
            ' Copying stops once the table holds dtHistory_Folder_Max_Entry entries, so only the
            ' highest-sorting paths are kept.
            If dtHistory_Folder_Use_Entry >=
               dtHistory_Folder_Max_Entry Then Exit For
        Next
    End Sub
End Module
