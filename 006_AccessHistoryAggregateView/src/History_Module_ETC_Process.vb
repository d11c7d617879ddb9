''' <summary>
''' Two shared-state helpers: one turns the time since dcProgram_Time_Start into a Japanese
''' elapsed-time message in dcProgram_Time_Msg, and one maps the first letter of dtABC_Icon_Kaku to
''' a 1-based position in dtIcon_ABC. The position is stored in dtABC_Icon_Number, with 27 when
''' nothing matches. Both read and write module-level variables instead of taking arguments.
''' </summary>
Module History_Module_ETC_Process

    '--------------- 処理時間管理
    Public Sub Friend_Module_Etc_Sub_Time_Data_Make()
        Dim cELAPSED_Time As TimeSpan
        dcProgram_Time_Now = Date.Now
        ' Example: for 90 seconds, Minutes is 1 and Seconds is 30, so the message becomes " 経過時刻
        ' 1分30秒".
        cELAPSED_Time = dcProgram_Time_Now.Subtract(dcProgram_Time_Start)
        If cELAPSED_Time.Hours > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " & cELAPSED_Time.Hours & "時" & cELAPSED_Time.Minutes & "分" & cELAPSED_Time.Seconds & "秒"
        ElseIf cELAPSED_Time.Minutes > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " & cELAPSED_Time.Minutes & "分" & cELAPSED_Time.Seconds & "秒"
        ElseIf cELAPSED_Time.Seconds > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " & cELAPSED_Time.Seconds & "秒"
        Else
            ' Under one second is shown as 1 second, never 0.
            dcProgram_Time_Msg = " 経過時刻 1秒"
        End If
    End Sub


    '----------------------- ABC Icon Number
    Public Sub Friend_Module_ABC_Icon_Search()
        dtABC_Icon_Type = "A"c
        ' Empty text skips the search and gets the no-match number 27.
        If dtABC_Icon_Kaku = "" Then
            dtABC_Icon_Number = 27
            Exit Sub
        End If
        dtABC_Icon_Kaku_ID = UCase(dtABC_Icon_Kaku(0))
        ' The Name at index 13 picks the range: if greater than the key, scan numbers 1 to 13,
        ' otherwise scan 13 to dtIcon_ABC_Last_Entry.
        If dtIcon_ABC(13).Name > dtABC_Icon_Kaku_ID Then
            For dtABC_Icon_Number = 1 To 13
                If dtIcon_ABC(dtABC_Icon_Number - 1).Name = dtABC_Icon_Kaku_ID Then
                    Exit For
                End If
            Next dtABC_Icon_Number
            ' A For loop ending without Exit For leaves the counter one past its limit, so 14
            ' means no match.
            If dtABC_Icon_Number > 13 Then
                dtABC_Icon_Number = 27
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        For dtABC_Icon_Number = 13 To dtIcon_ABC_Last_Entry
            If dtIcon_ABC(dtABC_Icon_Number - 1).Name = dtABC_Icon_Kaku_ID Then
                Exit For
            End If
        Next dtABC_Icon_Number
        If dtABC_Icon_Number > dtIcon_ABC_Last_Entry Then
            dtABC_Icon_Number = 27
        End If
    End Sub

End Module
