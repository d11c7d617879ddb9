Imports System.IO

Public Class History_End_Contract_Form
    Private Sub Friend_End_Contract_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' TopMost keeps the confirmation above other windows while the user decides.
        Me.TopMost = True
        History_End_Vergion_Label.Text = dcProgram_Msg_Title
        History_End_Copyright_Label.Text = dcProgram_Copyright & "  " & dcProgram_Mail
        ' The message label starts empty and is filled only when registry removal begins.
        History_End_Msg_Label.Text = ""

        History_End_Contract_OK_Button.Enabled = True
        History_End_Contract_Cancel_Button.Enabled = True

    End Sub

    Private Sub Friend_End_Contract_Cancel_Button_Click(sender As Object, e As EventArgs) Handles History_End_Contract_Cancel_Button.Click

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub Friend_End_Contract_OK_Click(sender As Object, e As EventArgs) Handles History_End_Contract_OK_Button.Click

        Dim Regkey As Microsoft.Win32.RegistryKey

        ' Both buttons are disabled first so a second click cannot start the cleanup again or
        ' cancel halfway through.
        History_End_Contract_OK_Button.Enabled = False
        History_End_Contract_Cancel_Button.Enabled = False

        '   LOCAL DISK 処理フォルダの削除をする
        If Directory.Exists(dcProgram_Proc_File_Dir) Then
            Friend_End_Proc_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_Proc_File_Dir, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If

        '   LOCAL DISK テンポラリーフォルダの削除をする
        If Directory.Exists(dcProgram_Temp_File_Dir) Then
            Friend_End_Temp_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_Temp_File_Dir, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If

        '   LOCAL DISK ファイル監視フォルダの削除をする
        If Directory.Exists(dcProgram_Watcher_File_Dir) Then
            Friend_End_Watcher_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_Watcher_File_Dir, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If

        '   LOCAL DISK ファイル 履歴保管フォルダの削除をする
        If Directory.Exists(dcProgram_History_File_Dir) Then
            Friend_End_History_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_History_File_Dir, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If

        '   LOCAL DISK 表示一時保管フォルダの削除をする
        If Directory.Exists(dcProgram_View_File_Dir) Then
            Friend_End_Save_Delete()
            My.Computer.FileSystem.DeleteDirectory(dcProgram_View_File_Dir, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
        End If

        ' Pauses the UI thread for one second between the folder stage and the registry stage.
        Threading.Thread.Sleep(1000)

        '   各フォルダ、ファイルの削除処理終了

        '   レジストリ処理　"HKEY_CURRENT_USER\Software\" の 中の工程処理

        History_End_Msg_Label.Text = "利用したレジストリを削除します。"

        ' Registry removal is skipped only when the status is "SETUP" and the mode is "NOTHING"
        ' together. For example, status "SETUP" with any other mode still deletes the key.
        If Not (dcProgram_key_Status = "SETUP" And dcProgram_Reg_Mode = "NOTHING") Then
            ' DeleteSubKeyTree with a single argument throws if the key is absent, so this branch
            ' relies on the key existing. The handle is opened writable before the delete and
            ' closed after it.
            Regkey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Key, True)
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Key)
            Regkey.Close()
        End If

        '   デスクトップ、コンテキストメニュー処理
        '   コンテキストメニュー用　"HKEY_CURRENT_USER\Software\Classes\Directory\Background\shell"
        dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground & dcProgram_Reg_Key_Exe_Command
        ' Unlike the program key above, this key is checked first: OpenSubKey returns Nothing when
        ' the path does not exist, and then no deletion is attempted.
        Regkey = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        If Not Regkey Is Nothing Then
            '   レジストリにキーが存在した場合の処理
            '   削除処理
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)
            '   ・レジストリサブキーのクローズ
            Regkey.Close()
        End If

        ' A second one-second pause before the closing message.
        Threading.Thread.Sleep(1000)

        '   終了メッセージ　End Messge Diaplay
        Me.Opacity = 0

        ' The text must be stored before ShowDialog below. Its last line reads Version-Revision,
        ' then in parentheses key version.key number followed by an underscore and four option
        ' values joined with no separator.
        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴　　      [Access History」 " & vbCrLf &
        "【　用　途　】フォルダやファイルのアクセス履歴の取得、アクセス履歴のリスト表示" & vbCrLf &
        "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf &
        vbCrLf &
        "アンインストールが完了しました。" & vbCrLf &
        vbCrLf &
        "「Access History」をご利用頂きありがとうございました。      " & vbCrLf &
        vbCrLf &
        "最後に本ソフトをインストールされたフォルダの削除をお願いいたします。" & vbCrLf &
        vbCrLf &
        "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf &
        "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf &
        vbCrLf &
        "　Access History  Version " & dcProgram_Version & "-" & dcProgram_Revision &
        " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 & dtOption_Select_01 &
        dtOption_Select_02 & dtOption_Select_37 & ") "

        ' ShowDialog blocks until the message form closes. This form stays open but invisible at
        ' opacity 0 until then, and only afterwards closes and disposes itself.
        History_Messge_OK_Form.ShowDialog()

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Deletes every file directly inside the processing folder, rebuilding each path from the
    ''' folder, a backslash and the file name. Subfolders are not touched, and an empty folder
    ''' leaves the loop with nothing to do.
    ''' </summary>
    Public Sub Friend_End_Proc_Delete()

        If Directory.Exists(dcProgram_Proc_File_Dir) Then
            Dim di As New IO.DirectoryInfo(dcProgram_Proc_File_Dir)
            Dim diar1 As IO.FileInfo() = di.GetFiles()
            Dim dra As IO.FileInfo
            Dim Del_Files As String

            '格納されているすべてのファイルを処理ファイルより 削除します。
            For Each dra In diar1
                Del_Files = dra.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & "\" & Del_Files)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same pattern applied to the temporary folder.
    ''' </summary>
    Public Sub Friend_End_Temp_Delete()

        If Directory.Exists(dcProgram_Temp_File_Dir) Then
            Dim di As New IO.DirectoryInfo(dcProgram_Temp_File_Dir)
            Dim diar1 As IO.FileInfo() = di.GetFiles()
            Dim dra As IO.FileInfo
            Dim Del_Files As String

            '格納されているすべてのファイルをテンポラリーファイルより 削除します。
            For Each dra In diar1
                Del_Files = dra.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_Temp_File_Dir & "\" & Del_Files)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same pattern applied to the history storage folder.
    ''' </summary>
    Public Sub Friend_End_History_Delete()

        If Directory.Exists(dcProgram_History_File_Dir) Then
            Dim di As New IO.DirectoryInfo(dcProgram_History_File_Dir)
            Dim diar1 As IO.FileInfo() = di.GetFiles()
            Dim dra As IO.FileInfo
            Dim Del_Files As String

            '格納されているすべてのファイルを履歴保管ファイルより 削除します。
            For Each dra In diar1
                Del_Files = dra.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_History_File_Dir & "\" & Del_Files)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same pattern applied to the file-watcher folder.
    ''' </summary>
    Public Sub Friend_End_Watcher_Delete()

        If Directory.Exists(dcProgram_Watcher_File_Dir) Then
            Dim di As New IO.DirectoryInfo(dcProgram_Watcher_File_Dir)
            Dim diar1 As IO.FileInfo() = di.GetFiles()
            Dim dra As IO.FileInfo
            Dim Del_Files As String

            '格納されているすべてのファイルを監視ファイルより 削除します。
            For Each dra In diar1
                Del_Files = dra.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_Watcher_File_Dir & "\" & Del_Files)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Works on the view folder, following the same file-only deletion as the other helpers.
    ''' </summary>
    Public Sub Friend_End_Save_Delete()

        If Directory.Exists(dcProgram_View_File_Dir) Then
            Dim di As New IO.DirectoryInfo(dcProgram_View_File_Dir)
            Dim diar1 As IO.FileInfo() = di.GetFiles()
            Dim dra As IO.FileInfo
            Dim Del_Files As String

            '格納されているすべてのファイルを表示一時保管ファイルより 削除します。
            For Each dra In diar1
                Del_Files = dra.Name
                My.Computer.FileSystem.DeleteFile(dcProgram_View_File_Dir & "\" & Del_Files)
            Next
        End If

    End Sub

End Class
