' Prepares an installer launcher: on load it finds the program's folder from the executable path,
' centres the form on the primary screen's working area, runs two initialisation routines, builds
' and creates the working subfolders, and picks a mode from the stored key status. If that status
' is neither "SETUP END" nor "SETUP", it shows a message dialog and disables the install button.
' Each of the three buttons ends the application, the install and uninstall buttons only after
' their dialogs close. State passes through variables declared outside this class that the called
' routines and dialogs share.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO

Public Class History_Setup_Main_Form

    Private Sub Friend_Setup_Main_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Time_key_Conv As String
        Dim Time_key As DateTime = Date.Now()

        'lprocess_Info 
        '--- コマンド情報の取得
        Dim scCommnds As String() = System.Environment.GetCommandLineArgs()

        dcProgram_Folder_Mode = "Non Error"
        ' The counter starts from whatever dcCommand_Entry already holds, so the first argument
        ' (the executable path) is captured only when it starts at 0; later arguments are counted
        ' but ignored.
        For Each dcCommand_Cmmand In scCommnds
            dcCommand_Entry = dcCommand_Entry + 1
            Select Case dcCommand_Entry
                Case 1
                    dcCommand_Cmmand_001 = dcCommand_Cmmand
            End Select
        Next

        ' The folder name from GetDirectoryName has no trailing separator, and the directory
        ' suffixes below are appended to it with nothing added between.
        dcProgram_Home_Dir = System.IO.Path.GetDirectoryName(dcCommand_Cmmand_001)

        '----- Windows Max 画面の情報取得 -----------------------------------------------------------------------------------
        Dim scWorkingArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        dcWindows_Maximized_Height = scWorkingArea.Height
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = scWorkingArea.Width
        dcWindows_Max_Width = dcWindows_Maximized_Width

        ' Form  位置の設定
        dfMain_Form_Height = Me.Height
        dtMain_Form_Width = Me.Width

        ' Integer division centres the form, e.g. working area height 1040 and form height 400
        ' give 520 - 200 = 320 for Top.
        dtMain_Form_Top = dcWindows_Max_Height \ 2 - dfMain_Form_Height \ 2
        dtMain_Form_Left = dcWindows_Max_Width \ 2 - dtMain_Form_Width \ 2

        Me.Top = dtMain_Form_Top
        Me.Left = dtMain_Form_Left

        ' The option check below reads dtOption_Home_Dir after these two calls.
        Call Folder_Friend_Module_Table_Sub_First_Initilaize()
        Call History_Module_Registry_Initilaize()

        ' Whichever branch runs, dtOption_Home_Dir ends up equal to dcProgram_Home_Dir.
        If dtOption_Home_Dir = "Nothing" Then
            dtOption_Home_Dir = dcProgram_Home_Dir
        Else
            If dtOption_Home_Dir = dcProgram_Home_Dir Then

            Else
                dtOption_Home_Dir = dcProgram_Home_Dir
            End If
        End If

        '------------------------------------------------------------------------------------------------------------------------
        dcProgram_Msg_Title = "［Access_History］Setup Version " & dcProgram_Version & " - " & dcProgram_Revision & " ( " & dcProgram_key_Version & " - " & dcProgram_key_Number & " ) "
        '------------------------------------------------------------------------------------------------------------------------

        '----- File Folder (table.environt) --------------------------------------------------------------------------------- 
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir & dcProgram_Proc_Dir
        dcProgram_Temp_File_Dir = dcProgram_Home_Dir & dcProgram_Temp_Dir
        dcProgram_Watcher_File_Dir = dcProgram_Home_Dir & dcProgram_Watcher_Dir
        dcProgram_History_File_Dir = dcProgram_Home_Dir & dcProgram_History_Dir
        dcProgram_View_File_Dir = dcProgram_Home_Dir & dcProgram_View_Dir
        '------------------------------------------------------------------------------------------------------------------------

        '---------------------------------------------------------------------------------------------------

        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then
        Else

            ' Each of the five folders is created only when missing, so running the launcher again
            ' leaves existing folders and their contents untouched.
            My.Computer.FileSystem.CreateDirectory(dcProgram_Proc_File_Dir)

        End If

        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(dcProgram_Temp_File_Dir)

        End If

        If System.IO.Directory.Exists(dcProgram_Watcher_File_Dir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(dcProgram_Watcher_File_Dir)

        End If

        If System.IO.Directory.Exists(dcProgram_History_File_Dir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(dcProgram_History_File_Dir)

        End If

        If System.IO.Directory.Exists(dcProgram_View_File_Dir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(dcProgram_View_File_Dir)

        End If

        dtMain_Form_Mode = "INIT"
        dcProgram_Debag_Mode = 0

        ' Any status other than the two setup values is treated as an earlier install that still
        ' needs uninstalling; the install button is disabled while uninstall and cancel stay
        ' usable.
        Select Case dcProgram_key_Status
            Case "SETUP END"
                dtMain_Form_Mode = "SETUP END"
            Case "SETUP"
                dtMain_Form_Mode = "SETUP"
            Case Else
                dsMsgDialog_Msg = "【ソフト名称】アクセス履歴　　      [Access History」 " & vbCrLf _
                                & "【　用　途　】フォルダやファイルのアクセス履歴の取得、アクセス履歴のリスト表示" & vbCrLf _
                                   & "「Access History」をご利用頂きありがとうございます。      " & vbCrLf _
                                  & vbCrLf _
                                   & " 旧バージョンのアンインストールが実行されていません。" & vbCrLf _
                                   & vbCrLf _
                                   & "          インストール中バージョン　：" & dcProgram_Version & "-" & dcProgram_Revision & vbCrLf _
                                   & "          インストール済バージョン　：" & dcProgram_Old_Version & "-" & dcProgram_Old_Revision & vbCrLf _
                                   & "          一旦、アンインストールを実行して下さい。" & vbCrLf _
                                  & vbCrLf _
                                   & "        　コンピュータ　: " & dcProgram_Host_Name & vbCrLf _
                                   & "        　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf _
                                   & vbCrLf

                ' dsMsgDialog_Msg is filled just before this dialog opens, and the dialog is
                ' modal, so the label changes below wait until it closes.
                History_Messge_OK_Form.ShowDialog()

                History_Install_Button.Enabled = False
                Access_History_Start_Msg_Label_004.Text = "・下のメニューから実行するメニューをクリックしてください。" & vbCrLf
                Access_History_Start_Msg_Label_004.Text = Access_History_Start_Msg_Label_004.Text & "  旧バージョンのアンインストールを実行してください。"

        End Select

        '------------------------------------------------------------------------------------------------------------------------

        Time_key = Now
        Time_key_Conv = Format(Now, "yyyyMMdd")
        History_Main_Version_Label.Text = dcProgram_Msg_Title
        History_Main_Copyright_Label.Text = dcProgram_Copyright & "  " & dcProgram_Mail

        ' The working-area height and width from above are copied into two option slots.
        dtOption_Select_44 = dcWindows_Max_Height
        dtOption_Select_45 = dcWindows_Max_Width

        ' This overwrites the mode chosen above, so load always finishes in "OPEN".
        dtMain_Form_Mode = "OPEN"

    End Sub

    Private Sub History_Install_Button_Click(sender As Object, e As EventArgs) Handles History_Install_Button.Click

        ' The form is shrunk to 10 by 10 at the top-left corner instead of being hidden while the
        ' modal dialog runs.
        Me.Width = 10
        Me.Height = 10
        Me.Top = 0
        Me.Left = 0

        History_SetUp_Form.ShowDialog()

        ' The status is read after the setup dialog has closed, so the shortcut dialog opens only
        ' when the status then holds one of these two values.
        Select Case dcProgram_key_Status
            Case "承認", "試用"
                History_Menu_Shortcut_Form.ShowDialog()

        End Select

        ' The application ends whatever the outcome of the dialogs.
        Application.Exit()

    End Sub


    ''' <summary>
    ''' Same shrink, modal dialog, then exit sequence as the install button.
    ''' </summary>
    Private Sub History_Un_Install_Button_Click(sender As Object, e As EventArgs) Handles History_Un_Install_Button.Click
        Me.Width = 10
        Me.Height = 10
        Me.Top = 0
        Me.Left = 0

        History_End_Contract_Form.ShowDialog()

        Application.Exit()
    End Sub

    ''' <summary>
    ''' Ends the application without opening any dialog.
    ''' </summary>
    Private Sub History_Cancel_Button_Click(sender As Object, e As EventArgs) Handles History_Cancel_Button.Click
        Application.Exit()
    End Sub

End Class
