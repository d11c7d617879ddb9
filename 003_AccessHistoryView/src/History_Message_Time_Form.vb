''' <summary>
''' Borderless, topmost message dialog that closes itself on a timer. Each time the cursor is over
''' it when the period ends, closing waits another period, up to 3 times.
''' </summary>
Public Class History_Message_Time_Form
    Dim pvHistory_Mouse As Char             'マウスが動いたかをチェック(初期値　N:動いていない)
    Dim pvHistory_Check_Count As Short      'マウスチェック回数カウント

    Private Sub History_Message_Time_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        BackColor = dtOption_Color_Form_Color
        Me.Text = "Access_History_View_Message(" & dtProgram_Process_ID & ")"

        History_Msg_Label.BackColor = dtOption_Color_Form_Color
        History_Msg_Copyright_Label.BackColor = dtOption_Color_Form_Color
        History_Vergion_Label.BackColor = dtOption_Color_Form_Color

        ForeColor = dtOption_Color_Form_Font
        History_Msg_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Msg_Copyright_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Vergion_Label.ForeColor = dtOption_Color_Menu_Button_Font

        'TitleBar表示 アセンブリ情報も取得(新) Str.Not.Changed
        History_Vergion_Label.Text = dcProgram_Msg_Title
        History_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        History_Msg_Label.Text = dsMsgDialog_Msg
        '呼出画面調整
        '----------11項目 メッセージダイアログ表示Time 初期値
        Select Case dtOption_Select_00

            ' If dtOption_Select_00 is 0 the period is doubled. For example, dtOption_Select_20 =
            ' 3 gives 6000 ms instead of 3000 ms. Timer.Interval must be at least 1, so a value of
            ' 0 raises an exception.
            Case Is = 0
                '2倍 秒数化
                History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
            Case Else
                '秒数化
                History_Message_Timer.Interval = dtOption_Select_20 * 1000

        End Select

        pvHistory_Mouse = "N"               'マウスが動いたかをチェック(初期値　N:動いていない)
        pvHistory_Check_Count = 3           'マウスチェック回数カウント(初期値　3)
        History_Message_Timer.Enabled = True                    'メッセージダイアログ表示Time 自動終了有
    End Sub
    Private Sub History_Message_Timer_Tick(sender As Object, e As EventArgs) Handles History_Message_Timer.Tick
        Dim wkRect As Rectangle
        wkRect = New Rectangle(Me.Location, Me.Size)
        ' The timer is stopped first so no further tick fires while this one decides.
        History_Message_Timer.Enabled = False                   'メッセージダイアログ表示Time 可能終了無

        'マウスカーソルがボタンの位置にある場合
        'マウスカーソルが短形上に有り、カウント中　カウント減
        If wkRect.Contains(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y) And pvHistory_Check_Count > 0 Then
            ' Counting down from 3 caps the display at four periods. For example, 3 s periods give
            ' 12 s at most.
            pvHistory_Check_Count = pvHistory_Check_Count - 1
            'メッセージダイアログ表示Time 可能終了有
            '----------11項目 メッセージダイアログ表示Time 初期値
            Select Case dtOption_Select_00

                Case Is = 0
                    '2倍 秒数化
                    History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
                Case Else
                    '秒数化
                    History_Message_Timer.Interval = dtOption_Select_20 * 1000

            End Select
            History_Message_Timer.Enabled = True

            Exit Sub
        End If
        ' The timer is disposed before the form closes and disposes itself.
        History_Message_Timer.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
