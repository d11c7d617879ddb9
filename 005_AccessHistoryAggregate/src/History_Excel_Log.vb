' Keeps a fixed-size ring of log lines in the shared dcLog_Save_Data table. The clear routine
' resets the counters, and the load routine stamps each message with its slot number and time.
Imports Access_History_Aggregate.History_Module_Table

Module History_Excel_Log

    Public Sub Sb_Log_Save_Table_Clear()
        '-------------------------------------------------
        dcLog_Save_Entry = 0
        dcLog_Save_Count = 0
    End Sub

    Public Sub Sb_Log_Save_Load(f_Save_Title As String, f_Save_Log As String)
        '-------------------------------------------------
        dcLog_Save_Count = dcLog_Save_Count + 1
        ' The counter moves forward before each write and wraps to 0 at Max-1. With Max 10 it
        ' fills slots 1 to 8, then 0, so slots 0 to Max-2 are used and the oldest lines are
        ' overwritten.
        If dcLog_Save_Count >= (dcLog_Save_Max_Entry - 1) Then
            dcLog_Save_Count = 0
        End If

        dcLog_Save_Data(dcLog_Save_Count).Entry = CShort(dcLog_Save_Count)
        dcLog_Save_Data(dcLog_Save_Count).Title = f_Save_Title
        dcLog_Save_Data(dcLog_Save_Count).Time = Format(Now, "HH:mm:ss")
        dcLog_Save_Data(dcLog_Save_Count).Log = CStr(dcLog_Save_Count) + "," + " " + f_Save_Log
    End Sub

End Module
