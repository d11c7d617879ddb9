''' <summary>
''' Shows a topmost message dialog whose text, title and colors come from shared values kept outside
''' this class, and reports the user's acknowledgement back through the shared dsMsgDialog_Anser.
''' Callers must set dsMsgDialog_Msg and the color options before the form loads, and read
''' dsMsgDialog_Anser once it closes.
''' </summary>
Public Class History_Message_OK_Form
    Private Sub History_Messge_OK_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '  ************************************************************************************************
        '       フォーム・イニシャル
        '  ************************************************************************************************
        TopMost = True

        BackColor = History_Module_Color.dtOption_Color_Form_Color
        ' The title embeds dtProgram_Process_ID, so each dialog names the process that raised it.
        Text = "Access_History_View_Message(" & dtProgram_Process_ID & ")"

        '  ------------------------------------------------------------------------------------------------
        '       オプションの選択した色を反映する
        '  ------------------------------------------------------------------------------------------------
        History_Msg_OK_Label.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Msg_Copyright_Label.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Vergion_Label.BackColor = History_Module_Color.dtOption_Color_Form_Color

        ForeColor = History_Module_Color.dtOption_Color_Form_Font
        ' The labels take the menu-button font color, while the form itself uses the form font
        ' color set just above.
        History_Msg_OK_Label.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Msg_Copyright_Label.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Vergion_Label.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font

        '  ************************************************************************************************
        '       フォーム・ラベル表示
        '  ************************************************************************************************
        '  ------------------------------------------------------------------------------------------------
        '       フォーム・コントロール表示
        '  ------------------------------------------------------------------------------------------------
        History_Vergion_Label.Text = dcProgram_Msg_Title
        History_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        ' The message is read only once, at load time, so later changes to dsMsgDialog_Msg do not
        ' reach an open dialog.
        History_Msg_OK_Label.Text = dsMsgDialog_Msg

    End Sub

    Private Sub History_Msg_OK_Button_Click(sender As Object, e As EventArgs) Handles History_Msg_OK_Button.Click
        ' Only this handler sets the answer, so closing the dialog any other way leaves
        ' dsMsgDialog_Anser at its previous value.
        dsMsgDialog_Anser = "OK"

        Me.Close()
        Me.Dispose()

    End Sub
End Class
