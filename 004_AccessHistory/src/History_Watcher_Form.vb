''' <summary>
''' Keeps a thin, topmost strip window that runs one FileSystemWatcher per configured folder and
''' turns their events into access-history records. Load sizes the window and clicks its own button
''' once, which starts a repeating timer. Each tick uses the skip checks to decide whether watching
''' stops or starts, and rebuilds any idle watcher of an active folder. The Changed, Created,
''' Deleted and Renamed handlers filter each event by option values, fill the shared
''' dtWatcher_List_Add record and pass it to History_Watcher_List_Add_Proc, which buffers records
''' and flushes them in batches. Nearly all state lives in shared dt and dc globals.
''' </summary>
Public Class History_Watcher_Form
    ''' <summary>
    ''' Holds the watchers by position: the entry at index n-1 serves folder entry n of
    ''' dtWatcher_Folder. Thirty are created at load, so indexing assumes dtWatcher_Folder_Use_Entry
    ''' is at most 30. History_Watcher_Activ_Proc replaces entries in place and never adds to the
    ''' list.
    ''' </summary>
    Private ptHistory_Watcher_List As List(Of System.IO.FileSystemWatcher) = New List(Of System.IO.FileSystemWatcher)
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Form     : Form Load
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        '
        ' ***** From Size Set
        '
        Me.Top = 0
        Me.Left = 0
        ' The window sits at the top-left corner, spans the full width given by
        ' dcWindows_Max_Width and is given a height of 1, which leaves a strip rather than a
        ' normal window.
        Me.Width = dcWindows_Max_Width
        Me.Height = 1
        '
        ' ***** Form Title Set
        '
        Me.Text = "Access_History_Watcher(" & dtProgram_Process_ID & ")"
        '
        ' ***** Watcher_List Initilaize
        '
        Call History_Watcher_Watcher_List_Initilaize()
        '
        ' ***** From Open
        '
        dtWatcher_Form_Open_Mode = "Open"
        '
        ' ***** History_Watcher_List_Add
        '
        Call ptHistory_Watcher_List_Add()
        ' Raises the button's Click while dtWatcher_Form_Open_Mode is "Open", so the click
        ' handler's first branch runs once, from here. It switches the mode to "Start", starts
        ' processing on History_Form and arms the timer. The watcher list is filled on the line
        ' above, before any tick can reach History_Watcher_Activ_Proc, which indexes into it.
        Me.History_Watcher_Button.PerformClick()
        '
        ' ***** Program Home Dir Length Get 
        '
        dcProgram_Home_Dir_Len = Len(dcProgram_Home_Dir)
        '
        ' ***** From Top
        '
        Me.TopMost = True
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Short_Msg        : Short Msg Open
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Short_Msg()
        ' Callers set dtShort_Mag, dtShort_Msg_Width, dtShort_Mag_Top and dtShort_Msg_Left just
        ' before calling. This wrapper only forwards to History_Short_Msg_Form.
        Call History_Short_Msg_Form.History_Short_Msg_Control()
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Watcher_List_Initilaize     : Watcher_List_Initilaize
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Watcher_List_Initilaize()
        ' Builds the blank template that is written into every dtWatcher_List slot after a flush.
        ' The date literal holds only a time, so Access_Date becomes midnight of the earliest date
        ' a Date can hold. Type and File_Mode get "N", and the string fields get Nothing.
        dtWatcher_List_Init.Access_Date = #12:00:00 AM#
        dtWatcher_List_Init.Type = "N"
        dtWatcher_List_Init.File_Mode = "N"
        dtWatcher_List_Init.Access_Mode = Nothing
        dtWatcher_List_Init.File_Kaku = Nothing
        dtWatcher_List_Init.Path = Nothing
        dtWatcher_List_Init.Old_Path = Nothing
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Button_Click       : Button Click 
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Button.Click
        ' Mode "Open" lasts only until the first click, which Load triggers itself. After that the
        ' mode is "Start", and while it stays anything other than "Open", a click opens
        ' History_Form instead of starting anything.
        Select Case dtWatcher_Form_Open_Mode
            Case "Open"
                ' ***** Close Mode 
                dtWatcher_Form_Open_Mode = "Start"
                ' ***** Process Start 
                History_Form.History_Proc_Start_Control()
                ' ***** Watcher Start
                History_Watcher_Timer.Interval = dtOption_Select_38 * 1000
                ' The interval set just above reads option 38 as seconds: a value of 5 gives 5000
                ' ms. The first tick comes one full interval after this click.
                History_Watcher_Timer.Enabled = True
            Case Else
                ' After start-up, this branch turns the strip's button into a way back to the main
                ' history window.
                Call History_Form.History_Form_Open()
        End Select
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Button_MouseDown   : Button Form MouseDown
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Watcher_Button.MouseDown
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Button_MouseMove   : Button Form MouseMove
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles History_Watcher_Button.MouseMove
        ' ***** Main Form Close Check
        If dtMain_Form_Close = "C" Then
            ' ***** Main Form Open
            Call History_Form.History_Form_Open()
            ' Moving the pointer over the button is enough to reopen the main form when
            ' dtMain_Form_Close holds "C". With any other value, the move does nothing.
            Exit Sub
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Form_KeyDown       : Form KeyDown Event
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' ***** Press F1 Check
        Select Case e.KeyCode
            ' F1 reopens the main form, the same way the mouse-over does, but only when
            ' dtMain_Form_Close marks it as closed with "C".
            Case Keys.F1, Keys.F1 And e.Alt
                ' ***** Main Form Close Check
                If dtMain_Form_Close = "C" Then
                    ' ***** Main Form Open
                    Call History_Form.History_Form_Open()
                    Exit Sub
                End If
        End Select
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Form_Term_Proc     : Form Term_Proc
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub History_Watcher_Form_Term_Proc()
        '
        ' ***** Timer Stop
        '
        Me.History_Watcher_Timer.Enabled = False
        '
        ' ***** From Close
        '
        Me.Close()
        ' Closing and disposing come only after the timer has been turned off, so no tick runs
        ' against this form while it is being torn down.
        MyBase.Dispose()
        '
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      ptHistory_Watcher_List_Add         : FileSystemWatcher_List Add
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub ptHistory_Watcher_List_Add()
        '
        ' ***** FileSystemWatcher_List Add
        '
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ' The list is filled with thirty plain watchers, one for each possible folder entry. They
        ' stay unconfigured, with EnableRaisingEvents False, and that is what lets
        ' History_Watcher_Activ_Proc treat them as idle, dispose them and build configured ones in
        ' their place.
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        ' This is the thirtieth entry. Folder entries 1 to 30 map to indexes 0 to 29, which
        ' matches the thirty numbered error routines bound in History_Watcher_Activ_Proc.
        ptHistory_Watcher_List.Add(New System.IO.FileSystemWatcher)
        '
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Start    : Watcher Start
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub History_Watcher_Start()
        ' ***** Proc Request Mode Set
        dtWatcher_Proc_Request = "Start"
        ' ***** Process Entry Set
        dtWatcher_Folder_Check_Entry = 0
        ' ***** Folder Line OutPut
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            ' Status "A" marks a folder to be watched. Every other status is passed over here, and
            ' also in the stop loop, the tick rescan and History_Watcher_Activ_Proc.
            Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status
                Case "A"
                    dtWatcher_Folder_Check_Entry = dtWatcher_Folder_Check_Entry + 1
                Case Else
            End Select
        Next
        ' dtWatcher_Proc_Request is already "Start" even when no folder is active. Each tick
        ' therefore keeps rescanning and starts watchers as soon as some folder becomes "A".
        If dtWatcher_Folder_Check_Entry > 0 Then
            ' ***** Watcher Proc Start
            Call History_Watcher_Activ_Proc()
            '
            ' ***** Short Msg
            '
            Select Case dtOption_Select_07
                ' Option 7 equal to 1 suppresses the notice. Any other value shows it, but only
                ' when History_Watcher_Activ_Proc enabled at least one watcher in this call, so a
                ' start that finds every watcher already running stays silent.
                Case 1
                Case Else
                    If dtWatcher_Folder_Activ_Entry > 0 Then
                        '
                        ' ***** Window Size Set
                        '
                        dtShort_Msg_Width = 300
                        '
                        ' ***** Window Top Set
                        '
                        Select Case History_Form.Visible
                            ' The notice goes to dtHistory_Form_Etc_Top when History_Form is
                            ' visible and to dtHistory_Form_Top otherwise. Its left edge is always
                            ' dtHistory_Form_Etc_Left and its width is a fixed 300.
                            Case True
                                dtShort_Mag_Top = dtHistory_Form_Etc_Top
                            Case Else
                                dtShort_Mag_Top = dtHistory_Form_Top
                        End Select
                        '
                        ' ***** Window Left Set
                        '
                        dtShort_Msg_Left = dtHistory_Form_Etc_Left
                        '
                        ' ***** Short Msg Display
                        '
                        dtShort_Mag = "*I アクセス履歴監視" & vbNewLine & _
                                      "アクセス履歴の監視を起動しました。"
                        '
                        Call History_Short_Msg()
                    End If
            End Select
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Stop    : Watcher Stop
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub History_Watcher_Stop()
        ' ***** Proc Request Mode Set
        dtWatcher_Proc_Request = "Ended"
        ' ***** Timer Disable
        Me.History_Watcher_Timer.Enabled = False
        ' ***** Watcher Activ Count Clear
        dtWatcher_Folder_Activ_Entry = 0
        ' Only watchers of "A" folders that are still raising events are turned off and logged.
        ' dtWatcher_Folder_Activ_Entry, cleared above, ends as the number of those, so a second
        ' stop in a row logs and shows nothing.
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status
                Case "A"
                    ' The watcher is switched off but kept in the list. When the folder is started
                    ' again, History_Watcher_Activ_Proc disposes it and builds a fresh one.
                    If ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).EnableRaisingEvents = True Then
                        ' ***** Watcher EnableRaisingEvents = False
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).EnableRaisingEvents = False
                        ' ***** Watcher Stop_Log
                        Call History_Watcher_Stop_Log()
                        dtWatcher_Folder_Activ_Entry = dtWatcher_Folder_Activ_Entry + 1
                    End If
                Case Else
            End Select
        Next
        ' The summary log and the notice follow only if at least one watcher was actually stopped.
        If dtWatcher_Folder_Activ_Entry > 0 Then
            ' ***** Watcher Log Count Out
            dcLog_Save_Title = "Watcher Count Stop"
            ' History_Watcher_Count_Log writes only dcLog_Save_Log, so the title chosen just above
            ' must already be in place before the call.
            Call History_Watcher_Count_Log()
            '
            ' ***** Short Msg
            '
            Select Case dtOption_Select_07
                ' Placement and the option 7 handling repeat those of History_Watcher_Start. Only
                ' the message text differs.
                Case 1
                Case Else
                    If dtWatcher_Folder_Activ_Entry > 0 Then
                        '
                        ' ***** Window Size Set
                        '
                        dtShort_Msg_Width = 300
                        '
                        ' ***** Window Top Set
                        '
                        Select Case History_Form.Visible
                            Case True
                                dtShort_Mag_Top = dtHistory_Form_Etc_Top
                            Case Else
                                dtShort_Mag_Top = dtHistory_Form_Top
                        End Select
                        '
                        ' ***** Window Left Set
                        '
                        dtShort_Msg_Left = dtHistory_Form_Etc_Left
                        '
                        ' ***** Short Msg Display
                        '
                        dtShort_Mag = "*I アクセス履歴監視" & vbNewLine & _
                                      "アクセス履歴の監視を停止しました。"
                        '
                        Call History_Short_Msg()
                    End If
            End Select
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Timer_Tick     : Timer Click Event
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Timer_Tick(sender As Object, e As EventArgs) Handles History_Watcher_Timer.Tick
        ' ***** Watcher Timer Disable 
        Me.History_Watcher_Timer.Enabled = False
        '
        ' ***** Terminate Check
        '
        If dtHistory_Form_Ended_Mode = "TERM" Then
            ' The timer was turned off on entry, so leaving here when the end mode is "TERM" ends
            ' all further ticks. Otherwise it is re-armed only at the very end, so each interval
            ' counts from the end of the previous pass.
            Exit Sub
        End If
        '
        ' ***** Watcher Action Skip 
        '
        Call History_Module_Watcher_Skip_Time_Date_Check()
        ' The two skip checks run in this order, and their verdict is then read from
        ' dtWatcher_Time_Check. Only the value "Skip" is treated specially below.
        Call History_Module_Watcher_Skip_Time_Check()
        ' Acts as a two-state switch on dtWatcher_Proc_Request. During a skip period a running
        ' watch ("Start") is stopped, and outside one a stopped watch ("Ended") is started. In the
        ' matching state nothing changes, so repeated ticks within the same period do no extra
        ' work.
        Select Case dtWatcher_Time_Check
            Case "Skip"
                Select Case dtWatcher_Proc_Request
                    Case "Start"
                        ' ***** Watcher Stop
                        Call History_Watcher_Stop()
                End Select
            Case Else
                Select Case dtWatcher_Proc_Request
                    Case "Ended"
                        ' ***** Watcher Start
                        Call History_Watcher_Start()
                End Select
        End Select
        '
        ' ***** Watcher Start At Changed Check
        '
        If dtWatcher_Proc_Request = "Start" Then
            ' ***** Process Entry Set
            dtWatcher_Folder_Check_Entry = 0
            ' ***** Folder Line OutPut
            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                ' While watching is on, every tick rescans for "A" folders. A folder made active
                ' later, or an "A" folder whose watcher has events off, is then rebuilt by
                ' History_Watcher_Activ_Proc, and watchers already raising events are left alone.
                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status
                    Case "A"
                        dtWatcher_Folder_Check_Entry = dtWatcher_Folder_Check_Entry + 1
                    Case Else
                End Select
            Next
            ' When History_Watcher_Start ran earlier in this tick, this second pass finds each "A"
            ' watcher already enabled, so nothing is rebuilt and no count log is written.
            If dtWatcher_Folder_Check_Entry > 0 Then
                ' ***** Watcher Active_Proc
                Call History_Watcher_Activ_Proc()
            End If
        End If
        '
        ' ***** Terminate Check
        '
        If dtHistory_Form_Ended_Mode = "TERM" Then
            ' The end mode is checked again in case it became "TERM" during this pass. In that
            ' case the timer stays off.
            Exit Sub
        End If
        '
        ' ***** Watcher Timer Enabel 
        '
        Me.History_Watcher_Timer.Interval = dtOption_Select_38 * 1000
        ' Option 38 is read again on every tick, so a changed interval takes effect from the next
        ' cycle.
        Me.History_Watcher_Timer.Enabled = True
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Activ_Proc     : Watcher Activ Proc
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Activ_Proc()
        ' ***** Watcher Activ Count Clear
        dtWatcher_Folder_Activ_Entry = 0
        ' ***** Watcher EnableRaisingEvents Set 
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status
                Case "A"
                    ' Only idle watchers are rebuilt. A watcher already raising events keeps its
                    ' current settings, so a change to Path, Sub_Folder or Buffer for a running
                    ' folder only applies after that folder has been stopped and started again.
                    If ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).EnableRaisingEvents = False Then
                        '
                        ' ***** Watcher_List New
                        '
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Dispose()
                        ' The old watcher, including a blank placeholder on the first start, is
                        ' disposed and replaced rather than reconfigured. The AddHandler calls
                        ' below therefore attach to a fresh object, and each new watcher carries
                        ' its handlers exactly once.
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1) = New System.IO.FileSystemWatcher
                        '
                        ' ***** FileSystemWatcher Path Set
                        '
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Path = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Path
                        '
                        ' ***** Watcher Start_Log
                        '
                        Call History_Watcher_Start_Log()
                        '
                        ' ***** FileSystemWatcher NotifyFilter Set
                        '
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).NotifyFilter = IO.NotifyFilters.FileName _
                                                                                          Or IO.NotifyFilters.DirectoryName _
                                                                                          Or IO.NotifyFilters.Attributes _
                                                                                          Or IO.NotifyFilters.Size _
                                                                                          Or IO.NotifyFilters.LastWrite _
                                                                                          Or IO.NotifyFilters.LastAccess _
                                                                                          Or IO.NotifyFilters.CreationTime _
                                                                                          Or IO.NotifyFilters.Security
                        '
                        ' ***** FileSystemWatcher SynchronizingObject Set 
                        '
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).SynchronizingObject = Me
                        '
                        ' ***** Sub Folder Check 
                        '
                        Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Sub_Folder
                            ' Sub_Folder "S" watches the whole tree below Path, and any other
                            ' value watches only the folder itself. Both cases use the filter "*",
                            ' which matches every name.
                            Case "S"
                                ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).IncludeSubdirectories = True
                                ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Filter = "*"
                            Case Else
                                ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).IncludeSubdirectories = False
                                ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Filter = "*"
                        End Select
                        '
                        ' ***** FileSystemWatcher_List Add
                        '
                        AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Changed, AddressOf History_Watcher_Changed
                        ' All four change events go to shared handlers, which find their folder by
                        ' comparing the sending watcher's Path with the configured paths. Because
                        ' SynchronizingObject was set to this form, these handlers, the error
                        ' routines and the timer all run on the form's thread.
                        AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Created, AddressOf History_Watcher_Created
                        AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Deleted, AddressOf History_Watcher_Deleted
                        AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Renamed, AddressOf History_Watcher_Renamed
                        '
                        ' ***** Buffer Size Set 
                        '
                        Select Case dtWatcher_Folder_Entry
                            ' Entries 1 to 30 each bind their own numbered error routine, and that
                            ' number is how History_Watcher_Error learns which folder failed. Any
                            ' higher entry binds History_Watcher_Error directly. Every case also
                            ' copies the folder's Buffer value into dtWatcher_Proc_Buffer_Size.
                            Case 1
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_01
                            Case 2
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_02
                            Case 3
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_03
                            Case 4
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_04
                            Case 5
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_05
                            Case 6
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_06
                            Case 7
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_07
                            Case 8
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_08
                            Case 9
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_09
                            Case 10
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_10
                            Case 11
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_11
                            Case 12
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_12
                            Case 13
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_13
                            Case 14
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_14
                            Case 15
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_15
                            Case 16
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_16
                            Case 17
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_17
                            Case 18
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_18
                            Case 19
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_19
                            Case 20
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_20
                            Case 21
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_21
                            Case 22
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_22
                            Case 23
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_23
                            Case 24
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_24
                            Case 25
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_25
                            Case 26
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_26
                            Case 27
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_27
                            Case 28
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_28
                            Case 29
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_29
                            Case 30
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error_30
                            Case Else
                                ' ***** Watcher Proc Buffer Size Get
                                dtWatcher_Proc_Buffer_Size = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                                ' ***** FileSystemWatcher Error Set
                                AddHandler ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).Error, AddressOf History_Watcher_Error
                        End Select
                        '
                        ' ***** Watcher Proc Buffer Size Set
                        '
                        If dtWatcher_Proc_Buffer_Size <= 0 Then
                            ' A zero or negative Buffer falls back to 4096 bytes: a folder with
                            ' Buffer 0 gets 4096, while Buffer 65536 is used as it is.
                            dtWatcher_Proc_Buffer_Size = 4096
                        End If
                        ' dtWatcher_Proc_Buffer_Size is shared and is overwritten for each rebuilt
                        ' folder, so after the loop it holds the last one's size. Events are
                        ' switched on only after path, filters, handlers and buffer size are all
                        ' set.
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).InternalBufferSize = dtWatcher_Proc_Buffer_Size
                        '
                        ' ***** FileSystemWatcher EnableRaisingEvents Set
                        '
                        ptHistory_Watcher_List(dtWatcher_Folder_Entry - 1).EnableRaisingEvents = True
                        '
                        dtWatcher_Folder_Activ_Entry = dtWatcher_Folder_Activ_Entry + 1
                    End If
                Case Else
            End Select
        Next
        ' dtWatcher_Folder_Activ_Entry counts only the watchers enabled in this call, so the
        ' "Watcher Count Start" summary is written only when something actually started.
        If dtWatcher_Folder_Activ_Entry > 0 Then
            dcLog_Save_Title = "Watcher Count Start"
            Call History_Watcher_Count_Log()
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Changed        : Watcher Changed
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        ' pcSub_Filder works only as a found flag. If it stays "N", the sending watcher matched no
        ' configured folder and the event is ignored completely.
        Dim pcSub_Filder As Char = "N"
        Dim pcChk_Str As String
        ' psChk_Entry holds the lowest buffer position that the duplicate merge further down will
        ' examine.
        Dim psChk_Entry As Short
        '
        ' ***** Watcher_Folder Check
        '
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            ' source is typed Object, so Path is looked up on the sending watcher at run time. The
            ' first folder whose Path is equal wins, and Exit For leaves dtWatcher_Folder_Entry on
            ' that entry, which every later line of this handler uses as its index.
            If source.Path = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Path Then
                pcSub_Filder = "S"
                Exit For
            End If
        Next
        ' Access_Count, the Changed total and Data_Input grow for every matched event, before any
        ' filter is applied. The Output counters further down grow only for events that pass, so
        ' the gap between the two shows how many were filtered out.
        If pcSub_Filder <> "N" Then
            '
            '
            ' ***** Folder Access_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count + 1
            '
            ' ***** Watcher List File_Mode Set
            '
            dtWatcher_List_Add.File_Mode = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
            '
            ' ***** Program History 
            '
            dcProgram_Count.Changed = dcProgram_Count.Changed + 1
            dcProgram_Count.Data_Input = dcProgram_Count.Data_Input + 1
            '
            ' ***** Watcher List Path
            '
            dtWatcher_List_Add.Path = e.FullPath
            '
            ' ***** History Data chack
            '
            If dtOption_Select_51 = 0 And dtWatcher_List_Add.Path.IndexOf("\$Recycle.Bin", StringComparison.Ordinal) >= 0 Then
                ' With option 51 at 0, any path containing "\$Recycle.Bin" is dropped here, after
                ' it has been counted as input. The match is ordinal, so the letter case must
                ' agree.
                Exit Sub
            End If
            Select Case dtOption_Select_53
                Case 0
                    ' ***** Check Option 53 
                    pcChk_Str = Strings.Left(dtWatcher_List_Add.Path, dcProgram_Home_Dir_Len + 1)
                    ' Option 53 at 0 hides the program's own activity. The prefix test takes the
                    ' first length+1 characters of the path. With dcProgram_Home_Dir "C:\App"
                    ' (length 6), "C:\App\log.txt" yields "C:\App\" and is dropped, while
                    ' "C:\Apple\x" yields "C:\Appl" and passes.
                    If dcProgram_Home_Dir & "\" = pcChk_Str Then
                        Exit Sub
                    End If
                    ' The history home directory is dropped only on an exact match, which covers
                    ' events on that folder itself but not on paths inside it.
                    If dcProgram_History_Home_Dir = dtWatcher_List_Add.Path Then
                        Exit Sub
                    End If
            End Select
            '
            ' ***** Option File_Directory Check
            '
            If IO.Directory.Exists(dtWatcher_List_Add.Path) = True Then
                ' For changes, folders are tested first. An existing folder becomes Type "P" with
                ' an empty File_Kaku unless option 41 is 1. An existing file becomes Type "F" with
                ' its extension, but only when option 49 is 0.
                Select Case dtOption_Select_41
                    Case 1
                        Exit Sub
                    Case Else
                        dtWatcher_List_Add.Type = "P"
                        dtWatcher_List_Add.File_Kaku = ""
                End Select
            ElseIf IO.File.Exists(dtWatcher_List_Add.Path) = True Then
                Select Case dtOption_Select_49
                    Case 0
                        dtWatcher_List_Add.Type = "F"
                        dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                    Case Else
                        Exit Sub
                End Select
            Else
                ' The path no longer exists, for example because it was deleted right after
                ' changing. A name with an extension is still recorded as a file under option 49,
                ' and a name without one, such as "C:\d\tmp", is dropped.
                If IO.Path.GetExtension(dtWatcher_List_Add.Path) = "" Then
                    Exit Sub
                Else
                    Select Case dtOption_Select_49
                        Case 0
                            dtWatcher_List_Add.Type = "F"
                            dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                        Case Else
                            Exit Sub
                    End Select
                End If
            End If
            '
            ' ***** Program History 
            '
            dcProgram_Count.Changed_Out = dcProgram_Count.Changed_Out + 1
            dcProgram_Count.Data_Output = dcProgram_Count.Data_Output + 1
            '
            ' ***** Folder Output_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count + 1
            ' The output counters are raised here, before the duplicate check below, so a Changed
            ' event that is merged into an earlier record still counts as output.
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Changed_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Changed_Count + 1
            '
            ' ***** Double Changed Delete (<Created>,<Renamed> → <Created+Changed>,<Renamed+Changed>)
            '
            If dtWatcher_List_Use_Entry > 0 Then
                ' The duplicate merge looks back over at most the four newest buffered records.
                ' With dtWatcher_List_Use_Entry at 10, positions 10 down to 7 are checked; at 2,
                ' positions 2 and 1 are checked; an empty buffer skips the check.
                If dtWatcher_List_Use_Entry > 3 Then
                    psChk_Entry = dtWatcher_List_Use_Entry - 3
                Else
                    psChk_Entry = 1
                End If
                For piList_Entry As Integer = dtWatcher_List_Use_Entry To psChk_Entry Step -1
                    ' If one of those records is a Created or Renamed record for the same path,
                    ' its Access_Mode becomes "<Created+Changed>" or "<Renamed+Changed>" and no
                    ' new record is added. An earlier "<Changed>" record is never merged, so
                    ' repeated changes each make their own record.
                    If dtWatcher_List(piList_Entry - 1).Access_Mode = "<Created>" And _
                       (dtWatcher_List(piList_Entry - 1).Path = dtWatcher_List_Add.Path) Then
                        dtWatcher_List(piList_Entry - 1).Access_Mode = "<Created+Changed>"
                        Exit Sub
                    End If
                    If dtWatcher_List(piList_Entry - 1).Access_Mode = "<Renamed>" And _
                       (dtWatcher_List(piList_Entry - 1).Path = dtWatcher_List_Add.Path) Then
                        dtWatcher_List(piList_Entry - 1).Access_Mode = "<Renamed+Changed>"
                        Exit Sub
                    End If
                Next
            End If
            '
            ' ***** Watcher List Add
            '
            dtWatcher_List_Add.Access_Date = Now
            ' By this point every field of the shared dtWatcher_List_Add record has been set,
            ' namely File_Mode, Path, Type, File_Kaku, and now the date, mode and Old_Path, so
            ' nothing from the previous event carries over. Access_Date is the time the handler
            ' ran.
            dtWatcher_List_Add.Access_Mode = "<Changed>"
            dtWatcher_List_Add.Old_Path = ""
            ' History_Watcher_List_Add_Proc stores the record in the buffer and flushes the buffer
            ' once the option 10 threshold is reached.
            Call History_Watcher_List_Add_Proc()
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Created        : Watcher Created
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Created(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim pcSub_Filder As Char = "N"
        Dim pcChk_Str As String

        '
        ' ***** Watcher_Folder Check
        '
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            ' Uses the same folder lookup as History_Watcher_Changed: the first configured folder
            ' with an equal Path is used, and dtWatcher_Folder_Entry stays on it for the rest of
            ' the handler.
            If source.Path = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Path Then
                pcSub_Filder = "S"
                Exit For
            End If
        Next
        '
        If pcSub_Filder <> "N" Then
            '
            ' ***** Folder Access_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count + 1
            '
            ' ***** Watcher List File_Mode Set
            '
            dtWatcher_List_Add.File_Mode = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
            '
            ' ***** Program History 
            '
            dcProgram_Count.Created = dcProgram_Count.Created + 1
            ' Creation counters grow before filtering. The recycle-bin and home-directory filters
            ' that follow are the same as for changes.
            dcProgram_Count.Data_Input = dcProgram_Count.Data_Input + 1
            '
            ' ***** Watcher List Path
            '
            dtWatcher_List_Add.Path = e.FullPath
            '
            ' ***** History Data chack
            '
            If dtOption_Select_51 = 0 And dtWatcher_List_Add.Path.IndexOf("\$Recycle.Bin", StringComparison.Ordinal) >= 0 Then
                Exit Sub
            End If
            Select Case dtOption_Select_53
                Case 0
                    ' ***** Check Option 53 
                    pcChk_Str = Strings.Left(dtWatcher_List_Add.Path, dcProgram_Home_Dir_Len + 1)
                    If dcProgram_Home_Dir & "\" = pcChk_Str Then
                        Exit Sub
                    End If
                    If dcProgram_History_Home_Dir = dtWatcher_List_Add.Path Then
                        Exit Sub
                    End If
            End Select
            '
            ' ***** Option File_Directory Check
            ' 
            If IO.File.Exists(dtWatcher_List_Add.Path) = True Then
                ' For creations, files are tested first. Option 46 at 1 drops created files and
                ' option 42 at 1 drops created folders. Otherwise the record gets Type "F" with
                ' the extension, or Type "P" with an empty File_Kaku.
                Select Case dtOption_Select_46
                    Case 1
                        Exit Sub
                    Case Else
                        dtWatcher_List_Add.Type = "F"
                        dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                End Select
            ElseIf IO.Directory.Exists(dtWatcher_List_Add.Path) = True Then
                Select Case dtOption_Select_42
                    Case 1
                        Exit Sub
                    Case Else
                        dtWatcher_List_Add.Type = "P"
                        dtWatcher_List_Add.File_Kaku = ""
                End Select
            Else
                ' If the new path is already gone, a name with an extension is recorded as a file
                ' only when option 46 is 0, and a name without one is dropped.
                If IO.Path.GetExtension(dtWatcher_List_Add.Path) = "" Then
                    Exit Sub
                Else
                    Select Case dtOption_Select_46
                        Case 0
                            dtWatcher_List_Add.Type = "F"
                            dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                        Case Else
                            Exit Sub
                    End Select
                End If
            End If
            '
            ' ***** Program History 
            '
            dcProgram_Count.Created_Out = dcProgram_Count.Created_Out + 1
            dcProgram_Count.Data_Output = dcProgram_Count.Data_Output + 1
            '
            ' ***** Folder Output_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count + 1
            ' There is no duplicate check here: each creation becomes its own "<Created>" record,
            ' which a later Changed event for the same path may turn into "<Created+Changed>".
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Created_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Created_Count + 1
            '
            ' ***** Watcher List Add
            '
            dtWatcher_List_Add.Access_Date = Now
            dtWatcher_List_Add.Access_Mode = "<Created>"
            dtWatcher_List_Add.Old_Path = ""
            Call History_Watcher_List_Add_Proc()
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Deleted        : Watcher Deleted
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Deleted(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim pcSub_Filder As Char = "N"
        Dim pcChk_Str As String

        '
        ' ***** Watcher_Folder Check
        '
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            ' Same folder lookup as the other change handlers; no match means the deletion is
            ' ignored.
            If source.Path = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Path Then
                pcSub_Filder = "S"
                Exit For
            End If
        Next
        '
        If pcSub_Filder <> "N" Then
            '
            ' ***** Folder Access_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count + 1
            ' ***** Watcher List File_Mode Set
            '
            dtWatcher_List_Add.File_Mode = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
            '
            ' ***** Program History 
            '
            dcProgram_Count.Deleted = dcProgram_Count.Deleted + 1
            ' Deletion and input totals grow before the shared recycle-bin and home-directory
            ' filters run.
            dcProgram_Count.Data_Input = dcProgram_Count.Data_Input + 1
            '
            ' ***** Watcher List Path
            '
            dtWatcher_List_Add.Path = e.FullPath
            '
            ' ***** History Data chack
            '
            If dtOption_Select_51 = 0 And dtWatcher_List_Add.Path.IndexOf("\$Recycle.Bin", StringComparison.Ordinal) >= 0 Then
                Exit Sub
            End If
            Select Case dtOption_Select_53
                Case 0
                    ' ***** Check Option 53 
                    pcChk_Str = Strings.Left(dtWatcher_List_Add.Path, dcProgram_Home_Dir_Len + 1)
                    If dcProgram_Home_Dir & "\" = pcChk_Str Then
                        Exit Sub
                    End If
                    If dcProgram_History_Home_Dir = dtWatcher_List_Add.Path Then
                        Exit Sub
                    End If
            End Select
            '
            ' ***** Option File_Directory Check
            ' 
            If IO.File.Exists(dtWatcher_List_Add.Path) = True Then
                ' After a delete the path normally no longer exists, so both existence tests
                ' usually fail and the fallback below decides. When the path does exist, option 47
                ' at 1 drops files and option 43 at 1 drops folders.
                Select Case dtOption_Select_47
                    Case 1
                        Exit Sub
                    Case Else
                        dtWatcher_List_Add.Type = "F"
                        dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                End Select
            ElseIf IO.Directory.Exists(dtWatcher_List_Add.Path) = True Then
                Select Case dtOption_Select_43
                    Case 1
                        Exit Sub
                    Case Else
                        dtWatcher_List_Add.Type = "P"
                        dtWatcher_List_Add.File_Kaku = ""
                End Select
            Else
                ' Unlike the other handlers, a missing path without an extension is kept as a
                ' folder. "C:\d\a.txt" becomes Type "F" with ".txt" when option 47 is 0, while
                ' "C:\d\old" becomes Type "P" unless option 43 is 1.
                If IO.Path.GetExtension(dtWatcher_List_Add.Path) <> "" Then
                    Select Case dtOption_Select_47
                        Case 0
                            dtWatcher_List_Add.Type = "F"
                            dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                        Case Else
                            Exit Sub
                    End Select
                Else
                    Select Case dtOption_Select_43
                        Case 1
                            Exit Sub
                        Case Else
                            dtWatcher_List_Add.Type = "P"
                            dtWatcher_List_Add.File_Kaku = ""
                    End Select
                End If
            End If
            '
            ' ***** Program History 
            '
            dcProgram_Count.Deleted_Out = dcProgram_Count.Deleted_Out + 1
            dcProgram_Count.Data_Output = dcProgram_Count.Data_Output + 1
            '
            ' ***** Folder Output_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count + 1
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Deleted_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Deleted_Count + 1
            '
            ' ***** Watcher List Add
            '
            dtWatcher_List_Add.Access_Date = Now
            ' Deleted records take no part in merging, because only the Changed handler looks back
            ' through the buffer.
            dtWatcher_List_Add.Access_Mode = "<Deleted>"
            dtWatcher_List_Add.Old_Path = ""
            Call History_Watcher_List_Add_Proc()
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Renamed        : Watcher Renamed
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Renamed(ByVal source As Object, ByVal e As System.IO.RenamedEventArgs)
        Dim pcSub_Filder As Char = "N"
        Dim pcChk_Str As String
        '
        ' ***** Watcher_Folder Check
        '
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            ' Same folder lookup as the other handlers; the watcher's Path is compared, not the
            ' renamed item's path.
            If source.Path = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Path Then
                pcSub_Filder = "S"
                Exit For
            End If
        Next
        '
        If pcSub_Filder <> "N" Then
            '
            ' ***** Folder Access_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count + 1
            '
            ' ***** Watcher List File_Mode Set
            '
            dtWatcher_List_Add.File_Mode = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
            '
            ' ***** Program History 
            '
            dcProgram_Count.Renamed = dcProgram_Count.Renamed + 1
            ' Rename and input totals grow before filtering, just as in the other handlers.
            dcProgram_Count.Data_Input = dcProgram_Count.Data_Input + 1
            '
            ' ***** Watcher List Path
            '
            dtWatcher_List_Add.Path = e.FullPath
            '
            ' ***** History Data chack
            '
            If dtOption_Select_51 = 0 And dtWatcher_List_Add.Path.IndexOf("\$Recycle.Bin", StringComparison.Ordinal) >= 0 Then
                Exit Sub
            End If
            Select Case dtOption_Select_53
                Case 0
                    ' ***** Check Option 53 
                    pcChk_Str = Strings.Left(dtWatcher_List_Add.Path, dcProgram_Home_Dir_Len + 1)
                    If dcProgram_Home_Dir & "\" = pcChk_Str Then
                        Exit Sub
                    End If
                    If dcProgram_History_Home_Dir = dtWatcher_List_Add.Path Then
                        Exit Sub
                    End If
            End Select
            '
            ' ***** Option File_Directory Check
            ' 
            If IO.File.Exists(dtWatcher_List_Add.Path) = True Then
                ' Classification uses the new name in e.FullPath. Option 48 at 1 drops renamed
                ' files and option 44 at 1 drops renamed folders.
                Select Case dtOption_Select_48
                    Case 1
                        Exit Sub
                    Case Else
                        dtWatcher_List_Add.Type = "F"
                        dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                End Select
            ElseIf IO.Directory.Exists(dtWatcher_List_Add.Path) = True Then
                Select Case dtOption_Select_44
                    Case 1
                        Exit Sub
                    Case Else
                        dtWatcher_List_Add.Type = "P"
                        dtWatcher_List_Add.File_Kaku = ""
                End Select
            Else
                ' If the new path has vanished, a name without an extension is dropped, and a name
                ' with one is kept as a file only when option 48 is 0.
                If IO.Path.GetExtension(dtWatcher_List_Add.Path) = "" Then
                    Exit Sub
                Else
                    Select Case dtOption_Select_48
                        Case 0
                            dtWatcher_List_Add.Type = "F"
                            dtWatcher_List_Add.File_Kaku = IO.Path.GetExtension(dtWatcher_List_Add.Path)
                        Case Else
                            Exit Sub
                    End Select
                End If
            End If
            '
            ' ***** Program History 
            '
            dcProgram_Count.Renamed_Out = dcProgram_Count.Renamed_Out + 1
            dcProgram_Count.Data_Output = dcProgram_Count.Data_Output + 1
            '
            ' ***** Folder Output_Count Incremnt
            '
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count + 1
            dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Renamed_Count = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Renamed_Count + 1
            '
            ' ***** Watcher List Add
            '
            dtWatcher_List_Add.Access_Date = Now
            dtWatcher_List_Add.Access_Mode = "<Renamed>"
            ' Only this handler fills Old_Path, with the full name before the rename. The other
            ' handlers set it to an empty string.
            dtWatcher_List_Add.Old_Path = e.OldFullPath
            Call History_Watcher_List_Add_Proc()
        End If
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_List_Add_Proc      : Watcher List Add Proc
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_List_Add_Proc()
        ' dtWatcher_Proc_List_Wait is a busy flag shared with History_Watcher_Buffer_Check: "W"
        ' means the buffer is free and "P" means a call is working on it. The loop sleeps
        ' dtWatcher_Proc_Wait_Timer milliseconds per turn until the flag reads "W", and counts
        ' each turn in dtWatcher_Proc_Wait_Count.
        While dtWatcher_Proc_List_Wait <> "W"
            Threading.Thread.Sleep(dtWatcher_Proc_Wait_Timer)
            dtWatcher_Proc_Wait_Count = dtWatcher_Proc_Wait_Count + 1
        End While
        ' Claims the buffer for this call. The flag is set back to "W" as the method's last step,
        ' whether or not a flush happened.
        dtWatcher_Proc_List_Wait = "P"
        ' The flush threshold is read again from option 10 on every call, so a changed setting
        ' applies from the next record.
        dtWatcher_List_Use_Max_Entry = dtOption_Select_10
        dtWatcher_List_Use_Entry = dtWatcher_List_Use_Entry + 1
        ' dtWatcher_List_Use_Entry is the number of buffered records, and the new record goes to
        ' index count-1. With three records held, the fourth lands at index 3.
        dtWatcher_List(dtWatcher_List_Use_Entry - 1) = dtWatcher_List_Add
        ' When the threshold is reached the buffer is flushed. With option 10 at 3, records A, B
        ' and C fill positions 1 to 3, the count reaches 3, and they move to dtWatcher_List_Save
        ' as C, B, A, newest first.
        If dtWatcher_List_Use_Entry >= dtWatcher_List_Use_Max_Entry Then
            dtWatcher_List_Save_Use_Entry = 0
            For dtWatcher_List_Entry = dtWatcher_List_Use_Entry To 1 Step -1
                dtWatcher_List_Save_Use_Entry = dtWatcher_List_Save_Use_Entry + 1
                dtWatcher_List_Save(dtWatcher_List_Save_Use_Entry - 1) = dtWatcher_List(dtWatcher_List_Entry - 1)
                ' Each emptied slot is reset to the blank template built at load.
                dtWatcher_List(dtWatcher_List_Entry - 1) = dtWatcher_List_Init
            Next
            dtWatcher_List_Use_Entry = 0
            ' The count is cleared before History_Module_Watcher_Data_Output is called. The moved
            ' records and their number are left in dtWatcher_List_Save and
            ' dtWatcher_List_Save_Use_Entry.
            Call History_Module_Watcher_Data_Output()
        End If
        dtWatcher_Proc_List_Wait = "W"
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Buffer_Check   : Watcher Buffer Check Proc
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub History_Watcher_Buffer_Check()
        ' Public way to flush whatever is buffered without waiting for the option 10 threshold. It
        ' claims the same "W"/"P" flag as History_Watcher_List_Add_Proc before touching the
        ' buffer.
        While dtWatcher_Proc_List_Wait <> "W"
            Threading.Thread.Sleep(dtWatcher_Proc_Wait_Timer)
            dtWatcher_Proc_Wait_Count = dtWatcher_Proc_Wait_Count + 1
        End While
        dtWatcher_Proc_List_Wait = "P"
        ' With an empty buffer only the flag is toggled and no output call is made. Otherwise the
        ' records move to dtWatcher_List_Save newest first, exactly as in a threshold flush.
        If dtWatcher_List_Use_Entry > 0 Then
            dtWatcher_List_Save_Use_Entry = 0
            For dtWatcher_List_Entry = dtWatcher_List_Use_Entry To 1 Step -1
                dtWatcher_List_Save_Use_Entry = dtWatcher_List_Save_Use_Entry + 1
                dtWatcher_List_Save(dtWatcher_List_Save_Use_Entry - 1) = dtWatcher_List(dtWatcher_List_Entry - 1)
                dtWatcher_List(dtWatcher_List_Entry - 1) = dtWatcher_List_Init
            Next
            dtWatcher_List_Use_Entry = 0
            Call History_Module_Watcher_Data_Output()
        End If
        dtWatcher_Proc_List_Wait = "W"
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Error_xx       : FileSystemWatcher Error 
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Error_01(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        ' Each numbered routine stores its folder number (1 here, matching the binding made in
        ' History_Watcher_Activ_Proc) and the exception's message, then runs the shared routine.
        dtWatcher_Folder_Error_Entry = 1
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_02(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 2
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_03(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 3
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_04(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 4
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_05(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 5
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_06(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 6
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_07(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 7
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_08(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 8
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_09(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 9
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_10(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 10
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_11(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 11
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_12(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 12
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_13(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 13
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_14(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 14
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_15(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 15
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_16(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 16
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_17(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 17
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_18(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 18
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_19(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 19
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_20(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 20
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_21(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 21
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_22(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 22
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_23(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 23
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_24(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 24
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_25(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 25
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_26(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 26
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_27(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 27
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_28(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 28
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_29(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        dtWatcher_Folder_Error_Entry = 29
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    Private Sub History_Watcher_Error_30(ByVal source As Object, ByVal e As System.IO.ErrorEventArgs)
        ' This is the last numbered routine; folder entries above 30 have none of their own.
        dtWatcher_Folder_Error_Entry = 30
        dtWatcher_Folder_Error_Message = e.GetException.Message
        Call History_Watcher_Error()
    End Sub
    ''' <summary>
    ''' Shared error routine. It reads the folder number and message left in
    ''' dtWatcher_Folder_Error_Entry and dtWatcher_Folder_Error_Message, raises the program, folder
    ''' and buffer error counts, and writes two log entries.
    ''' </summary>
    Private Sub History_Watcher_Error()
        '
        ' ***** Program History 
        '
        dcProgram_Count.Data_Error = dcProgram_Count.Data_Error + 1
        '
        ' ***** Folder Error_Count Incremnt
        '
        dtWatcher_Folder(dtWatcher_Folder_Error_Entry - 1).Error_Count = dtWatcher_Folder(dtWatcher_Folder_Error_Entry - 1).Error_Count + 1
        '
        ' ***** Program ReadBuffer  Error Incremnt
        '
        dtWatcher_Proc_Buffer_Error = dtWatcher_Proc_Buffer_Error + 1
        '
        ' ***** Watcher Log Add
        '
        dcLog_Save_Title = "Watcher Buffer Error " & _
                           " Path ： " & dtWatcher_Folder(dtWatcher_Folder_Error_Entry - 1).Path
        '
        ' ***** Watcher Error Now Data Save
        '
        dtWatcher_Folder_Dump = dtWatcher_Folder_Save(dtWatcher_Folder_Error_Entry - 1)
        ' The first log compares two snapshots of the failing folder: dtWatcher_Folder_Save, taken
        ' at the previous error and stamped with dtWatcher_Folder_Save_Time, and the live entry,
        ' which shows how many events arrived between errors. Counts use grouping, so 1234567
        ' prints as 1,234,567.
        dcLog_Save_Log = dtWatcher_Folder_Error_Message & vbNewLine
        dcLog_Save_Log = dcLog_Save_Log & "Watcher Save " & dtWatcher_Folder_Save_Time & " "
        dcLog_Save_Log = dcLog_Save_Log & "Get " & Format(dtWatcher_Folder_Dump.Access_Count, "#,###,##0") & " / "
        dcLog_Save_Log = dcLog_Save_Log & "PUT " & Format(dtWatcher_Folder_Dump.Output_Count, "#,###,##0") & " "
        dcLog_Save_Log = dcLog_Save_Log & "(Ch " & Format(dtWatcher_Folder_Dump.Changed_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Cr " & Format(dtWatcher_Folder_Dump.Created_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "De " & Format(dtWatcher_Folder_Dump.Deleted_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Re " & Format(dtWatcher_Folder_Dump.Renamed_Count, "#,###,##0") & ")"
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Error " & Format(dtWatcher_Folder_Dump.Error_Count, "#,##0")
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Size " & Format(dtWatcher_Folder_Dump.Buffer, "#,##0") & " Byte " & vbNewLine
        ' For the second line the dump record switches to the live folder entry, stamped with the
        ' current time to seven fractional-second digits.
        dtWatcher_Folder_Dump = dtWatcher_Folder(dtWatcher_Folder_Error_Entry - 1)
        dcLog_Save_Log = dcLog_Save_Log & "Watcher Now  " & Format(Now, "HH:mm:ss.fffffff") & " "
        dcLog_Save_Log = dcLog_Save_Log & "Get " & Format(dtWatcher_Folder_Dump.Access_Count, "#,###,##0") & " / "
        dcLog_Save_Log = dcLog_Save_Log & "PUT " & Format(dtWatcher_Folder_Dump.Output_Count, "#,###,##0") & " "
        dcLog_Save_Log = dcLog_Save_Log & "(Ch " & Format(dtWatcher_Folder_Dump.Changed_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Cr " & Format(dtWatcher_Folder_Dump.Created_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "De " & Format(dtWatcher_Folder_Dump.Deleted_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Re " & Format(dtWatcher_Folder_Dump.Renamed_Count, "#,###,##0") & ")"
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Error " & Format(dtWatcher_Folder_Dump.Error_Count, "#,##0")
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Size " & Format(dtWatcher_Folder_Dump.Buffer, "#,##0") & " Byte "
        Call History_Module_Log_Data_Save()
        '
        ' ***** Watcher Error Data Log Save
        '
        dcLog_Save_Title = "Watcher Error エラー内容 " & dtWatcher_Folder_Error_Message
        ' The second log carries program-wide totals: Data_Input and Data_Output with grouping,
        ' then dtWatcher_List_File_Out_Count, Data_Error and Buff_Skip as plain numbers. Its title
        ' includes the error message.
        dcLog_Save_Log = "累計  発生件数 " & Format(dcProgram_Count.Data_Input, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & " 対象件数 " & Format(dcProgram_Count.Data_Output, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & " 履歴ファイル数 " & dtWatcher_List_File_Out_Count & ","
        dcLog_Save_Log = dcLog_Save_Log & " 監視エラー回数 " & dcProgram_Count.Data_Error & ","
        dcLog_Save_Log = dcLog_Save_Log & " 履歴蓄積エラー回数 " & dcProgram_Count.Buff_Skip
        Call History_Module_Log_Data_Save()
        '
        ' ***** Folder Save & Buffersite Change
        '
        dtWatcher_Folder_Save_Time = Format(Now, "HH:mm:ss.fffffff")
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            dtWatcher_Folder_Save(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)
        Next
        ' Option 112 at 1 adds a process-count log through
        ' History_Form_Get_Processes_Count_History_Log.
        Select Case dtOption_Select_112
            Case 1
                Call History_Form_Get_Processes_Count_History_Log()
        End Select
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Stop_Log         : Watcher End Log
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Stop_Log()
        '
        ' ***** Watcher Log Add
        '
        dcLog_Save_Title = "Watcher Stop  " & _
                           " Path ： " & dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Path
        ' Reads the shared loop variable dtWatcher_Folder_Entry, so it must be called from inside
        ' a loop over folders, with that variable on the folder being stopped, as
        ' History_Watcher_Stop does.
        dcLog_Save_Log = "Watcher GET " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count, "#,###,##0") & " / "
        dcLog_Save_Log = dcLog_Save_Log & "PUT " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count, "#,###,##0") & " "
        dcLog_Save_Log = dcLog_Save_Log & "(Ch " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Changed_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Cr " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Created_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "De " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Deleted_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Re " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Renamed_Count, "#,###,##0") & ")"
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Error " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Error_Count, "#,##0")
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Size " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer, "#,##0") & " Byte "
        Call History_Module_Log_Data_Save()
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Start_Log        : Watcher Start Log
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Start_Log()
        '
        ' ***** Watcher Log Add
        '
        dcLog_Save_Title = "Watcher Start " & _
                           " Path ： " & dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Path
        ' Same layout as the stop log. History_Watcher_Activ_Proc calls it after setting Path and
        ' before events are enabled, so the counts shown are those the folder has built up before
        ' this start.
        dcLog_Save_Log = "Watcher GET " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count, "#,###,##0") & " / "
        dcLog_Save_Log = dcLog_Save_Log & "PUT " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count, "#,###,##0") & " "
        dcLog_Save_Log = dcLog_Save_Log & "(Ch " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Changed_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Cr " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Created_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "De " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Deleted_Count, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & "Re " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Renamed_Count, "#,###,##0") & ")"
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Error " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Error_Count, "#,##0")
        dcLog_Save_Log = dcLog_Save_Log & ",Buff Size " & Format(dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer, "#,##0") & " Byte "
        Call History_Module_Log_Data_Save()
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''      History_Watcher_Count_Log      : Watcher Counter Log OutPut
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub History_Watcher_Count_Log()
        '
        ' ***** Watcher Count Data Log Save
        '
        dcLog_Save_Log = "累計  履歴件数 " & Format(dcProgram_Count.Data_Input, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & " 対象件数 " & Format(dcProgram_Count.Data_Output, "#,###,##0") & ","
        dcLog_Save_Log = dcLog_Save_Log & " 履歴ファイル数 " & dtWatcher_List_File_Out_Count & ","
        dcLog_Save_Log = dcLog_Save_Log & " 監視エラー回数 " & dcProgram_Count.Data_Error & ","
        dcLog_Save_Log = dcLog_Save_Log & " 履歴蓄積エラー回数 " & dcProgram_Count.Buff_Skip
        Call History_Module_Log_Data_Save()
    End Sub
End Class
