Imports Microsoft.Win32                                 'レジストリ処理
Public Class History_Menu_Shortcut_Form                     'Public：すべてのクラスからアクセス可能


    Private Sub Friend_Menu_Shortcut_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Setup_Vergion_Label.Text = dcProgram_Msg_Title
        Setup_Copyright_Label.Text = dcProgram_Copyright + Chr(32) + Chr(32) + dcProgram_Mail


    End Sub

    Private Sub Friend_Menu_Shortcut_Setup_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Shortcut_Setup_Button.Click

        ' レジストリキーを削除
        dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground + dcProgram_Reg_Key_Exe_Command        'レジストリキーを設定
        ' Runs only when the user confirms, so cancelling keeps an earlier entry.
        Dim register_key = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
        ' OpenSubKey returns Nothing for a missing key, so the tree is deleted only when an entry
        ' already exists.
        If Not register_key Is Nothing Then
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree(dcProgram_Reg_Shell)          ' サブキーを再帰的に削除
            register_key.Close()
        End If

        ' デスクトップ背景　コンテキストメニューへの追加
        If Friend_Shortcut_DesktopBackground_CheckBox.Checked = True Then
            ' Adds the command subkey below the key that is deleted above.
            dcProgram_Reg_Shell = dcProgram_Reg_DesktopBackground + dcProgram_Reg_Key_Exe_Command + dcProgram_Reg_Key_Sub_Command        'レジストリキーを設定
            register_key = My.Computer.Registry.CurrentUser.OpenSubKey(dcProgram_Reg_Shell, True)
            ' CreateSubKey also builds any missing parent keys along the path.
            If register_key Is Nothing Then
                My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell).Close()          '新規キーを作成
            Else
                register_key.Close()
            End If

            ' デスクトップの背景をクリックしてコンテキストメニューから起動する。
            Dim register_desktop_key = My.Computer.Registry.CurrentUser.CreateSubKey(dcProgram_Reg_Shell)

            ' Parts are joined with no separator added; a home directory of C:\Tools\ and a file
            ' name of app.exe give "C:\Tools\app.exe" in quotes, so a path with spaces stays one
            ' command token.
            dcProgram_Reg_Shortcut = dcProgram_Home_Dir + dcProgram_Reg_Exe_Shortcut
            dcProgram_Reg_Command = Chr(34)
            dcProgram_Reg_Command = dcProgram_Reg_Command + dcProgram_Reg_Shortcut
            dcProgram_Reg_Command = dcProgram_Reg_Command + Chr(34)
            ' The empty name writes the default value, which the shell runs as the command line.
            register_desktop_key.SetValue("", dcProgram_Reg_Command)            ' ショートカットのターゲットにするexeファイルのパスを設定（デフォルト値）

            register_desktop_key.Close()
        End If

        ' デスクトップ背景　終了

        Me.Close()      'フォームを閉じる
        Me.Dispose()    'フォームが使用したリソースを解放する

    End Sub

    ''' <summary>
    ''' Closes without touching the registry.
    ''' </summary>
    Private Sub Friend_Menu_Shortcut_Cancel_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Shortcut_Cancel_Button.Click

        ' フオームを閉じる
        Me.Close()      'フォームを閉じる
        Me.Dispose()    'フォームが使用したリソースを解放する

    End Sub

End Class
