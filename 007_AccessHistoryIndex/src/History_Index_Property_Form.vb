' Shows a popup with the properties of one access-history entry: its path, its recorded access
' date, whether the file or folder still exists, and, when it exists, its timestamps (plus size
' for files). Load reads the entry chosen by dtIndex_Property.History_Entry from dtHistory_Data,
' builds the label text, sets the hover allowance and starts History_Message_Timer. Each timer
' tick either re-arms the timer while the pointer rests on the form, or closes the form. The
' button closes it at once.
Imports System.IO

Public Class History_Index_Property_Form

    ''' <summary>
    ''' One-based entry number; Load subtracts one to index dtHistory_Data.
    ''' </summary>
    Private ptHistory_Entry As Short
    ''' <summary>
    ''' Set in Load to "A" when the path exists and "D" when it does not.
    ''' </summary>
    Private ptHistory_Status As Char
    Private ptHistory_Size As Long
    Private ptHistory_Created_Date As Date
    Private ptHistory_Changed_Date As Date
    Private ptHistory_Access_Date As Date
    Private ptHistory_Title_Data As String
    Private ptHistory_Status_Data As String
    Private ptHistory_Date_Data As String
    Private ptHistory_Size_Data As String

    Private pvHistory_Mouse As Char                 'マウス制御用
    ''' <summary>
    ''' Extra timer periods the form may stay open while the pointer is over it; decremented on each
    ''' hovered tick.
    ''' </summary>
    Private pvHistory_Check_Count As Short          'チェック回数制御用

#Region " History_Index_Property_Form--Load "

    Private Sub History_Index_Property_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the popup above other windows; the button handler clears this before closing.
        Me.TopMost = True
        Me.Text = "Access_History_Property(" & dtProgram_Process_ID & ")"

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

#Region " データディスプレイ読み込み "

        ptHistory_Entry = dtIndex_Property.History_Entry

        ' Because the entry number is one-based, entry 1 reads element 0.
        dtHistory_Data_Index = dtHistory_Data(ptHistory_Entry - 1)

        ptHistory_Title_Data = dtHistory_Data_Index.Path & vbCrLf & _
                                "　アクセス履歴　　 :  " & dtHistory_Data_Index.Access_Date & vbCrLf

        ' Type "F" checks a file and "P" a folder; any other Type leaves the label text unchanged.
        Select Case dtHistory_Data_Index.Type
            Case "F"c
                If IO.File.Exists(dtHistory_Data_Index.Path) Then
                    ptHistory_Status = "A"c
                    ptHistory_Status_Data = "　ステータス　     :  Active" & vbCrLf

                    ptHistory_Created_Date = File.GetCreationTime(dtHistory_Data_Index.Path)
                    ptHistory_Changed_Date = File.GetLastWriteTime(dtHistory_Data_Index.Path)
                    ptHistory_Access_Date = File.GetLastAccessTime(dtHistory_Data_Index.Path)
                    ptHistory_Date_Data = "　アクセス日時　　 :  " & ptHistory_Access_Date & vbCrLf & _
                                           "  作成日時　    　 :  " & ptHistory_Created_Date & vbCrLf & _
                                           "　更新日時　    　 :  " & ptHistory_Changed_Date & vbCrLf

                    ' FileLen gives the length in bytes, which picks the unit below.
                    ptHistory_Size = FileLen(dtHistory_Data_Index.Path)
                    ' Example: 1536 bytes is not under 1024 but is under 1048576, so it is shown
                    ' in KB as 1536 / 1024 = 1.5.
                    If ptHistory_Size < 1024 Then
                        ptHistory_Size_Data = "　サイズ　　    　 :  " & Format(ptHistory_Size, "#0") & " B"
                    ElseIf ptHistory_Size < 1024 * 1024 Then
                        ptHistory_Size_Data = "　サイズ　　    　 :  " & Format(ptHistory_Size / 1024, "#.#0") & " KB"
                    Else
                        ptHistory_Size_Data = "　サイズ    　　　 :  " & Format(ptHistory_Size / 1024 / 1024, "#.#0") & " MB"
                    End If

                    ' An existing file shows title, status, three dates and size.
                    History_Property_Label.Text = ptHistory_Title_Data & _
                                                  ptHistory_Status_Data & _
                                                  ptHistory_Date_Data & _
                                                  ptHistory_Size_Data

                Else
                    ' A missing file shows only the title and status, with no dates or size.
                    ptHistory_Status = "D"c
                    ptHistory_Status_Data = "　ステータス　　   :  Delete" & vbCrLf

                    History_Property_Label.Text = ptHistory_Title_Data & _
                                                  ptHistory_Status_Data
                End If
            Case "P"c
                If IO.Directory.Exists(dtHistory_Data_Index.Path) Then
                    ptHistory_Status = "A"c
                    ptHistory_Status_Data = "　ステータス　     :  Active" & vbCrLf

                    ptHistory_Created_Date = Directory.GetCreationTime(dtHistory_Data_Index.Path)
                    ptHistory_Changed_Date = Directory.GetLastWriteTime(dtHistory_Data_Index.Path)
                    ptHistory_Access_Date = Directory.GetLastAccessTime(dtHistory_Data_Index.Path)
                    ptHistory_Date_Data = "　アクセス日時　　 :  " & ptHistory_Access_Date & vbCrLf & _
                                           "  作成日時　    　 :  " & ptHistory_Created_Date & vbCrLf & _
                                           "　更新日時　    　 :  " & ptHistory_Changed_Date & vbCrLf

                    ' Folders get dates but no size line.
                    History_Property_Label.Text = ptHistory_Title_Data & _
                                                  ptHistory_Status_Data & _
                                                  ptHistory_Date_Data
                Else
                    ptHistory_Status = "D"c
                    ptHistory_Status_Data = "　ステータス　　　 :　Delete" & vbCrLf

                    History_Property_Label.Text = ptHistory_Title_Data & _
                                                  ptHistory_Status_Data
                End If
        End Select

