''' <summary>
''' Shows twelve debug option flags as check boxes and keeps them in step with the shared values
''' dtOption_Select_111 to dtOption_Select_122, which hold 1 for on and 0 for off. On load the form
''' takes its position from dtHistory_Form_Etc_Top and dtHistory_Form_Etc_Left, then copies each
''' flag into its box. After that, each box's CheckedChanged handler writes its state straight back
''' to the same flag. Two buttons run table and process dumps in other modules and then show a short
''' message just under this form through History_Short_Msg. The flags live outside the form, so the
''' values chosen here outlast it when it is closed.
''' </summary>
Public Class History_Debug_Form

    ' ===============================================================
    '
    '       フォームロード
    '
    ' ===============================================================
    Private Sub History_Debug_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        Me.Top = dtHistory_Form_Etc_Top
        ' The position comes from shared values rather than from the designer. Nothing in this
        ' form writes them back, so moving the form does not change where it opens next time.
        Me.Left = dtHistory_Form_Etc_Left
        '
        Select Case dtOption_Select_111
            ' Only 0 and 1 are handled. Any other flag value matches no case, so the box keeps its
            ' designer state and the flag keeps its value until the box is toggled. Setting
            ' Checked raises CheckedChanged only when the state actually changes, and that handler
            ' writes the same 0 or 1 back, so loading leaves each flag where it was. The same
            ' pattern repeats for the other eleven flags below.
            Case 0
                History_Option_111_CheckBox.Checked = False
            Case 1
                History_Option_111_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_112
            Case 0
                History_Option_112_CheckBox.Checked = False
            Case 1
                History_Option_112_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_113
            Case 0
                History_Option_113_CheckBox.Checked = False
            Case 1
                History_Option_113_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_114
            ' The order of these blocks does not matter, because each one touches only its own
            ' flag and its own box.
            Case 0
                History_Option_114_CheckBox.Checked = False
            Case 1
                History_Option_114_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_115
            Case 0
                History_Option_115_CheckBox.Checked = False
            Case 1
                History_Option_115_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_116
            Case 0
                History_Option_116_CheckBox.Checked = False
            Case 1
                History_Option_116_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_117
            Case 0
                History_Option_117_CheckBox.Checked = False
            Case 1
                History_Option_117_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_118
            Case 0
                History_Option_118_CheckBox.Checked = False
            Case 1
                History_Option_118_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_119
            Case 0
                History_Option_119_CheckBox.Checked = False
            Case 1
                History_Option_119_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_120
            Case 0
                History_Option_120_CheckBox.Checked = False
            Case 1
                History_Option_120_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_121
            Case 0
                History_Option_121_CheckBox.Checked = False
            Case 1
                History_Option_121_CheckBox.Checked = True
        End Select
        '
        Select Case dtOption_Select_122
            Case 0
                History_Option_122_CheckBox.Checked = False
            Case 1
                History_Option_122_CheckBox.Checked = True
        End Select

    End Sub
    '
    '===============================================================================
    '
    '   Option_Select_111 = 0/1
    '   Option_Select_112 = 0/1
    '   Option_Select_113 = 0/1
    '   Option_Select_114 = 0/1
    '   Option_Select_115 = 0/1
    '   Option_Select_116 = 0/1
    '   Option_Select_117 = 0/1
    '   Option_Select_118 = 0/1
    '   Option_Select_119 = 0/1
    '   Option_Select_120 = 0/1
    '   Option_Select_121 = 0/1
    '   Option_Select_122 = 0/1
    '
    '===============================================================================
    '
    ' ===============================================================
    '
    '       デバッグメニューの表示
    '
    ' ===============================================================
    Private Sub History_Option_111_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_111_CheckBox.CheckedChanged

        ' Runs both for user clicks and when the load routine changes Checked. Checked maps to 1
        ' and unchecked maps to 0, and any prior value of the flag, even one outside 0 and 1, is
        ' simply overwritten.
        Select Case History_Option_111_CheckBox.Checked
            Case True
                dtOption_Select_111 = 1
            Case Else
                dtOption_Select_111 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       アクセス履歴発生履歴、１０秒間隔
    '
    ' ===============================================================
    Private Sub History_Option_112_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_112_CheckBox.CheckedChanged

        ' Toggling only stores the flag; no other work happens here. The effect of the option
        ' therefore depends entirely on code that reads dtOption_Select_112.
        Select Case History_Option_112_CheckBox.Checked
            Case True
                dtOption_Select_112 = 1
            Case Else
                dtOption_Select_112 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       アクセス履歴リソース状況取得
    '
    ' ===============================================================
    Private Sub History_Option_113_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_113_CheckBox.CheckedChanged

        ' Same mapping as the other boxes. Because True is tested first and everything else falls
        ' to Case Else, an unchecked box always gives 0.
        Select Case History_Option_113_CheckBox.Checked
            Case True
                dtOption_Select_113 = 1
            Case Else
                dtOption_Select_113 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       Select_114
    '
    ' ===============================================================
    Private Sub History_Option_114_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_114_CheckBox.CheckedChanged

        Select Case History_Option_114_CheckBox.Checked
            Case True
                dtOption_Select_114 = 1
            Case Else
                dtOption_Select_114 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       Select_115
    '
    ' ===============================================================
    Private Sub History_Option_115_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_115_CheckBox.CheckedChanged

        ' Each handler is wired by its own Handles clause. If a box is renamed, its handler stops
        ' firing and its flag is no longer updated.
        Select Case History_Option_115_CheckBox.Checked
            Case True
                dtOption_Select_115 = 1
            Case Else
                dtOption_Select_115 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       Select_116
    '
    ' ===============================================================
    Private Sub History_Option_116_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_116_CheckBox.CheckedChanged

        Select Case History_Option_116_CheckBox.Checked
            Case True
                dtOption_Select_116 = 1
            Case Else
                dtOption_Select_116 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       Select_117
    '
    ' ===============================================================
    Private Sub History_Option_117_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_117_CheckBox.CheckedChanged

        ' Keeps dtOption_Select_117 in the same 0/1 form that the load routine expects. Storing
        ' any other number here would leave the box unset on the next load.
        Select Case History_Option_117_CheckBox.Checked
            Case True
                dtOption_Select_117 = 1
            Case Else
                dtOption_Select_117 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       Select_118
    '
    ' ===============================================================
    Private Sub History_Option_118_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_118_CheckBox.CheckedChanged

        Select Case History_Option_118_CheckBox.Checked
            Case True
                dtOption_Select_118 = 1
            Case Else
                dtOption_Select_118 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       Select_119
    '
    ' ===============================================================
    Private Sub History_Option_119_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_119_CheckBox.CheckedChanged

        Select Case History_Option_119_CheckBox.Checked
            Case True
                dtOption_Select_119 = 1
            Case Else
                dtOption_Select_119 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       アクセス履歴発生履歴、5秒間隔
    '
    ' ===============================================================
    Private Sub History_Option_120_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_120_CheckBox.CheckedChanged

        ' Records the choice in dtOption_Select_120 at once, with no confirmation and no undo, so
        ' the flag changes the moment the box is clicked.
        Select Case History_Option_120_CheckBox.Checked
            Case True
                dtOption_Select_120 = 1
            Case Else
                dtOption_Select_120 = 0
        End Select

    End Sub
    ' ===============================================================
    '
    '       Select_121
    '
    ' ===============================================================
    Private Sub History_Option_121_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_121_CheckBox.CheckedChanged

        Select Case History_Option_121_CheckBox.Checked
            Case True
                dtOption_Select_121 = 1
            Case Else
                dtOption_Select_121 = 0
        End Select
    End Sub
    ' ===============================================================
    '
    '       Select_122
    '
    ' ===============================================================
    Private Sub History_Option_122_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_122_CheckBox.CheckedChanged

        ' The last of the twelve handlers, identical in form to the rest. A new option would need
        ' a flag, a block in the load routine and a handler like this one.
        Select Case History_Option_122_CheckBox.Checked
            Case True
                dtOption_Select_122 = 1
            Case Else
                dtOption_Select_122 = 0
        End Select
    End Sub
    ' ===============================================================
    '
    '       閉じる
    '
    ' ===============================================================
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Close ends the form, and the following Dispose releases its resources. Since the option
        ' flags are held in shared values, they keep the last states set by the check boxes.
        Me.Close()
        Me.Dispose()
    End Sub

    ' ===============================================================
    '
    '       [Debug]テーブルダンプ
    '
    ' ===============================================================
    Private Sub History_Debug_Table_Dump_Button_Click(sender As Object, e As EventArgs) Handles History_Debug_Table_Dump_Button.Click
        ' ----------------------------------------------------------------
        '       テーブル情報の出力
        ' ----------------------------------------------------------------
        '
        History_Module_Log_Process.History_Module_Log_Data_Option()
        ' The five output routines in History_Module_Log_Process are called one after another with
        ' no arguments. The click handler does not return, and the message below is not shown,
        ' until the last of them has returned.
        History_Module_Log_Process.History_Module_Log_Data_Folder()
        History_Module_Log_Process.History_Module_Log_Data_Skip()
        History_Module_Log_Process.History_Module_Log_Data_dtWatcher_List()
        History_Module_Log_Process.History_Module_Log_Data_dtExtension_List()
        '
        ' ----------------------------------------------------------------
        '
        '       ショートメッセージ
        ' 
        ' ----------------------------------------------------------------
        '
        dtShort_Msg_Width = 300
        ' Places the message just below this form by adding the form's height to its top. For
        ' example, a form at Top 700 with Height 400 puts the message at 1100. With VB's default
        ' overflow checking, CType to Short throws an OverflowException if the sum passes 32767.
        dtShort_Mag_Top = CType(Me.Top + Me.Height, Short)
        ' The message shares the form's left edge, and its width is fixed at 300, whatever the
        ' form's own width.
        dtShort_Msg_Left = CType(Me.Left, Short)
        ' vbCrLf splits the text into a heading line and a body line. The leading *W marker is
        ' passed along as part of the text.
        dtShort_Mag = ("*W 【Debug】テーブルダンプ" & vbCrLf & "テーブル情報を出力しました。")

        ' History_Short_Msg passes no arguments. The width, position and text must therefore
        ' already be set in the shared values above before it is called.
        History_Short_Msg()

    End Sub

    ' ===============================================================
    '
    '       [Debug]プロセス情報の取得
    '
    ' ===============================================================
    Private Sub History_Debug_Process_List_Button_Click(sender As Object, e As EventArgs) Handles History_Debug_Process_List_Button.Click

        ' The access-history process data is gathered before the process list, and both calls
        ' finish before the message values are set.
        History_Module_Processes_Data.History_Form_Get_Processes_Access_History()
        History_Module_Processes_Data.History_Form_Get_Processes_Proc()
        '
        '
        dtShort_Msg_Width = 300
        ' Same placement rule as the table dump: top is the form's top plus its height, cast to
        ' Short. A form near the bottom of a very tall virtual screen can overflow that cast.
        dtShort_Mag_Top = CType(Me.Top + Me.Height, Short)
        dtShort_Msg_Left = CType(Me.Left, Short)
        dtShort_Mag = ("*W 【Debug】プロセス情報の表示" & vbCrLf & "プロセス情報を出力しました。")

        ' The message form reads the shared values set just above, so these three assignments and
        ' the text must come before this call.
        History_Short_Msg()

    End Sub
    '
    ' ---------------------------------------------------------------
    '
    '       短時間メッセージボックス
    '           History_Short_Msg_Form
    '
    ' ---------------------------------------------------------------
    '
    Private Sub History_Short_Msg()
        '
        History_Short_Msg_Form.History_Short_Msg_Control()
        '
    End Sub

End Class
