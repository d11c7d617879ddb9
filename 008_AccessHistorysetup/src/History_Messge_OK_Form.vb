Public Class History_Messge_OK_Form

    Private Sub Folder_Friend_Messge_OK_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Keeps this borderless dialog above other windows.
        Me.TopMost = True

        Folder_Friend_Vergion_Label.Text = dcProgram_Msg_Title
        Folder_Friend_Msg_Copyright_Label.Text = dcProgram_Copyright + dcProgram_Mail
        Folder_Friend_Msg_OK_Label.Text = dsMsgDialog_Msg

    End Sub

    Private Sub Folder_Friend_Msg_OK_Button_Click(sender As Object, e As EventArgs) Handles Folder_Friend_Msg_OK_Button.Click

        ' Only this click sets the answer; closing any other way leaves it unchanged.
        dsMsgDialog_Anser = "OK"

        Me.Close()      'フォームを閉じる
        Me.Dispose()    'フォームが使用したリソースを解放する

    End Sub

End Class
