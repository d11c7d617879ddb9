''' <summary>
''' Topmost message dialog with no timer; it stays open until OK is pressed.
''' </summary>
Public Class History_Message_OK_Form
    Private Sub History_Messge_OK_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        Me.BackColor = dtOption_Color_Form_Color
        Me.Text = "Access_History_View_Message(" & dtProgram_Process_ID & ")"

        History_Msg_OK_Label.BackColor = dtOption_Color_Form_Color
        History_Msg_Copyright_Label.BackColor = dtOption_Color_Form_Color
        History_Vergion_Label.BackColor = dtOption_Color_Form_Color

        ForeColor = dtOption_Color_Form_Font
        History_Msg_OK_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Msg_Copyright_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Vergion_Label.ForeColor = dtOption_Color_Menu_Button_Font

        'TitleBar表示 アセンブリ情報も取得(新) Str.Not.Changed
        History_Vergion_Label.Text = dcProgram_Msg_Title
        History_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        History_Msg_OK_Label.Text = dsMsgDialog_Msg

    End Sub
    Private Sub History_Msg_OK_Button_Click(sender As Object, e As EventArgs) Handles History_Msg_OK_Button.Click
        ' The answer is set before closing so it can still be read once the form is gone. Closing
        ' another way leaves the previous value.
        dsMsgDialog_Anser = "OK"
        Me.Close()
        Me.Dispose()
    End Sub

End Class
