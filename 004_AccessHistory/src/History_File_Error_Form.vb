''' <summary>
''' Error dialog that shows a failed file's name, mode and path and the error text from shared
''' values, then hands the user's choice back through dcProgram_File_Error_Return.
''' </summary>
Public Class History_File_Error_Form

    Private Sub History_File_Error_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '表示設定
        Me.TopMost = True
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '画面設定
        History_File_Title_Label.Text = "【ソフト名称】アクセス履歴   Access History"
        History_File_File_Label.Text = dcProgram_File_Error_Name + vbCrLf + _
                                       dcProgram_File_Error_Mode + vbCrLf + _
                                       dcProgram_File_Error_Path
        History_File_Error_Label.Text = dcProgram_File_Error
        History_File_Copyright_Label.Text = dcProgram_Copyright + dcProgram_Mail
        ' Cleared on load so that closing the window without either button leaves an empty result,
        ' not a choice from an earlier error.
        dcProgram_File_Error_Return = ""
    End Sub

    Private Sub History_File_Retry_Button_Click(sender As Object, e As EventArgs) Handles History_File_Retry_Button.Click
        Me.TopMost = False
        ' Set before Close so the result is already in place when the form closes.
        dcProgram_File_Error_Return = "Retry"
        Me.Close()
        Me.Dispose()
        Exit Sub
    End Sub

    Private Sub History_File_Skip_Button_Click(sender As Object, e As EventArgs) Handles History_File_Skip_Button.Click
        Me.TopMost = False
        ' Same order as Retry, with "Skip" as the result.
        dcProgram_File_Error_Return = "Skip"
        Me.Close()
        Me.Dispose()
        Exit Sub
    End Sub

End Class
