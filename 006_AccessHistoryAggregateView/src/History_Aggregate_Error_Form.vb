''' <summary>
''' Modal error dialog for file access failures. On load it stays on top, takes its colours from
''' History_Module_Color and fills its labels from the shared dcProgram_File_Error values, so a
''' caller must set those before calling ShowDialog. Each button writes its choice to the shared
''' dcProgram_File_Error_Return and closes the form. The caller reads that value once ShowDialog
''' returns: the parameter reader repeats its read while it equals Retry and stops on anything else.
''' </summary>
Public Class History_Aggregate_Error_Form
    '
    ' *******************************************************************************************************
    '      フォームロード
    ' *******************************************************************************************************
    '
    Private Sub History_File_Error_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        '   *****************************************************************************
        '   *   Initialize
        '   *****************************************************************************
        '
        '   ****************************************************************************
        '    初期設定
        '   ****************************************************************************
        TopMost = True
        '
        '   ****************************************************************************
        '   ＊オプション情報取得（フォームの色とフォント）
        '   ****************************************************************************
        '
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font                ' フォーム文字色設定
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color               ' フォーム背景色設定
        '
        '   ****************************************************************************
        '   ＊フォームのタイトルとラベルの作成
        '   ****************************************************************************
        '
        Me.Text = "Access_History_Aggregate_View_Error(" & dtProgram_Process_ID & ")"
        History_File_Title_Label.Text = "【ソフト名称】" & "アクセス履歴月次集計View  Access History Aggregate View"
        ' Three lines separated by CR LF: the display name of the file, the operation code where
        ' it failed (such as StreamReader_R02 from the parameter reader) and the full path being
        ' opened.
        History_File_File_Label.Text = dcProgram_File_Error_Name & Chr(13) & Chr(10) & dcProgram_File_Error_Mode & Chr(13) & Chr(10) & dcProgram_File_Error_Path
        ' Holds the exception message the caller captured.
        History_File_Error_Label.Text = dcProgram_File_Error
        History_File_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        '
    End Sub
    '
    ' *******************************************************************************************************
    '      再実行クリック
    ' *******************************************************************************************************
    '
    Private Sub History_File_Retry_Button_Click(sender As Object, e As EventArgs) Handles History_File_Retry_Button.Click
        '
        '   ****************************************************************************
        '
        TopMost = False
        ' Retry makes the caller's Do loop run again, reopening the file and reading it from the
        ' first line.
        dcProgram_File_Error_Return = "Retry"
        Me.Close()
        Me.Dispose()
        '
    End Sub
    '
    ' *******************************************************************************************************
    '      無視
    ' *******************************************************************************************************
    '
    Private Sub History_File_Skip_Button_Click(sender As Object, e As EventArgs) Handles History_File_Skip_Button.Click
        '
        '   ****************************************************************************
        '
        TopMost = False
        ' Any value other than Retry ends the caller's loop. Closing the window without a button
        ' leaves the caller's own value, which the parameter reader sets to Normal before each
        ' attempt, so that also ends the loop.
        dcProgram_File_Error_Return = "Skip"
        Me.Close()
        Me.Dispose()
        '
    End Sub
    '
    '---------------------------------------------------------------------------------------------------------
    '
End Class
