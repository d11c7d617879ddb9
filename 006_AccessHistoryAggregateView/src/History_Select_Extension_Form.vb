''' <summary>
''' Collects up to four file extensions for searching the access history, either typed as "*.xxx" or
''' picked from a list built from the shared extension table dtExtension_Data. Both input paths feed
''' one add routine, which stores the pattern in dtHistory_Extension_Kaku, a lowercase search key in
''' dtHistory_Extension_Data, and the count in dtHistory_Extension_Entry. The select button closes
''' the form with return code "U" only when at least one extension is held, while cancel closes it
''' with "N". Dragging the image button moves the form and keeps it inside the screen bounds.
''' </summary>
Public Class History_Select_Extension_Form

    '   ***    ロード
    Private Sub History_Menu_Extension_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        dtHistory_Extension_Form_Mode = "Init"
        ' Centers the form using integer division, e.g. a max height of 1000 and a form height of
        ' 300 give 500 - 150 = 350; CShort raises an overflow error if the result leaves the Short
        ' range.
        dtFolder_Select_Form_Top = CShort(dcWindows_Max_Height \ 2 - Me.Height \ 2)
        dtFolder_Select_Form_Left = CShort(dcWindows_Max_Width \ 2 - Me.Width \ 2)
        Me.Top = dtFolder_Select_Form_Top
        Me.Left = dtFolder_Select_Form_Left
        '    フォームカラー作成
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '    フォームカラー作成
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '    メッセージテキストボックスカラー作成
        History_Select_Extension_Msg_TextBox.BackColor = dtOption_Color_Form_Color
        '    リストボックスカラー作成
        History_Select_Extension_ListBox.BackColor = dtOption_Color_Menu_Button
        '    キャンセルボタンカラー作成
        History_Select_Extension_Cancel_Button.BackColor = dtOption_Color_Menu_Button
        '    選択ボタンカラー作成
        History_Select_Extension_Button.BackColor = dtOption_Color_Menu_Button
        '    フォームバーテキスト
        Me.Text = "Access_History_Extension(" & dtProgram_Process_ID & ")"
        '    検索する拡張子リストボックスセットアップ
        History_Select_Extension_ListBox_SetUp()
        '
        '    直接入力に状態クリア
        dtHistory_Extension_Entry = 0
        '    メッセージテキストボックスに入力指示
        History_Select_Extension_Msg_TextBox.Text = "[*.xxx]の拡張子を直接入力するか、下記のリストから拡張子を選択ください。"
        '    戻り値クリア
        dtHistory_Extension_Return = "N"c
        '    拡張子テキストボックスに[*.]
        History_Select_Extension_TextBox.Text = "*."
        '    クリア処理
        History_Select_Extension_Clear_Button.PerformClick()
        '    検索する拡張子選択数表示
        History_Extension_Entry_Label.Text = "[" & CStr(dtHistory_Extension_Entry) & "]"
        '
        dtHistory_Extension_Form_Mode = "Start"
    End Sub

    '    キャンセルボタンクリック（履歴の拡張子選択）
    Private Sub History_Select_Extension_Cancel_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Cancel_Button.Click
        '    戻り値
        dtHistory_Extension_Return = "N"c
        '    フォームを閉じる（終了）
        Me.Close()
        '    フォームを破棄
        Me.Dispose()
    End Sub

    '    選択ボタンクリック（履歴の拡張子）
    Private Sub History_Select_Extension_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Button.Click
        '    選択されているかチェック
        If dtHistory_Extension_Entry > 0 Then
            '    戻り値
            dtHistory_Extension_Return = "U"c
            '    フォームを閉じる（終了）
            Me.Close()
            '    フォームを破棄
            Me.Dispose()
            '    選択されていない
        Else
            ' The form stays open, so the caller still sees the "N" return code set during load
            ' until an extension is added and select is pressed again.
            History_Select_Extension_Msg_TextBox.Text = "*W 検索する拡張子が選択されていません。"
        End If
    End Sub

    '   ***    検索する拡張子リストボックスセットアップ
    Private Sub History_Select_Extension_ListBox_SetUp()
        ' Each list line is built as status tag, extension, program name (or "Non Program") and
        ' comment, joined by commas, e.g. "(A),ext,Non Program,comment".
        Dim dgSort_String As String
        '    履歴の拡張子リストボックスセットアップ
        History_Select_Extension_ListBox.Items.Clear()
        '    拡張子数分繰り返し
        For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
            '    データ転記
            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
            '    状態区分分岐
            Select Case dtExtension_Data_Edit.Status
                '    状態区分が有効
                Case "A"c
                    dgSort_String = "(A),"
                    '    状態区分が無効
                Case "H"c
                    dgSort_String = "(H),"
            End Select
            '    拡張子別実行プログラム名区分分岐
            Select Case dtExtension_Data_Edit.Mode
                '    実行プログラム名区分が直接入力
                Case "K"c
                    dgSort_String = dgSort_String & dtExtension_Data_Edit.Kaku & ",Non Program,"
                    '   実行プログラム名区分がプログラム
                Case "P"c
                    dgSort_String = dgSort_String & dtExtension_Data_Edit.Kaku & "," & dtExtension_Data_Edit.Program & ","
            End Select
            dgSort_String = dgSort_String & dtExtension_Data_Edit.Comment
            '
            History_Select_Extension_ListBox.Items.Add(dgSort_String)
        Next dtExtension_Data_Entry
    End Sub

    '    履歴の拡張子選択リストボックスクリックイベント
    Private Sub History_Select_Extension_ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Select_Extension_ListBox.SelectedIndexChanged
        Dim dg_ListBox_Index As Short
        '
        If History_Select_Extension_ListBox.SelectedIndex <> -1 Then
            ' List rows were added one per table entry in table order, so the row index maps
            ' straight to dtExtension_Data; the +1 here and -1 below cancel out.
            dg_ListBox_Index = CShort(History_Select_Extension_ListBox.SelectedIndex + 1)
            dtHistory_Extension_Add = dtExtension_Data(dg_ListBox_Index - 1).Kaku
            ' Each new selection adds another entry, so picking different rows keeps filling slots
            ' and duplicates are not checked.
            History_Select_Extension_Add_Proc()
        End If
    End Sub

    '    反映ボタンクリックイベント
    Private Sub History_Select_Extension_Add_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Add_Button.Click
        Dim dg_String As String
        Dim dg_Length As Short
        '
        dg_String = History_Select_Extension_TextBox.Text
        dg_Length = CShort(Len(dg_String))
        ' Only text that starts with "*." and has something after it is accepted, e.g. "*.log"
        ' (length 5); exactly "*." gets the empty warning, and anything else such as "log" gets
        ' the format warning.
        If dg_Length > 2 And Strings.Left(dg_String, 2) = "*." Then
            dtHistory_Extension_Add = dg_String
            History_Select_Extension_Add_Proc()
        ElseIf dg_Length = 2 And Strings.Left(dg_String, 2) = "*." Then
            History_Select_Extension_Msg_TextBox.Text = "*W 拡張子が入力されていません。"
        Else
            History_Select_Extension_Msg_TextBox.Text = "*W 拡張子が正しく入力されていません。"
        End If
    End Sub

    '    クリアボタンクリックイベント
    Private Sub History_Select_Extension_Clear_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Clear_Button.Click
        '    直接入力テキスト表示クリア
        History_Select_Extension_1_TextBox.Text = ""
        History_Select_Extension_2_TextBox.Text = ""
        History_Select_Extension_3_TextBox.Text = ""
        History_Select_Extension_4_TextBox.Text = ""
        '    検索する拡張子クリア
        For dtHistory_Extension_Entry = 1 To 4
            dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1) = ""
            dtHistory_Extension_Data(dtHistory_Extension_Entry - 1) = ""
        Next dtHistory_Extension_Entry
        '    選択数クリア
        dtHistory_Extension_Entry = 0
        '    検索する拡張子選択数表示
        History_Extension_Entry_Label.Text = "[" & dtHistory_Extension_Entry & "]"
    End Sub

    '   ***    検索する拡張子追加処理
    Private Sub History_Select_Extension_Add_Proc()
        Dim dg_Kaku_Length As Short
        '
        If dtHistory_Extension_Entry >= 4 Then
            History_Select_Extension_Msg_TextBox.Text = "*W 検索する拡張子情報が満杯です。"
        Else
            ' The search key drops only the first character and lowercases the rest, e.g. "*.LOG"
            ' (length 5) gives Mid(..., 2, 4) = ".LOG", stored as ".log"; list picks take the
            ' table's extension as is and get the same treatment.
            dg_Kaku_Length = CShort(Len(dtHistory_Extension_Add))
            dtHistory_Extension_Entry = CShort(dtHistory_Extension_Entry + 1)
            '   拡張子
            dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1) = dtHistory_Extension_Add
            '   検索データ
            dtHistory_Extension_Data(dtHistory_Extension_Entry - 1) = LCase(Mid(dtHistory_Extension_Add, 2, dg_Kaku_Length - 1))
            '   直接入力テキスト表示
            Select Case dtHistory_Extension_Entry
                ' The slot number chosen by the new count decides which of the four display boxes
                ' shows the extension.
                Case 1
                    History_Select_Extension_1_TextBox.Text = dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)
                Case 2
                    History_Select_Extension_2_TextBox.Text = dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)
                Case 3
                    History_Select_Extension_3_TextBox.Text = dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)
                Case 4
                    History_Select_Extension_4_TextBox.Text = dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)
            End Select
        End If
        '    検索する拡張子選択数表示
        History_Extension_Entry_Label.Text = "[" & dtHistory_Extension_Entry & "]"
    End Sub

    '   ***    ボタンマウスクリックイベント    ***
    '
    '   ***    ボタン上でマウスを押した座標を保持
    Private Sub History_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Stores the press point in button-relative coordinates; the move handler measures the
            ' drag against it.
            dtMousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    '   ***    ボタンをクリックしドラッグしながらフォームを動かす
    Private Sub History_Image_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseMove
        Dim dgWindows_New_Left As Short
        Dim dgWindows_New_Top As Short
        '
        dgWindows_New_Left = CShort(Me.Left)
        dgWindows_New_Top = CShort(Me.Top)
        'マウスの左ボタンが押されている時
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            '押されている位置を移動量に加算 
            dgWindows_New_Left = CShort(dgWindows_New_Left + (e.X - dtMousePoint.X))
            dgWindows_New_Top = CShort(dgWindows_New_Top + (e.Y - dtMousePoint.Y))
            '   座標に反映
            If dgWindows_New_Left < 0 Then
                Me.Left = 0
            ElseIf dgWindows_New_Left < dcWindows_Max_Width - Me.Width Then
                Me.Left = dgWindows_New_Left
            Else
                Me.Left = dcWindows_Max_Width - Me.Width
            End If
            ' Applies the same clamp vertically, keeping the top between 0 and the max height
            ' minus the form height.
            If dgWindows_New_Top < 0 Then
                Me.Top = 0
            ElseIf dgWindows_New_Top < dcWindows_Max_Height - Me.Height Then
                Me.Top = dgWindows_New_Top
            Else
                Me.Top = dcWindows_Max_Height - Me.Height
            End If
        End If
    End Sub

    '   ***    ボタンをフォーム内の位置でマウスアップ
    Private Sub History_Image_Button_MouseUp(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseUp
        '   移動後のサイズ、座標チェック
        '     フォームの右下がデスクトップ外の場合
        If Me.Left >= dcWindows_Max_Width - Me.Width Then
            Me.Left = dcWindows_Max_Width - Me.Width
        End If
        If Me.Top >= dcWindows_Max_Height - Me.Height Then
            Me.Top = dcWindows_Max_Height - Me.Height
        End If
    End Sub

End Class
