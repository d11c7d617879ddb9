''' <summary>
''' Shows a topmost dialog describing a file error, using text from shared History_Module_Table
''' fields, and stores the user's Retry or Skip choice in
''' History_Module_Table.dcProgram_File_Error_Return.
''' </summary>
Public Class History_File_Error_Form
    Private Sub History_File_Error_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '   初期設定
        Me.TopMost = True
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color
        '   ラベル
        Me.History_File_Title_Label.Text = "【ソフト名称】アクセス履歴   Access History"
        ' Puts the error's name, mode and path on three separate lines of one label.
        Me.History_File_File_Label.Text = History_Module_Table.dcProgram_File_Error_Name & ControlChars.NewLine _
                                        & History_Module_Table.dcProgram_File_Error_Mode & ControlChars.NewLine _
                                        & History_Module_Table.dcProgram_File_Error_Path
        Me.History_File_Error_Label.Text = History_Module_Table.dcProgram_File_Error
        Me.History_File_Copyright_Label.Text = History_Module_Table.dcProgram_Copyright _
                                             & History_Module_Table.dcProgram_Mail
        ' Cleared on load so an earlier answer cannot carry over; if the form closes without
        ' either button, the value stays empty.
        History_Module_Table.dcProgram_File_Error_Return = ""
    End Sub

    Private Sub History_File_Retry_Button_Click(sender As Object, e As EventArgs) Handles History_File_Retry_Button.Click
        Me.TopMost = False
        ' The choice is stored before Close, so it is already set when the form is gone.
        History_Module_Table.dcProgram_File_Error_Return = "Retry"
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub History_File_Skip_Button_Click(sender As Object, e As EventArgs) Handles History_File_Skip_Button.Click
        Me.TopMost = False
        History_Module_Table.dcProgram_File_Error_Return = "Skip"
        Me.Close()
        Me.Dispose()
    End Sub
End Class
