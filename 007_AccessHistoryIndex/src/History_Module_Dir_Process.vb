''' <summary>
''' Prepares and tidies the program's working folders. History_Module_Dir_Program_Dir_Proc must run
''' first, because it joins the home directory with five folder suffixes, stores the full paths in
''' shared variables and creates any folder that is missing. History_Module_Dir_Test_Option_Set then
''' sets each option dtOption_Select_100 to 118 to 1 when a marker file of the same name exists in
''' the proc folder, and never resets one to 0. The cleanup deletes every .Temp_Master file in the
''' temp folder regardless of age. It deletes the four history master types once Today minus their
''' creation time reaches dtOption_Select_09 whole days; with 7, a file created at 15:00 seven days
''' ago gives 6 days and is kept.
''' </summary>
Module History_Module_Dir_Process

    Public Sub History_Module_Dir_Program_Dir_Proc()
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir & dcProgram_Proc_Dir
        If Not IO.Directory.Exists(dcProgram_Proc_File_Dir) Then IO.Directory.CreateDirectory(dcProgram_Proc_File_Dir)
        dcProgram_Save_File_Dir = dcProgram_Home_Dir & dcProgram_Save_Dir
        If Not IO.Directory.Exists(dcProgram_Save_File_Dir) Then IO.Directory.CreateDirectory(dcProgram_Save_File_Dir)
        dcProgram_Temp_File_Dir = dcProgram_Home_Dir & dcProgram_Temp_Dir
        If Not IO.Directory.Exists(dcProgram_Temp_File_Dir) Then IO.Directory.CreateDirectory(dcProgram_Temp_File_Dir)
        dcProgram_Watcher_File_Dir = dcProgram_Home_Dir & dcProgram_Watcher_Dir
        If Not IO.Directory.Exists(dcProgram_Watcher_File_Dir) Then IO.Directory.CreateDirectory(dcProgram_Watcher_File_Dir)
        dcProgram_History_File_Dir = dcProgram_Home_Dir & dcProgram_History_Dir
        If Not IO.Directory.Exists(dcProgram_History_File_Dir) Then IO.Directory.CreateDirectory(dcProgram_History_File_Dir)
    End Sub


    Public Sub History_Module_Dir_Test_Option_Set()
        Dim dW_Name As String = dcProgram_Proc_File_Dir & "\dtOption_Select_100.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_100 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_101.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_101 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_102.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_102 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_103.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_103 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_104.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_104 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_105.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_105 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_106.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_106 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_107.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_107 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_108.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_108 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_109.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_109 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_110.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_110 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_111.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_111 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_112.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_112 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_113.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_113 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_114.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_114 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_115.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_115 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_116.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_116 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_117.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_117 = 1
        dW_Name = dcProgram_Proc_File_Dir & "\dtOption_Select_118.txt"
        If My.Computer.FileSystem.FileExists(dW_Name) Then dtOption_Select_118 = 1
    End Sub

    Public Sub History_Module_Dir_History_Master_Delete()
        Dim dcFileName As String
        Dim dcExt As String
        Dim dtSpanDay As TimeSpan
        Dim dtDiffDay As Integer
        If IO.Directory.Exists(dcProgram_History_File_Dir) Then
            dfDir_Info = New IO.DirectoryInfo(dcProgram_History_File_Dir)
            For Each dfFile_Info In dfDir_Info.GetFiles
                dcExt = dfFile_Info.Extension
                If dcExt = ".Sum_Master" Or
                        dcExt = ".Count_Master" Or
                        dcExt = ".Proc_Master" Or
                        dcExt = ".Process_Master" Then

                    dcFileName = dfFile_Info.FullName()
                    dtSpanDay = Today - dfFile_Info.CreationTime
                    dtDiffDay = dtSpanDay.Days
                    If dtOption_Select_09 <= dtDiffDay Then _
                        My.Computer.FileSystem.DeleteFile(dcFileName)
                End If
            Next
        End If
        If IO.Directory.Exists(dcProgram_Temp_File_Dir) Then
            dfDir_Info = New IO.DirectoryInfo(dcProgram_Temp_File_Dir)
            For Each dfFile_Info In dfDir_Info.GetFiles
                dcExt = dfFile_Info.Extension
                If dcExt = ".Temp_Master" Then
                    dcFileName = dfFile_Info.FullName()
                    My.Computer.FileSystem.DeleteFile(dcFileName)
                End If
            Next
        End If
    End Sub
End Module
