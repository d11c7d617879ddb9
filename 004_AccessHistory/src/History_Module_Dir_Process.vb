''' <summary>
''' Prepares and maintains the program's working folders. One routine builds the proc, temp, watcher
''' and history master folder paths under the home folder and creates any that are missing. The
''' others depend on those paths, so it has to run first. Another turns on test options when marker
''' files are present in the proc folder. A third removes master files in the history folder once
''' they reach the age set by dtOption_Select_09, and the last deletes one file named by shared
''' variables, retrying through the error dialog.
''' </summary>
Module History_Module_Dir_Process

    ''' <summary>
    ''' Paths are joined by plain concatenation with no separator added, so any separator must
    ''' already be part of dcProgram_Home_Dir or the sub-folder values. The results go into shared
    ''' variables that the aggregate settings file and the other routines here build on.
    ''' </summary>
    Public Sub History_Module_Dir_Program_Dir_Proc()

        ' proc配下のフォルダPATH取得
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir & dcProgram_Proc_Dir

        ' proc配下フォルダの存在チェック
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) = False Then

            ' proc配下フォルダが存在しなければ作成
            System.IO.Directory.CreateDirectory(dcProgram_Proc_File_Dir)

        End If

        ' temp配下のフォルダPATH取得
        dcProgram_Temp_File_Dir = dcProgram_Home_Dir & dcProgram_Temp_Dir

        ' temp配下フォルダの存在チェック
        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) = False Then

            ' temp配下フォルダが存在しなければ作成
            System.IO.Directory.CreateDirectory(dcProgram_Temp_File_Dir)

        End If

        ' watchrファイル格納folder_path取得
        dcProgram_Watcher_File_Dir = dcProgram_Home_Dir & dcProgram_Watcher_Dir

        ' watchrファイル格納folderが存在すしなけれ作成
        If System.IO.Directory.Exists(dcProgram_Watcher_File_Dir) = False Then

            ' CreateDirectory also creates any missing parent folders. Nothing here catches
            ' exceptions, so a failure to create a folder propagates to the caller.
            System.IO.Directory.CreateDirectory(dcProgram_Watcher_File_Dir)

        End If

        ' history master folder_pathを取得
        dcProgram_History_File_Dir = dcProgram_Home_Dir & dcProgram_History_Dir

        ' history master folderが存在しなければ作成
        If System.IO.Directory.Exists(dcProgram_History_File_Dir) = False Then

            System.IO.Directory.CreateDirectory(dcProgram_History_File_Dir)

        End If

    End Sub

    ''' <summary>
    ''' Each of the 26 flags dtOption_Select_100 to dtOption_Select_125 is set to 1 when a file with
    ''' the same name plus .txt exists in the proc folder. Only the file's presence counts; its
    ''' content is never read. A missing file leaves the flag at whatever value it already had, so
    ''' this never turns an option off. dcProgram_Proc_File_Dir must be set before this runs.
    ''' </summary>
    Public Sub History_Module_Dir_Test_Option_Set()

        Dim path As String = dcProgram_Proc_File_Dir & "\dtOption_Select_100.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_100 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_101.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_101 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_102.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_102 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_103.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_103 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_104.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_104 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_105.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_105 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_106.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_106 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_107.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_107 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_108.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_108 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_109.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_109 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_110.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_110 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_111.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_111 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_112.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_112 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_113.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_113 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_114.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_114 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_115.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_115 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_116.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_116 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_117.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_117 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_118.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_118 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_119.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_119 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_120.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_120 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_121.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_121 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_122.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_122 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_123.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_123 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_124.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_124 = 1

        End If

        path = dcProgram_Proc_File_Dir & "\dtOption_Select_125.txt"

        If My.Computer.FileSystem.FileExists(path) Then

            dtOption_Select_125 = 1

        End If

    End Sub

    Public Sub History_Module_Dir_History_Master_Delete()

        ' history master Folder存在チェック

        If System.IO.Directory.Exists(dcProgram_History_File_Dir) Then

            ' history master配下のFolder情報を取得
            dfDir_Info = New System.IO.DirectoryInfo(dcProgram_History_File_Dir)

            Dim wsFullPath As String

            Dim wsExtension As String

            Dim wdBefore_Days As System.TimeSpan

            Dim wiElapsed_Days As Integer

            ' GetFiles with no arguments lists only the files directly in the history master
            ' folder, so subfolders are not searched.
            For Each dfFile_Info In dfDir_Info.GetFiles

                ' file_extension取得
                wsExtension = dfFile_Info.Extension

                ' fileのExtenstionが.Sum_Master,.Sum_Master_Back,.Count_Master,.Proc_Master,.Process_Masterのファイルを削除
                If wsExtension = ".Sum_Master" Or wsExtension = ".Sum_Master_Back" Or wsExtension = ".Count_Master" Or wsExtension = ".Proc_Master" Or wsExtension = ".Process_Master" Then

                    ' file_path取得
                    wsFullPath = dfFile_Info.FullName

                    ' 経過日敷を確認
                    wdBefore_Days = Today - dfFile_Info.CreationTime
                    ' Today is midnight, so the difference falls short by the creation time of
                    ' day, and Days truncates. For example, a file created eight days ago at 15:00
                    ' gives 7 days 9 hours, so 7. A file created today gives a negative span of
                    ' under a day, which truncates to 0.
                    wiElapsed_Days = wdBefore_Days.Days

                    ' A file is removed once its age reaches the setting. With 7, the file above
                    ' is deleted; with 0, every matching file goes, including ones created today.
                    ' Deletion errors are not caught here.
                    If dtOption_Select_09 <= wiElapsed_Days Then

                        My.Computer.FileSystem.DeleteFile(wsFullPath)

                    End If

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Deletes the file at dcProgram_File_Delete_Path, which the caller sets along with
    ''' dcProgram_File_Delete_Name before calling. On failure, the error details go to the shared
    ''' variables and the error dialog is shown. The delete repeats only while
    ''' dcProgram_File_Error_Return comes back as "Retry".
    ''' </summary>
    Public Sub History_Module_Dir_History_File_Delete()

        Do

            dcProgram_File_Error_Return = "Normal"

            Try

                My.Computer.FileSystem.DeleteFile(dcProgram_File_Delete_Path)

            Catch Ex As Exception

                dcProgram_File_Error = Ex.Message
                dcProgram_File_Error_Name = dcProgram_File_Delete_Name
                dcProgram_File_Error_Mode = "DeleteFile"
                dcProgram_File_Error_Path = dcProgram_File_Delete_Path

                History_File_Error_Form.ShowDialog()
                ' The dialog is disposed once it closes; the next use of History_File_Error_Form
                ' goes through the default instance, which is created anew.
                History_File_Error_Form.Dispose()

            End Try

        Loop While dcProgram_File_Error_Return = "Retry"

    End Sub

End Module
