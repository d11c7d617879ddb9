''' <summary>
''' When loaded, the form calls History_Form.History_Form_Open and then sits just right of the
''' stored history-form bounds, always on top. History_Key_Message shows dtKey_form_Key and starts a
''' timer. The timer's tick clears the key and closes the form.
''' </summary>
Public Class History_Key_Form
    Private Sub History_Key_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        History_Module_Table.dtKey_form_Mode = "O"c
        Me.Text = "Access_History_Key(" & History_Module_Table.dtProgram_Process_ID & ")"
        History_Form.History_Form_Open()
        Me.Height = History_Module_Table.dtHistory_Form_Height
        Me.Width = History_Key_001_Button.Width
        Me.Top = History_Module_Table.dtHistory_Form_Top
        ' Left edge equals stored left plus width, e.g. 100 + 400 = 500, so the form is flush
        ' against that edge.
        Me.Left = History_Module_Table.dtHistory_Form_Left + History_Module_Table.dtHistory_Form_Width
        Me.Visible = True
        Me.TopMost = True
        History_Key_Message()
    End Sub
    Public Sub History_Key_Message()
        ' Disabling and then re-enabling restarts the countdown, so a repeated call gets the full
        ' 3000 ms. With no entry, the form closes after 100 ms.
        History_Key_Form_Timer.Enabled = False
        If History_Module_Table.dtKey_form_Entry > 0 Then
            History_Key_001_Button.Text = History_Module_Table.dtKey_form_Key
            Me.Width = History_Key_001_Button.Width
            History_Key_Form_Timer.Interval = 3000
        Else
            History_Key_Form_Timer.Interval = 100
        End If
        History_Key_Form_Timer.Enabled = True
    End Sub

    Private Sub History_Key_Form_Timer_Tick(sender As Object, e As EventArgs) Handles History_Key_Form_Timer.Tick
        History_Key_Form_Timer.Enabled = False
        History_Module_Table.dtKey_form_Key = ""
        Me.Close()
        MyBase.Dispose()
    End Sub
End Class
