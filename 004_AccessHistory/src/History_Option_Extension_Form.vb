' Lets the user maintain the shared extension table dtExtension_Data, where each record pairs an
' extension pattern with a status code (A, H or D), a mode (K with no program, P with a program)
' and an optional operand and comment. History_Ext_ListBox mirrors the table with one line per
' record in array order, so a list position is used directly as an array index, and every handler
' that edits the table rebuilds the list through History_Ext_ListBox_Make.
' History_ListBox_Select_Check copies the list selection into each record's Check field, and the
' edit handlers act on records flagged S. Deleting only sets status D; the close button compacts,
' sorts, renumbers, indexes and writes the table before the form closes. The drive, folder and
' file lists cascade into the program path and icon that the update button stores.
Option Explicit On
Imports System.IO
Public Class History_Option_Extension_Form

    Private ptPonit_Start As Point
    Private ptPonit_Mouse As Point
    Private ptPonit_Top As Integer
    Private ptPonit_Left As Integer

    '
    '****************************************************************************
    '   拡張子登録画面起動時処理
    '****************************************************************************
    '
    Private Sub History_Option_Extension_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form opens at the position held in dtHistory_Form_Etc_Top and
        ' dtHistory_Form_Etc_Left, and the left edge is pulled back when the right edge would
        ' reach dcWindows_Max_Width; for example Left 1800 with Width 400 and a limit of 1920
        ' gives 2200 >= 1920, so Left becomes 1520.
        dtExtension_Form_Top = dtHistory_Form_Etc_Top
        dtExtension_Form_Left = dtHistory_Form_Etc_Left
        If dtExtension_Form_Left + Me.Width >= dcWindows_Max_Width Then
            dtExtension_Form_Left = CShort(dcWindows_Max_Width - Me.Width)
        End If
        Me.Top = CInt(dtExtension_Form_Top)
        Me.Left = CInt(dtExtension_Form_Left)

        '
        '   画面表示色を設定
        '
        Me.TopMost = True
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font
        History_Manu_List_GroupBox.BackColor = dtOption_Color_Form_Color
        History_Menu_Exe_GroupBox.BackColor = dtOption_Color_Form_Color
        History_Extension_TextBox.BackColor = dtOption_Color_Form_Color
        History_Ext_ListBox.BackColor = dtOption_Color_Menu_Button
        History_Menu_Exe_Image_PictureBox.BackColor = dtOption_Color_Form_Color
        History_Menu_Exe_Path_TextBox.BackColor = dtOption_Color_Form_Color
        History_Menu_Exe_DriveListBox.BackColor = dtOption_Color_Menu_Button
        History_Search_DirListBox.BackColor = dtOption_Color_Menu_Button
        History_Menu_Exe_FileListBox.BackColor = dtOption_Color_Menu_Button

        '
        '   リストボックスのセット
        '
        History_Ext_ListBox_Make()
        ' Clearing the entry panel seeds the extension box with the *. prefix that the add handler
        ' insists on.
        History_Menu_Exe_Control_Make()

        '
        '   初期化
        '
        dtExtension_Select_Count = 0
        ' With the selection count zeroed just above, the update button refuses to act until a
        ' handler that calls History_ListBox_Select_Check has taken a selection.
        History_Exe_Comment_Label.Text = ""
        History_Menu_Exe_Operand_TextBox.Text = ""
        History_Menu_Exe_Operand_CheckBox.Checked = False
        History_Extension_TextBox.Text = ""

    End Sub
    '
    '****************************************************************************
    '   アプリケーション登録パネル項目をクリア
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_Control_Make()
        ' The add handler rejects any text not starting with *., so the box starts with that
        ' prefix; the comment box starts with placeholder text that is stored as it is if the user
        ' leaves it unchanged.
        History_Ext_Add_Kaku_TextBox.Text = "*."
        History_Ext_Add_Comment_TextBox.Text = "(コメント)"
        History_Menu_Exe_Kaku_TextBox.Text = ""
        History_Menu_Exe_Image_PictureBox.BackgroundImage = Nothing
        History_Menu_Exe_Path_TextBox.Text = ""
        History_Menu_Exe_Operand_CheckBox.Checked = False
        History_Exe_Comment_Label.Text = ""
    End Sub
    '
    '****************************************************************************
    '   アプリケーション拡張子リストセット
    '****************************************************************************
    '
    Private Sub History_Ext_ListBox_Make()
        ' Rebuilds the list from the first dtExtension_Data_Use_Entry records, one line per record
        ' in array order, and as a side effect resets every Check flag to N, so earlier selection
        ' marks are dropped. A line reads entry, status, extension, program and comment; for
        ' example entry 7, status A, extension *.txt, mode K and comment Text gives "  7 (A)
        ' *.txt,(Not Set),Text".
        Dim stEntry As String
        Dim stStatus As String
        Dim stKaku As String
        Dim stProgram As String
        Dim stComment As String
        ' BeginUpdate and EndUpdate hold back redrawing while the items are cleared and re-added,
        ' so the list repaints once.
        History_Ext_ListBox.BeginUpdate()
        History_Ext_ListBox.Items.Clear()
        '
        '   アクセス履歴の対象とする拡張子リストセット
        '
        For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
            dtExtension_Data(dtExtension_Data_Entry - 1).Check = "N"
            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
            ' The entry number is left-padded to three characters: 7 becomes "  7", 12 becomes "
            ' 12" and 123 stays "123"; a number above 999 keeps only its last three digits.
            stEntry = Microsoft.VisualBasic.Right("  " & dtExtension_Data_Edit.Entry, 3)
            Select Case dtExtension_Data_Edit.Status
                Case "A"
                    stStatus = " (A) "
                Case "H"
                    stStatus = " (H) "
                Case "D"
                    stStatus = " (D) "
            End Select
            stKaku = dtExtension_Data_Edit.Kaku + ","
            ' Mode K records have no program, so the list shows (Not Set); mode P records show the
            ' program file name stored by the update handler.
            Select Case dtExtension_Data_Edit.Mode
                Case "K"
                    stProgram = "(Not Set),"
                Case "P"
                    stProgram = dtExtension_Data_Edit.Program + ","
            End Select
            stComment = dtExtension_Data_Edit.Comment
            ' A line is added only for the three status codes; the selection handlers depend on
            ' list position matching array position.
            Select Case dtExtension_Data_Edit.Status
                Case "A"
                    History_Ext_ListBox.Items.Add(stEntry + stStatus + stKaku + stProgram + stComment)
                Case "H"
                    History_Ext_ListBox.Items.Add(stEntry + stStatus + stKaku + stProgram + stComment)
                Case "D"
                    History_Ext_ListBox.Items.Add(stEntry + stStatus + stKaku + stProgram + stComment)
            End Select
        Next
        History_Ext_ListBox.EndUpdate()
    End Sub
    '
    '****************************************************************************
    '   登録画面の終了処理
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_Term_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Exe_Term_Button.Click

        '
        '   削除エントリクリア
        '
        dtExtension_Ext_Proc_Entry = 0
        ' Records marked D are squeezed out in place: the write position
        ' dtExtension_Ext_Proc_Entry advances only for kept records, so statuses A, D, H, A leave
        ' the three kept records in slots 0 to 2.
        For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
            If dtExtension_Data_Edit.Status <> "D" Then
                dtExtension_Ext_Proc_Entry = dtExtension_Ext_Proc_Entry + 1
                dtExtension_Data(dtExtension_Ext_Proc_Entry - 1) = dtExtension_Data_Edit
            End If
        Next
        ' Slots beyond the new count keep their old contents but lie outside the range that the
        ' loops here read.
        dtExtension_Data_Use_Entry = dtExtension_Ext_Proc_Entry

        '
        '   拡張子エントリをソート
        '
        History_Module_Extension_Data_Sort()

        '
        '   拡張子エントリ番号リセット
        '
        For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
            ' Renumbering has to come after the sort because the sort reorders records; afterwards
            ' Entry again equals the 1-based position.
            dtExtension_Data(dtExtension_Data_Entry - 1).Entry = dtExtension_Data_Entry
        Next

        '
        '   拡張子エントリ・インデックス生成
        '
        Call History_Module_Extension_Data_Index_Make()

        '
        '   拡張子設定・起動アプリケーション設定ファイル更新
        '
        Call History_Module_Extension_Data_Write()

        ' Changes made on this form are written to the settings file here, before the form closes,
        ' after deletion, sorting, renumbering and indexing in that order.
        Me.Close()
        Me.Dispose()

    End Sub
    '
    '****************************************************************************
    '   ドラックするマウス処理
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_Icon_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Menu_Exe_Icon_Button.MouseDown, MyBase.MouseDown
        ' Remembers where the left button went down, in the coordinates of the control under the
        ' pointer; the icon button and the form body share this handler, so either one can be used
        ' to drag the form.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            dtMousePoint = New Point(e.X, e.Y)
        End If
    End Sub
    '
    '****************************************************************************
    '   ドラック中のマウス処理
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_Icon_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles History_Menu_Exe_Icon_Button.MouseMove, MyBase.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Each move shifts the form by the pointer's offset from the remembered point; the
            ' control moves with the form, so the pointer stays over the same spot and the next
            ' offset is measured from it again.
            Me.Left += e.X - dtMousePoint.X
            Me.Top += e.Y - dtMousePoint.Y
        End If
    End Sub
    '
    '****************************************************************************
    '   リストボックス選択チェック
    '****************************************************************************
    '
    Private Sub History_ListBox_Select_Check()
        ' Every Check flag is reset first, so records flagged by an earlier selection are not
        ' acted on again.
        For dtExtension_Select_Entry = 1 To dtExtension_Data_Use_Entry
            dtExtension_Data(dtExtension_Select_Entry - 1).Check = "N"
        Next
        dtExtension_Select_Count = CShort(History_Ext_ListBox.SelectedItems.Count)
        If dtExtension_Select_Count > 0 Then
            ' SelectedIndices are list positions used directly as array indexes, which holds
            ' because the list is built in array order; selecting the second and fourth lines
            ' flags slots 1 and 3.
            For Each dtExtension_Select_Entry In History_Ext_ListBox.SelectedIndices
                dtExtension_Data(dtExtension_Select_Entry).Check = "S"
            Next
        End If
    End Sub
    '
    '****************************************************************************
    '   選択拡張子・起動アプリケーションエントリの上移動
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_UP_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Exe_UP_Button.Click
        '
        '   選択中の拡張子チェック
        '
        History_ListBox_Select_Check()
        If dtExtension_Select_Count < 1 Then
            History_Extension_TextBox.Text = "*W エントリが選択されてません。"
            Exit Sub
        End If

        '
        '   先頭エントリが選択されていれば、処理中止
        '
        If dtExtension_Data(0).Check = "S" Then
            History_Extension_TextBox.Text = "*W 先頭エントリが選択されてます。"
            Exit Sub
        End If

        '
        '   選択されたエントリの上移動
        '
        For dtExtension_Select_Entry = 1 To dtExtension_Data_Use_Entry
            ' The loop runs top-down so that adjacent selected records move up as a block: with B
            ' and C selected in A, B, C, B swaps with A giving B, A, C, then C swaps with A giving
            ' B, C, A.
            If dtExtension_Data(dtExtension_Select_Entry - 1).Check = "S" Then
                dtExtension_Data(dtExtension_Select_Entry - 1).Check = "N"
                dtExtension_Data_Dmy00 = dtExtension_Data(dtExtension_Select_Entry - 2)
                dtExtension_Data_Dmy01 = dtExtension_Data(dtExtension_Select_Entry - 1)
                dtExtension_Data(dtExtension_Select_Entry - 1) = dtExtension_Data_Dmy00
                dtExtension_Data(dtExtension_Select_Entry - 2) = dtExtension_Data_Dmy01
                ' The records trade places but their Entry numbers are written back crosswise, so
                ' each slot keeps its own number and Entry stays equal to position.
                dtExtension_Data(dtExtension_Select_Entry - 1).Entry = dtExtension_Data_Dmy01.Entry
                dtExtension_Data(dtExtension_Select_Entry - 2).Entry = dtExtension_Data_Dmy00.Entry
                dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
            End If
        Next
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        ' The line at the last moved position is selected and ClearSelected then removes every
        ' selection, so the next action needs a fresh selection.
        History_Ext_ListBox.SelectedIndex = dtExtension_Ext_Proc_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I 選択されたエントリを上移動しました。"
    End Sub
    '
    '****************************************************************************
    '   選択拡張子・起動アプリケーションエントリの下移動
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_DOWN_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Exe_DOWN_Button.Click
        '
        '   選択中の拡張子チェック
        '
        History_ListBox_Select_Check()
        If dtExtension_Select_Count < 1 Then
            History_Extension_TextBox.Text = "*W エントリが選択されてません。"
            Exit Sub
        End If

        '
        '   最終エントリが選択されていれば、処理中止
        '
        If dtExtension_Data(dtExtension_Data_Use_Entry - 1).Check = "S" Then
            History_Extension_TextBox.Text = "*W 最終エントリが選択されてます。"
            Exit Sub
        End If

        '
        '   選択されたエントリの下移動
        '
        For dtExtension_Select_Entry = dtExtension_Data_Use_Entry To 1 Step -1
            If dtExtension_Data(dtExtension_Select_Entry - 1).Check = "S" Then
                ' Check is cleared before the swap so that the moved record is not processed
                ' again.
                dtExtension_Data(dtExtension_Select_Entry - 1).Check = "N"
                dtExtension_Data_Dmy00 = dtExtension_Data(dtExtension_Select_Entry - 1)
                dtExtension_Data_Dmy01 = dtExtension_Data(dtExtension_Select_Entry)
                dtExtension_Data(dtExtension_Select_Entry - 1) = dtExtension_Data_Dmy01
                dtExtension_Data(dtExtension_Select_Entry) = dtExtension_Data_Dmy00
                ' As in the upward move, the Entry numbers are written back crosswise so that
                ' Entry stays equal to position.
                dtExtension_Data(dtExtension_Select_Entry - 1).Entry = dtExtension_Data_Dmy00.Entry
                dtExtension_Data(dtExtension_Select_Entry).Entry = dtExtension_Data_Dmy01.Entry
                dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
            End If
        Next
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        History_Ext_ListBox.SelectedIndex = dtExtension_Ext_Proc_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I 選択されたエントリを下移動しました。"
    End Sub
    '
    '****************************************************************************
    '   選択拡張子の起動アプリケーション登録準備
    '****************************************************************************
    '
    Private Sub History_Ext_App_Add_Button_Click(sender As Object, e As EventArgs) Handles History_Ext_App_Add_Button.Click
        '
        '   選択中の拡張子チェック
        '
        History_ListBox_Select_Check()
        If dtExtension_Select_Count < 1 Then
            History_Extension_TextBox.Text = "*W エントリが選択されてません。"
            Exit Sub
        End If
        ' Only the first selected record supplies the comment; the extension box lists the first
        ' two selected extensions and adds ",･･" for a third, and further ones add nothing, so
        ' four selections give "*.txt,*.csv,･･".
        Dim iCount As Short = 0
        ' The S flags are left in place here, because the update handler later acts on exactly
        ' these records.
        For dtExtension_Select_Entry = 1 To dtExtension_Data_Use_Entry
            If dtExtension_Data(dtExtension_Select_Entry - 1).Check = "S" Then
                Select Case iCount
                    Case 0
                        History_Menu_Exe_Kaku_TextBox.Text = dtExtension_Data(dtExtension_Select_Entry - 1).Kaku
                        History_Exe_Comment_Label.Text = dtExtension_Data(dtExtension_Select_Entry - 1).Comment
                        iCount += 1
                        dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
                    Case 1
                        History_Menu_Exe_Kaku_TextBox.Text = History_Menu_Exe_Kaku_TextBox.Text + "," + dtExtension_Data(dtExtension_Select_Entry - 1).Kaku
                        iCount += 1
                        dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
                    Case 2
                        History_Menu_Exe_Kaku_TextBox.Text = History_Menu_Exe_Kaku_TextBox.Text + ",･･"
                        iCount += 1
                        dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
                End Select
            End If
        Next
        ' dtExtension_Ext_Proc_Entry holds the position of the last of the first three selected
        ' records, and that line is selected in the list.
        History_Ext_ListBox.SelectedIndex = dtExtension_Ext_Proc_Entry - 1
    End Sub
    '
    '****************************************************************************
    '   選択拡張子・起動アプリケーション有効化
    '****************************************************************************
    '
    Private Sub History_Exe_Activ_Button_Click(sender As Object, e As EventArgs) Handles History_Exe_Activ_Button.Click

        '
        '   選択中の拡張子チェック
        '
        History_ListBox_Select_Check()
        If dtExtension_Select_Count < 1 Then
            History_Extension_TextBox.Text = "*W エントリが選択されてません。"
            Exit Sub
        End If

        '
        '   リストの拡張子･起動アプリを有効化
        '
        For dtExtension_Select_Entry = 1 To dtExtension_Data_Use_Entry
            If dtExtension_Data(dtExtension_Select_Entry - 1).Check = "S" Then
                dtExtension_Data(dtExtension_Select_Entry - 1).Check = "N"
                dtExtension_Data(dtExtension_Select_Entry - 1).Status = "A"
                dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
            End If
        Next
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        History_Ext_ListBox.SelectedIndex = dtExtension_Ext_Proc_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I 選択されたエントリを有効にしました。"
    End Sub
    '
    '****************************************************************************
    '   選択拡張子・起動アプリケーション一時停止
    '****************************************************************************
    '
    Private Sub History_Ext_Hold_Button_Click(sender As Object, e As EventArgs) Handles History_Ext_Hold_Button.Click

        '
        '   選択中の拡張子チェック
        '
        History_ListBox_Select_Check()
        If dtExtension_Select_Count < 1 Then
            History_Extension_TextBox.Text = "*W エントリが選択されてません。"
            Exit Sub
        End If

        '
        '   リストの拡張子･起動アプリを一時停止化
        '
        For dtExtension_Select_Entry = 1 To dtExtension_Data_Use_Entry
            If dtExtension_Data(dtExtension_Select_Entry - 1).Check = "S" Then
                dtExtension_Data(dtExtension_Select_Entry - 1).Check = "N"
                dtExtension_Data(dtExtension_Select_Entry - 1).Status = "H"
                dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
            End If
        Next
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        History_Ext_ListBox.SelectedIndex = dtExtension_Ext_Proc_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I 選択されたエントリを無効にしました。"
    End Sub
    '
    '****************************************************************************
    '   拡張子・起動アプリケーションをソート
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_Sort_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Exe_Sort_Button.Click
        '
        '   拡張子が2つ以上登録されていればソート処理実行
        '
        If dtExtension_Data_Use_Entry > 1 Then

            '
            '   拡張子エントリをソート
            '
            History_Module_Extension_Data_Sort()

            '
            '   拡張子エントリ番号リセット
            '
            For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
                ' Entry numbers are redone after the sort, but the sorted order is saved only when
                ' the close button writes the table.
                dtExtension_Data(dtExtension_Data_Entry - 1).Entry = dtExtension_Data_Entry
            Next

            '
            '   拡張子リストのセット
            '
            History_Ext_ListBox_Make()
            History_Ext_ListBox.ClearSelected()
            History_Extension_TextBox.Text = "*I 拡張子エントリをソートしました。"
        End If

    End Sub
    '
    '****************************************************************************
    '   選択拡張子・起動アプリケーション削除
    '****************************************************************************
    '
    Private Sub History_Exe_Delete_Button_Click(sender As Object, e As EventArgs) Handles History_Exe_Delete_Button.Click
        '
        '   選択中の拡張子チェック
        '
        History_ListBox_Select_Check()
        If dtExtension_Select_Count < 1 Then
            History_Extension_TextBox.Text = "*W エントリが選択されてません。"
            Exit Sub
        End If

        '
        '   リストの拡張子･起動アプリを削除
        '
        For dtExtension_Select_Entry = 1 To dtExtension_Data_Use_Entry
            If dtExtension_Data(dtExtension_Select_Entry - 1).Check = "S" Then
                dtExtension_Data(dtExtension_Select_Entry - 1).Check = "N"
                ' Deleting only marks status D; the record stays in the list shown with (D), and
                ' the activate or hold button can bring it back until the close button drops it.
                dtExtension_Data(dtExtension_Select_Entry - 1).Status = "D"
                dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
            End If
        Next
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        History_Ext_ListBox.SelectedIndex = dtExtension_Ext_Proc_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I 選択されたエントリを削除しました。"
    End Sub
    '
    '****************************************************************************
    '   拡張子・起動アプリケーションを全削除
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_All_Delete_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Exe_All_Delete_Button.Click
        '
        '   全エントリ削除
        '
        For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
            ' Every record is marked D rather than removed, so the list still shows them all until
            ' the close button compacts the table to zero records.
            dtExtension_Data(dtExtension_Data_Entry - 1).Status = "D"
        Next
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        History_Ext_ListBox.SelectedIndex = dtExtension_Data_Use_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I 全エントリを削除しました。"
    End Sub
    '
    '****************************************************************************
    '   Windows標準拡張子と起動アプリケーションを追加設定
    '****************************************************************************
    '
    Private Sub History_Menu_Add_Windows_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Add_Windows_Button.Click
        '
        '   ファイルが未登録の場合
        '
        Dim iUse As Short = dtExtension_Data_Use_Entry
        ' With an empty table, the default records are copied in order with entry numbers running
        ' from 1; each copy gets mode K, no program, no operand, operand mode N and a trimmed
        ' extension.
        If iUse = 0 Then
            For dtExtension_Win_Entry = 1 To dtExtension_Win_Use_Entry
                dtExtension_Data_Edit.Entry = dtExtension_Win_Entry
                dtExtension_Data_Edit.Status = dtExtension_Win(dtExtension_Win_Entry - 1).Status
                dtExtension_Data_Edit.Mode = "K"
                dtExtension_Data_Edit.Kaku = dtExtension_Win(dtExtension_Win_Entry - 1).Kaku.Trim
                dtExtension_Data_Edit.Program = ""
                dtExtension_Data_Edit.Path = ""
                dtExtension_Data_Edit.Operand_Mode = "N"
                dtExtension_Data_Edit.Operand = ""
                dtExtension_Data_Edit.Comment = dtExtension_Win(dtExtension_Win_Entry - 1).Comment
                dtExtension_Data_Use_Entry += 1
                dtExtension_Data(dtExtension_Data_Use_Entry - 1) = dtExtension_Data_Edit
                If dtExtension_Win_Use_Entry >= dtExtension_Data_Max_Entry Then
                    Exit For
                End If
            Next
        Else

            '
            '   ファイルに登録済みの拡張子をチェック
            '
            For dtExtension_Win_Entry = 1 To dtExtension_Win_Use_Entry
                ' The Mode field of each default record serves as a scratch flag: S when no stored
                ' record has the same extension, N when one has. With *.txt stored and defaults
                ' *.txt and *.pdf, only *.pdf is flagged S.
                dtExtension_Win_Edit = dtExtension_Win(dtExtension_Win_Entry - 1)
                dtExtension_Win_Edit.Mode = "S"
                For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
                    dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
                    ' The match is an exact string comparison, so case and spacing must agree for
                    ' a default to count as already stored.
                    If dtExtension_Data_Edit.Kaku = dtExtension_Win_Edit.Kaku Then
                        dtExtension_Win_Edit.Mode = "N"
                    End If
                Next
                dtExtension_Win(dtExtension_Win_Entry - 1) = dtExtension_Win_Edit
            Next

            '
            '   登録可能エントリ範囲内チェック
            '
            If dtExtension_Data_Use_Entry < dtExtension_Data_Max_Entry Then

                '
                '   追加するアプリのチェック
                '
                For dtExtension_Win_Entry = 1 To dtExtension_Win_Use_Entry
                    ' Flagged defaults are appended in table order until
                    ' dtExtension_Data_Max_Entry is reached; those past the limit are dropped
                    ' without a message.
                    If dtExtension_Win(dtExtension_Win_Entry - 1).Mode = "S" Then
                        If dtExtension_Data_Use_Entry >= dtExtension_Data_Max_Entry Then
                            Exit For
                        End If
                        dtExtension_Data_Use_Entry += 1
                        ' Each appended record is numbered by its slot, keeping Entry equal to the
                        ' 1-based position.
                        dtExtension_Data_Edit.Entry = dtExtension_Data_Use_Entry
                        dtExtension_Data_Edit.Status = dtExtension_Win(dtExtension_Win_Entry - 1).Status
                        dtExtension_Data_Edit.Mode = "K"
                        dtExtension_Data_Edit.Kaku = dtExtension_Win(dtExtension_Win_Entry - 1).Kaku.Trim
                        dtExtension_Data_Edit.Program = ""
                        dtExtension_Data_Edit.Path = ""
                        dtExtension_Data_Edit.Operand_Mode = "N"
                        dtExtension_Data_Edit.Operand = ""
                        dtExtension_Data_Edit.Comment = dtExtension_Win(dtExtension_Win_Entry - 1).Comment
                        dtExtension_Data(dtExtension_Data_Use_Entry - 1) = dtExtension_Data_Edit
                    End If
                Next
            End If
        End If
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        History_Ext_ListBox.SelectedIndex = dtExtension_Data_Use_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I Windows標準の拡張子を追加しました。 "
    End Sub
    '
    '****************************************************************************
    '   操作ファイル名パス設定
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_Path_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Menu_Exe_Operand_CheckBox.CheckedChanged
        ' Checking the box fills the operand with the quoted %1 placeholder; the update handler
        ' stores this text with operand mode Y only while the box is checked.
        Select Case History_Menu_Exe_Operand_CheckBox.Checked
            Case True
                History_Menu_Exe_Operand_TextBox.Text = """%1"""
            Case False
                History_Menu_Exe_Operand_TextBox.Text = ""
                Exit Sub
        End Select
    End Sub
    '
    '****************************************************************************
    '   拡張子の追加
    '****************************************************************************
    '
    Private Sub History_Ext_Add_Kaku_Button_Click(sender As Object, e As EventArgs) Handles History_Ext_Add_Kaku_Button.Click
        ' The text must start with *. and, once lowercased, may not contain any character rejected
        ' in file names after the leading asterisk; *.TXT is stored as *.txt, while *.t?t is
        ' refused.
        Dim stData As String = History_Ext_Add_Kaku_TextBox.Text
        '
        '  ファイル名･拡張子として使えない文字一覧を生成
        '
        Dim InvalidChars As Char() = Path.GetInvalidFileNameChars
        '
        '   拡張子の指定があるか。
        '
        If Microsoft.VisualBasic.Left(stData, 2) <> "*." Then
            History_Extension_TextBox.Text = "*W 拡張子に登録できない文字が使われています。"
            Exit Sub
        End If
        '
        '   ファイル名･拡張子として使えない文字が使われていないか調査
        '
        Dim stKaku As String = LCase(History_Ext_Add_Kaku_TextBox.Text)
        Dim ii As Integer = Len(stKaku)
        ' The leading asterisk is cut off before the test because it is itself an invalid
        ' file-name character; for *.txt the length is 5 and the tested text is .txt.
        Dim stTest As String = Microsoft.VisualBasic.Right(stKaku, ii - 1)
        Dim iFInd As Integer = stTest.IndexOfAny(InvalidChars)
        If iFInd >= 0 Then
            History_Extension_TextBox.Text = "*W 拡張子に使用できない文字が使われています。"
            Exit Sub
        End If
        '
        '   新たなエントリの登録を行う
        '
        If dtExtension_Data_Use_Entry < dtExtension_Data_Max_Entry Then
            dtExtension_Data_Use_Entry += 1
            dtExtension_Data_Edit.Entry = dtExtension_Data_Use_Entry
            dtExtension_Data_Edit.Check = "N"
            dtExtension_Data_Edit.Status = "A"
            dtExtension_Data_Edit.Mode = "K"
            dtExtension_Data_Edit.Kaku = stKaku
            dtExtension_Data_Edit.Program = ""
            dtExtension_Data_Edit.Path = ""
            dtExtension_Data_Edit.Operand_Mode = "N"
            dtExtension_Data_Edit.Operand = ""
            dtExtension_Data_Edit.Comment = History_Ext_Add_Comment_TextBox.Text
            dtExtension_Data(dtExtension_Data_Use_Entry - 1) = dtExtension_Data_Edit
        Else
            History_Extension_TextBox.Text = "*W 登録可能なエントリがありません。"
            Exit Sub
        End If

        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        History_Ext_ListBox.SelectedIndex = dtExtension_Data_Use_Entry - 1
        History_Ext_ListBox.ClearSelected()
        History_Extension_TextBox.Text = "*I 依頼された拡張子を追加しました。 "
    End Sub
    '
    '****************************************************************************
    '   エントリの更新
    '****************************************************************************
    '
    Private Sub History_Exe_Update_Button_Click(sender As Object, e As EventArgs) Handles History_Exe_Update_Button.Click

        Dim stPath As String

        '
        '   選択中の拡張子チェック
        '
        If dtExtension_Select_Count < 1 Then
            History_Extension_TextBox.Text = "*W 更新するエントリが選択されてません。"
            Exit Sub
        End If
        '
        '   追加する起動アプリのチェック
        '
        stPath = History_Menu_Exe_Path_TextBox.Text
        If stPath <> "" Then
            stPath = History_Menu_Exe_Path_TextBox.Text
            ' The program path must name an existing file; an empty path and a missing file each
            ' give their own warning and change nothing.
            If Not My.Computer.FileSystem.FileExists(stPath) Then
                History_Extension_TextBox.Text = "*W 登録する起動アプリレーションが不正です。"
                Exit Sub
            End If
        Else
            History_Extension_TextBox.Text = "*W 登録する起動アプリレーションが選択されていません。"
            Exit Sub
        End If
        '
        '   有効・一時停止中の拡張子・起動アプリ更新
        '
        For dtExtension_Select_Entry = 1 To dtExtension_Data_Use_Entry
            Select Case dtExtension_Data(dtExtension_Select_Entry - 1).Check
                Case "S"
                    dtExtension_Data(dtExtension_Select_Entry - 1).Check = "N"
                    dtExtension_Data(dtExtension_Select_Entry - 1).Status = "A"
                    ' Every flagged record becomes active with mode P and the same program;
                    ' Program keeps only the file name for the list, while Path keeps the full
                    ' path.
                    dtExtension_Data(dtExtension_Select_Entry - 1).Mode = "P"
                    If History_Menu_Exe_Operand_CheckBox.Checked Then
                        dtExtension_Data(dtExtension_Select_Entry - 1).Operand_Mode = "Y"
                        dtExtension_Data(dtExtension_Select_Entry - 1).Operand = History_Menu_Exe_Operand_TextBox.Text
                    Else
                        dtExtension_Data(dtExtension_Select_Entry - 1).Operand_Mode = "N"
                        dtExtension_Data(dtExtension_Select_Entry - 1).Operand = ""
                    End If
                    dtExtension_Data(dtExtension_Select_Entry - 1).Program = Path.GetFileName(stPath)
                    dtExtension_Data(dtExtension_Select_Entry - 1).Path = stPath
                    dtExtension_Ext_Proc_Entry = dtExtension_Select_Entry
            End Select
        Next
        History_Exe_Comment_Label.Text = "*I エントリを更新しました。"
        '
        '   拡張子リストのセット
        '
        History_Ext_ListBox_Make()
        ' The line at the last updated position is selected and then cleared, leaving the list
        ' with no selection.
        History_Ext_ListBox.SelectedIndex = dtExtension_Ext_Proc_Entry - 1
        History_Ext_ListBox.ClearSelected()

    End Sub
    '
    '****************************************************************************
    '   起動アプリファイル名対象ドライブ選択SelectedValueChanged入力処理
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_DriveListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles History_Menu_Exe_DriveListBox.SelectedValueChanged
        Try
            ' The folder list is moved to the chosen drive, and then the folder handler is called
            ' by hand so the file list and program path follow; any exception from the change is
            ' caught and ignored.
            History_Search_DirListBox.Path = History_Menu_Exe_DriveListBox.Drive
            Call History_Menu_Exe_DirListBox_SelectedValueChanged(sender, Nothing)
        Catch ex As Exception
        End Try
    End Sub
    '
    '****************************************************************************
    '   起動アプリファイル名対象ディレクトリフォルダ選択SelectedValueChanged入力処理
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_DirListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles History_Search_DirListBox.SelectedValueChanged
        ' DirList at DirListIndex is the folder currently selected in the folder list; the file
        ' list moves there, the path is shown in the message box, and the file handler runs so the
        ' program path follows the new folder.
        History_Menu_Exe_FileListBox.Path = History_Search_DirListBox.DirList(History_Search_DirListBox.DirListIndex)
        History_Extension_TextBox.Text = History_Menu_Exe_FileListBox.Path
        Call History_Menu_Exe_FileListBox_SelectedIndexChanged(sender, Nothing)
    End Sub
    '
    '****************************************************************************
    '   起動アプリSelectedIndexChangedイベント処理
    '****************************************************************************
    '
    Private Sub History_Menu_Exe_FileListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Menu_Exe_FileListBox.SelectedIndexChanged
        ' The pattern is applied again on each call, so the list shows only .exe and .lnk files.
        History_Menu_Exe_FileListBox.Pattern = "*.exe;*.lnk"
        ' With no file selected nothing changes, so the previous program path and icon stay in
        ' place.
        If History_Menu_Exe_FileListBox.FileName <> "" Then
            History_Menu_Exe_Path_TextBox.Text = History_Menu_Exe_FileListBox.Path + "\" + History_Menu_Exe_FileListBox.FileName
            ' The file's associated icon is redrawn at 48 by 48 and turned into a bitmap; both
            ' icons are disposed once the bitmap exists, because ToBitmap returns a separate
            ' image.
            Dim icn As Icon = Icon.ExtractAssociatedIcon(History_Menu_Exe_Path_TextBox.Text)
            Dim icn48 As Icon = New Icon(icn, 48, 48)
            Dim bmp As Bitmap = icn48.ToBitmap
            icn.Dispose()
            icn48.Dispose()
            History_Menu_Exe_Image_PictureBox.BackgroundImage = bmp
        End If
    End Sub
End Class
