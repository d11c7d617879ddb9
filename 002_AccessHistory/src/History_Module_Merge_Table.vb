''' <summary>
''' The merge program's history tables, beside the History_Module_Table it shares with
''' Access_History: the master's rows (dtHistory_Data), the rows being merged in
''' (dtHistory_Data_Save), and the merge's place in the list of .history files.
''' </summary>
Module History_Module_Merge_Table

    Public dtHistory_Data_Use_Max_Entry As Short = 1650
    Public dtHistory_Data_Max_Entry As Short = 2000
    Public dtHistory_Data(2001), dtHistory_Data_Save(2001) As Dummy_History_Data
    Public dtHistory_Data_Read, dtHistory_Data_Init As Dummy_History_Data

    Public dtHistory_Folder_Select_Entry As Short = 0
    Public dtHistory_Folder_Proc_Entry As Short = 0

End Module
