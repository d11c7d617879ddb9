''' <summary>
''' Shows a topmost message dialog whose text is read from shared state and whose colors come from
''' History_Module_Color. Clicking OK records "OK" in dsMsgDialog_Anser, which the caller reads
''' after the dialog closes.
''' </summary>
Public Class History_Message_OK_Form
    Private Sub History_Messge_OK_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.TopMost = True
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color
        ' The title carries dtProgram_Process_ID.
        Me.Text = "Access_History_Message" & "(" & dtProgram_Process_ID & ")"
        History_Msg_OK_Label.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Msg_Copyright_Label.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Vergion_Label.BackColor = History_Module_Color.dtOption_Color_Form_Color
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        History_Msg_OK_Label.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Msg_Copyright_Label.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Vergion_Label.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Vergion_Label.Text = dcProgram_Msg_Version
        History_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        ' dsMsgDialog_Msg is read only at load, so it must be set before the form is shown.
        History_Msg_OK_Label.Text = dsMsgDialog_Msg

    End Sub

    Private Sub History_Msg_OK_Button_Click(sender As Object, e As EventArgs) Handles History_Msg_OK_Button.Click
        ' Closing the window any other way leaves dsMsgDialog_Anser unchanged.
        dsMsgDialog_Anser = "OK"
        Me.Close()
        Me.Dispose()
    End Sub
End Class
