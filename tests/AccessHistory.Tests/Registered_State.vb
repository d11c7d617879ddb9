Imports Access_History.History_Module_Table
Imports Access_History.History_Module_Registry_Process

''' <summary>
''' Writes into the tests' scratch registry the state a finished setup leaves (flags 00, 18 and 19
''' at 1, or 0 for a trial), with the home folder and option 16, through the program's own save
''' routines. Shared by the Access_History and merge tests, each against its own program.
''' </summary>
Friend Module Registered_State
    Sub Save_Registered_State(wkFlag As Integer, wkHome As String, wkOption_16 As Integer)
        History_Module_Table_Sub_First_Initilaize()
        History_Module_Registry_Initilaize()
        dcProgram_Reg_Version = dcProgram_Version
        dcProgram_Reg_Revision = dcProgram_Revision
        dcProgram_Reg_Key_Version = dcProgram_key_Version
        dcProgram_Reg_Key_Number = dcProgram_key_Number
        dtOption_Select_00 = wkFlag : dtOption_Select_18 = wkFlag : dtOption_Select_19 = wkFlag
        dtOption_Select_16 = wkOption_16
        dtOption_Select_129 = 1
        dtOption_Home_Dir = wkHome
        History_Module_Registry_Sub_Version_Save()
        History_Module_Registry_Sub_Registry_Save()
        History_Module_Registry_Sub_Registry_Color_Save()
    End Sub

    ''' <summary>
    ''' The home of the viewers and the filer when a test runs them: the folder of the program that
    ''' runs them (Application.StartupPath), here the test host's folder.
    ''' </summary>
    ReadOnly Property Test_Host_Home As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(Environment.GetCommandLineArgs()(0)))

    ''' <summary>
    ''' Readies a program's new start: drains the quit message an earlier closed program left, removes
    ''' the data folders and writes the registered state afresh.
    ''' </summary>
    Sub Start_In_A_Clean_Home(wkHome As String)
        Application.DoEvents()
        Remove_Data_Folders(wkHome)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Access_History", False)
        Save_Registered_State(1, wkHome, 0)
    End Sub

    ''' <summary>Writes the extension table Proc\Extension_Data.txt: each extension opens with the named program in the home.</summary>
    Sub Write_Extension_Data(wkHome As String, ParamArray wkPrograms As (Kaku As String, Program As String)())
        IO.Directory.CreateDirectory(IO.Path.Combine(wkHome, "Proc"))
        IO.File.WriteAllText(IO.Path.Combine(wkHome, "Proc", "Extension_Data.txt"), String.Concat(
            wkPrograms.Select(Function(x, i) "dtExtension_Entry   ," & (i + 1) & vbCrLf & "dtExtension_Status  ,A" & vbCrLf & "dtExtension_Mode    ,P" & vbCrLf &
                "dtExtension_Kaku    ," & x.Kaku & vbCrLf & "dtExtension_Program ," & x.Program & vbCrLf &
                "dtExtension_Path    ," & IO.Path.Combine(wkHome, x.Program) & vbCrLf & "dtExtension_Operand ," & vbCrLf &
                "dtExtension_Comment ," & vbCrLf)) & "dtExtension_Ended   ," & wkPrograms.Length & vbCrLf)
    End Sub

    ''' <summary>Removes the data folders a program made in its home.</summary>
    Sub Remove_Data_Folders(wkHome As String)
        For Each wkName In {"Proc", "Temp", "History", "Save", "Watcher"}
            If IO.Directory.Exists(IO.Path.Combine(wkHome, wkName)) Then IO.Directory.Delete(IO.Path.Combine(wkHome, wkName), True)
        Next
    End Sub

    ''' <summary>
    ''' Makes a scratch tree of files as the watcher sees them: docs/a.txt, docs/sub/b.txt,
    ''' docs2/c.txt (a sibling folder sharing the prefix) and data/t.abc; returns their paths in that order.
    ''' </summary>
    Function Make_Tree() As String()
        Dim wkRoot = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tree")
        Dim wkFiles = {IO.Path.Combine(wkRoot, "docs", "a.txt"), IO.Path.Combine(wkRoot, "docs", "sub", "b.txt"),
                       IO.Path.Combine(wkRoot, "docs2", "c.txt"), IO.Path.Combine(wkRoot, "data", "t.abc")}
        For Each wkFile In wkFiles
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(wkFile))
            IO.File.WriteAllText(wkFile, "")
        Next
        Return wkFiles
    End Function

    ''' <summary>The fields of each line of an aggregate file, read as a CSV file is read (quoted fields keep their commas).</summary>
    Function Csv_Rows(wkPath As String) As List(Of String())
        Dim wkRows As New List(Of String())
        Using wkParser As New FileIO.TextFieldParser(wkPath) With {.Delimiters = {","}, .TrimWhiteSpace = False}
            Do Until wkParser.EndOfData
                wkRows.Add(wkParser.ReadFields())
            Loop
        End Using
        Return wkRows
    End Function
End Module
