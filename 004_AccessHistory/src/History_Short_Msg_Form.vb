' Shows short notices on one button in a small form, one at a time, each for a set number of
' seconds, and queues later ones in dtShort_Data. A caller fills the shared dtShort_ fields and
' calls History_Short_Msg_Control, which shows the notice or queues it. The timer tick then shows
' the next queued notice or parks the form. The dtShort_Wait flag marks the queue as idle ("W") or
' in use by Control ("M") or the tick ("T"), and each waits in a sleep loop for "W".
Imports System.Threading
Public Class History_Short_Msg_Form
    Private Sub History_Short_Msg_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtShort_Mag_Mode = "INIT"
        ' The option picks one of six background colours; any other value keeps the colour already
        ' held.
        Select Case dtOption_Select_60
            Case 0
                dtOption_Color_Form_Color = Color.Black
            Case 1
                dtOption_Color_Form_Color = Color.DimGray
            Case 2
                dtOption_Color_Form_Color = Color.Indigo
            Case 3
                dtOption_Color_Form_Color = Color.Navy
            Case 4
                dtOption_Color_Form_Color = Color.Peru
            Case 5
                dtOption_Color_Form_Color = Color.SlateGray
        End Select
        History_Msg_Button.BackColor = dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = dtOption_Color_Form_Font
        Top = 0
        ' Top 0, Left -1 and Width 1 park the form as a sliver, the same state the tick uses to
        ' hide it when nothing is left.
        Left = -1
        Width = 1
        Text = "Access_History_Message(" & dtProgram_Process_ID & ")"
        History_Msg_Button.Text = " "
        ' Display time is in seconds with a floor: a setting of 2 becomes 5, giving 5000 ms, while
        ' 7 gives 7000 ms.
        If dtOption_Select_20 < 3 Then dtOption_Select_20 = 5
        dtShort_Mag_Time = dtOption_Select_20 * 1000
        dtShort_Mag_Wait_Timer = 300
        History_Short_Msg_Timer.Enabled = False
        ' Clears each queue slot; the array is 0-based while the loop counts from 1.
        For dtShort_Msg_Loop = 1 To dtShort_Msg_Max_Entry
            dtShort_Data(dtShort_Msg_Loop - 1).Status = "N"c
            dtShort_Data(dtShort_Msg_Loop - 1).Top = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Left = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Width = 0
            dtShort_Data(dtShort_Msg_Loop - 1).Msg = ""
        Next dtShort_Msg_Loop
        dtShort_Mag_Mode = "OPEN"
        dtShort_Mag_Entry = 0
        History_Short_Msg_Timer.Interval = 60000
        History_Short_Msg_Timer.Enabled = True
        dtShort_Wait = "W"c
    End Sub
    Public Sub History_Short_Msg_Control()
        ' Waits until the tick is not using the queue, then claims it with "M".
        Do Until dtShort_Wait = "W"
            Thread.Sleep(dtShort_Mag_Wait_Timer)
        Loop
        dtShort_Wait = "M"c
        History_Msg_Button.BackColor = dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = dtOption_Color_Form_Font
        ' Stopping the timer keeps a tick from firing while the queue and button change.
        History_Short_Msg_Timer.Stop()
        History_Short_Msg_Timer.Enabled = False
        ' With nothing queued and nothing on screen, the new notice is shown at once.
        If dtShort_Mag_Entry = 0 AndAlso History_Msg_Button.Text = " " Then
            Top = CInt(dtShort_Mag_Top)
            Left = CInt(dtShort_Msg_Left)
            Width = dtShort_Msg_Width + 50
            History_Msg_Button.Text = dtShort_Mag
            History_Short_Msg_Timer.Interval = dtShort_Mag_Time
            ' Turning TopMost on and off brings the form to the front without keeping it above
            ' other windows.
            TopMost = True
            TopMost = False
        ElseIf dtShort_Mag_Entry < dtShort_Msg_Max_Entry Then
            dtShort_Mag_Entry += 1
            dtShort_Data(dtShort_Mag_Entry - 1).Top = dtShort_Mag_Top
            dtShort_Data(dtShort_Mag_Entry - 1).Left = dtShort_Msg_Left
            dtShort_Data(dtShort_Mag_Entry - 1).Width = dtShort_Msg_Width
            dtShort_Data(dtShort_Mag_Entry - 1).Coll_Proc = dtShort_Msg_Call_Proc
            dtShort_Data(dtShort_Mag_Entry - 1).Msg = dtShort_Mag
            ' The visible notice stays for a full interval before the tick shows the first queued one.
            History_Short_Msg_Timer.Interval = dtShort_Mag_Time
        End If
        dtShort_Msg_Call_Proc = ""
        dtShort_Wait = "W"c
        History_Short_Msg_Timer.Enabled = True
    End Sub
    Private Sub History_Short_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles History_Short_Msg_Timer.Tick
        Do Until dtShort_Wait = "W"
            Thread.Sleep(dtShort_Mag_Wait_Timer)
        Loop
        dtShort_Wait = "T"c
        History_Short_Msg_Timer.Stop()
        History_Short_Msg_Timer.Enabled = False
        History_Msg_Button.BackColor = dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = dtOption_Color_Form_Font
        ' Shows the oldest queued entry, then shifts the rest down one slot so slot 0 holds the
        ' next one.
        If dtShort_Mag_Entry > 0 Then
            TopMost = True
            TopMost = False
            dtShort_Msg_Loop = 1
            Top = CInt(dtShort_Data(dtShort_Msg_Loop - 1).Top)
            Left = CInt(dtShort_Data(dtShort_Msg_Loop - 1).Left)
            Width = dtShort_Data(dtShort_Msg_Loop - 1).Width + 50
            History_Msg_Button.Text = dtShort_Data(dtShort_Msg_Loop - 1).Msg
            For dtShort_Msg_Loop = 1 To dtShort_Mag_Entry
                dtShort_Data(dtShort_Msg_Loop - 1) = dtShort_Data(dtShort_Msg_Loop)
            Next dtShort_Msg_Loop
            dtShort_Mag_Entry -= 1
            dtShort_Wait = "W"c
            History_Short_Msg_Timer.Interval = dtShort_Mag_Time
            History_Short_Msg_Timer.Enabled = True
        Else
            ' With an empty queue the form is parked and the timer checks only every two minutes.
            TopMost = False
            Top = 0
            Left = -1
            Width = 1
            History_Msg_Button.Text = " "
            dtShort_Wait = "W"c
            History_Short_Msg_Timer.Interval = 120000
            History_Short_Msg_Timer.Enabled = True
        End If
        ' History_Form is told after every tick, whether a notice was shown or the form was
        ' hidden.
        History_Form.History_Short_TopMost()
    End Sub
    Public Sub History_Short_Msg_Form_Close()
        ' Closing is deferred by 300 ms to the close timer.
        History_Short_Msg_Close_Timer.Interval = 300
        History_Short_Msg_Close_Timer.Enabled = True
    End Sub
    Private Sub History_Short_Msg_Close_Timer_Tick(sender As Object, e As EventArgs) Handles History_Short_Msg_Close_Timer.Tick
        ' Sets mode "TERM", then disposes the close timer before closing and disposing the form.
        dtShort_Mag_Mode = "TERM"
        History_Short_Msg_Close_Timer.Stop()
        History_Short_Msg_Close_Timer.Enabled = False
        History_Short_Msg_Close_Timer.Dispose()
        Thread.Sleep(100)
        Close()
        MyBase.Dispose()
    End Sub
End Class