#End Region

#Region " 変数クリヤー "

        ' With 3, the form lasts at most four timer periods: three hovered ticks count down to 0,
        ' and the fourth tick closes it.
        pvHistory_Check_Count = 3

#End Region


#Region " 表示開始・timer起動 "

        ' dtOption_Select_20 is multiplied by 1000 for milliseconds. It is doubled when
        ' dtOption_Select_00 is 0, so a value of 5 gives 10000 ms in that case and 5000 ms
        ' otherwise.
        Select Case dtOption_Select_00
            Case Is = 0                                                             'タイマー時間の設定,トグルオフ（メッセージ2倍表示）
                History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
            Case Else                                                               'タイマー時間の設定,トグルオン （メッセージ1倍表示）
                History_Message_Timer.Interval = dtOption_Select_20 * 1000
        End Select
        History_Message_Timer.Enabled = True                                        'タイマー起動

#End Region

    End Sub

#End Region

#Region " Message_Timer-制御 "

    Private Sub History_Message_Timer_Tick(sender As Object, e As EventArgs) Handles History_Message_Timer.Tick
        ' The form's bounds and Cursor.Position are both screen coordinates for this top-level
        ' form, so they can be compared directly.
        Dim Check_Point As Rectangle = New Rectangle(Me.Location, Me.Size)  'マウスチェックエリア指定

        ' Stops the timer first so it cannot tick again while this handler decides.
        History_Message_Timer.Enabled = False

        ' The form stays only if the pointer is inside it and allowance remains; otherwise it
        ' closes on this tick.
        If Check_Point.Contains(Cursor.Position.X, Cursor.Position.Y) And pvHistory_Check_Count > 0 Then

            pvHistory_Check_Count -= 1

            Select Case dtOption_Select_00
                Case Is = 0                                                     'タイマー時間の設定,トグルオフ（メッセージ2倍表示）
                    ' Uses the same interval rule as Load, so each extension lasts one full
                    ' period.
                    History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
                Case Else                                                       'タイマー時間の設定,トグルオン （メッセージ1倍表示）
                    History_Message_Timer.Interval = dtOption_Select_20 * 1000
            End Select
            History_Message_Timer.Enabled = True                                'タイマー起動
        Else
            ' The timer is disposed before the form closes so no later tick runs against a closed
            ' form.
            History_Message_Timer.Dispose()
            Me.Close()
            Me.Dispose()                                                    'フォーム消去
        End If

    End Sub

#End Region

#Region " Property_Button_制御 "

    Private Sub History_Property_Button_Click(sender As Object, e As EventArgs) Handles History_Property_Button.Click
        ' Topmost is released before closing so the window drops out of the foreground.
        Me.TopMost = False                                                              'メッセージ表示時、最前面表示の解除

        Me.Close()
        Me.Dispose()
    End Sub

#End Region

End Class
