' Marks rows of the monthly access-history aggregate grid for deletion, restores them, or removes
' them, using two grid columns: viColumn_Status_Char holds the current status and
' viColumn_Status_Old holds the status it had before being marked "D". The hold-row methods switch
' rows between "H" and "D" across the whole grid, the selection methods act on the selected rows
' of any status, and the erase method drops every "D" row from the grid. Every method then ends
' the same way: it clears the selection and, only if some row changed, refreshes the button
' caption with the row count and path and calls History_View_DataGridView_Aggregate_Data_Read.
' When dtHistory_Aggregate_Master_File_Entry is positive it also sets the mode to "Temp" and calls
' History_View_DataGridView_History_Data. Last, it fills the shared dtShort message fields and
' calls History_Short_Msg with an info (*I) or warning (*W) text.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.ComTypes

Partial Public Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

#Region "History_Aggregate_Hold_Data_Delete"
    ''' <summary>
    ''' Marks every row whose current status is "H" as "D" and stores "H" as its old status, so
    ''' History_Aggregate_Hold_Data_Delete_Reset can later tell these rows apart from rows deleted
    ''' by selection. Rows with any other status are left unchanged.
    ''' </summary>
    Private Sub History_Aggregate_Hold_Data_Delete()

        ' The row count and the loop index on the next lines are not locals; they are declared
        ' outside this method, so they keep their last values after it returns.
        dtHistory_View_Use_Entry = History_Aggregate_DataGridView.Rows.Count
        ' The top-left cell is made current only when it is on screen; reading Item(0, 0) needs at
        ' least one row and one column to exist.
        If History_Aggregate_DataGridView.Item(0, 0).Displayed = True Then
            History_Aggregate_DataGridView.CurrentCell = History_Aggregate_DataGridView(0, 0)
        End If

        Dim Delete_Entry As Int16 = 0
        For dtHistory_View_Entry = 1 To dtHistory_View_Use_Entry
            ' The loop counts from 1 and subtracts 1 to get the zero-based row index; with 3 rows
            ' it reads indexes 0, 1 and 2.
            If History_Aggregate_DataGridView.Item("viColumn_Status_Char", dtHistory_View_Entry - 1).Value = "H" Then
                History_Aggregate_DataGridView.Item("viColumn_Status_Old", dtHistory_View_Entry - 1).Value = "H"
                History_Aggregate_DataGridView.Item("viColumn_Status_Char", dtHistory_View_Entry - 1).Value = "D"
                Delete_Entry += 1
            End If
        Next
        History_Aggregate_DataGridView.ClearSelection()
        ' The caption refresh and the reload of the aggregate and history data run only when at
        ' least one row changed; otherwise only the warning is shown.
        If Delete_Entry > 0 Then
            Dim Use_Entry As Int16 = History_Aggregate_DataGridView.Rows.Count
            ' The count is formatted with thousands separators: 1234 rows gives "1,234", 0 rows
            ' gives "0".
            History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(Use_Entry, "#,###,##0") & " エントリ  " & vbCrLf &
             " Path ： " & dtHistory_Aggregate_Master_Path
            History_View_DataGridView_Aggregate_Data_Read()
            If dtHistory_Aggregate_Master_File_Entry > 0 Then
                dtHistory_Aggregate_Master_Mode = "Temp"
                History_View_DataGridView_History_Data()
            End If
            ' The message is 450 wide and placed at the form's stored message position; these
            ' fields are filled in before History_Short_Msg is called.
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の行を削除状態にしました。"
            History_Short_Msg()
        Else
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の行が見つかりません。"
            History_Short_Msg()
        End If
    End Sub

#End Region

#Region "History_Aggregate_Hold_Data_Delete_Reset"
    ''' <summary>
    ''' Undoes only History_Aggregate_Hold_Data_Delete: a row must be "D" now and have "H" as its
    ''' old status. Rows marked "D" from another status by the selection methods stay "D".
    ''' </summary>
    Private Sub History_Aggregate_Hold_Data_Delete_Reset()

        dtHistory_View_Use_Entry = History_Aggregate_DataGridView.Rows.Count
        If History_Aggregate_DataGridView.Item(0, 0).Displayed = True Then
            History_Aggregate_DataGridView.CurrentCell = History_Aggregate_DataGridView(0, 0)
        End If

        Dim Delete_Entry As Int16 = 0
        For dtHistory_View_Entry = 1 To dtHistory_View_Use_Entry
            If History_Aggregate_DataGridView.Item("viColumn_Status_Char", dtHistory_View_Entry - 1).Value = "D" And
            History_Aggregate_DataGridView.Item("viColumn_Status_Old", dtHistory_View_Entry - 1).Value = "H" Then
                History_Aggregate_DataGridView.Item("viColumn_Status_Char", dtHistory_View_Entry - 1).Value = "H"
                ' The two values are swapped, so the old status becomes "D". For example, H
                ' becomes D/H after the hold delete and H/D after this reset. A second call then
                ' finds no match.
                History_Aggregate_DataGridView.Item("viColumn_Status_Old", dtHistory_View_Entry - 1).Value = "D"
                Delete_Entry += 1
            End If
        Next
        History_Aggregate_DataGridView.ClearSelection()
        If Delete_Entry > 0 Then
            Dim Use_Entry As Int16 = History_Aggregate_DataGridView.Rows.Count
            History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(Use_Entry, "#,###,##0") & " エントリ  " & vbCrLf &
             " Path ： " & dtHistory_Aggregate_Master_Path
            History_View_DataGridView_Aggregate_Data_Read()
            If dtHistory_Aggregate_Master_File_Entry > 0 Then
                dtHistory_Aggregate_Master_Mode = "Temp"
                History_View_DataGridView_History_Data()
            End If
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の行をホールドに戻しました。"
            History_Short_Msg()
        Else
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の展開されてません。"
            History_Short_Msg()
        End If
    End Sub

#End Region

#Region "History_Aggregate_Select_Data_Delete"
    ''' <summary>
    ''' Marks the selected rows "D" whatever their earlier status was, so deletion is not limited to
    ''' hold rows as it is in History_Aggregate_Hold_Data_Delete.
    ''' </summary>
    Private Sub History_Aggregate_Select_Data_Delete()
        Dim Select_Entry As Int16 = 0
        For Each row As DataGridViewRow In History_Aggregate_DataGridView.SelectedRows
            ' Skip the grid's new-row placeholder. It has no stored status. Rows already marked D
            ' are skipped too, so their saved old status is kept.
            If row.IsNewRow = False AndAlso
               History_Aggregate_DataGridView.Item("viColumn_Status_Char", row.Index).Value <> "D" Then
                ' The current status must be copied into the old column before it is overwritten
                ' with "D"; in the other order the status to restore would be lost.
                History_Aggregate_DataGridView.Item("viColumn_Status_Old", row.Index) _
                                            .Value = History_Aggregate_DataGridView.Item(
                                            "viColumn_Status_Char", row.Index).Value
                History_Aggregate_DataGridView.Item("viColumn_Status_Char", row.Index).Value = "D"
                Select_Entry += 1
            End If
        Next
        History_Aggregate_DataGridView.ClearSelection()
        If Select_Entry > 0 Then
            Dim Use_Entry As Int16 = History_Aggregate_DataGridView.Rows.Count
            History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(Use_Entry, "#,###,##0") & " エントリ  " & vbCrLf &
                                     " Path ： " & dtHistory_Aggregate_Master_Path
            History_View_DataGridView_Aggregate_Data_Read()
            If dtHistory_Aggregate_Master_File_Entry > 0 Then
                dtHistory_Aggregate_Master_Mode = "Temp"
                History_View_DataGridView_History_Data()
            End If

            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の行を削除状態にしました。"
            History_Short_Msg()
        Else
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の行が見つかりません。"
            History_Short_Msg()
        End If
    End Sub

#End Region

#Region "History_Aggregate_Select_Data_Delete_Reset"
    ''' <summary>
    ''' Restores each selected "D" row to the status saved in the old column, and leaves that column
    ''' as it is. Selected rows that are not "D" are not counted, so selecting only such rows gives
    ''' the warning.
    ''' </summary>
    Private Sub History_Aggregate_Select_Data_Delete_Reset()
        Dim Select_Entry As Int16 = 0
        For Each row As DataGridViewRow In History_Aggregate_DataGridView.SelectedRows
            If row.IsNewRow = False Then
                If History_Aggregate_DataGridView.Item("viColumn_Status_Char", row.Index).Value = "D" Then
                    History_Aggregate_DataGridView.Item("viColumn_Status_Char", row.Index).Value =
                                                  History_Aggregate_DataGridView.Item(
                                          "viColumn_Status_Old", row.Index).Value
                    Select_Entry += 1
                End If
            End If
        Next
        History_Aggregate_DataGridView.ClearSelection()
        If Select_Entry > 0 Then
            Dim Use_Entry As Int16 = History_Aggregate_DataGridView.Rows.Count
            History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(Use_Entry, "#,###,##0") & " エントリ  " & vbCrLf &
                                     " Path ： " & dtHistory_Aggregate_Master_Path
            History_View_DataGridView_Aggregate_Data_Read()
            If dtHistory_Aggregate_Master_File_Entry > 0 Then
                dtHistory_Aggregate_Master_Mode = "Temp"
                History_View_DataGridView_History_Data()
            End If

            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴月次集計View(削除解除)" + vbCrLf + "選択されたアクセス履歴月次集計の行を削除解除しました。"
            History_Short_Msg()
        Else
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(削除解除)" + vbCrLf + "選択されたアクセス履歴月次集計の削除解除行が見つかりません。"
            History_Short_Msg()
        End If
    End Sub

#End Region

#Region "History_Aggregate_Delete_Data_Erase"
    ''' <summary>
    ''' Removes every row whose current status is "D" from the grid, whether it was marked by a hold
    ''' delete or by selection; the old status is not checked.
    ''' </summary>
    Private Sub History_Aggregate_Delete_Data_Erase()
        dtHistory_View_Use_Entry = History_Aggregate_DataGridView.Rows.Count
        If History_Aggregate_DataGridView.Item(0, 0).Displayed = True Then
            History_Aggregate_DataGridView.CurrentCell = History_Aggregate_DataGridView(0, 0)
        End If

        Dim Erase_Entry As Int16
        ' The rows are walked from the last index down to 0, so each RemoveAt only shifts rows
        ' that were already checked. For example, with 5 rows and indexes 1 and 3 marked "D", it
        ' checks 4, removes 3, checks 2, removes 1 and checks 0, leaving 3 rows.
        dtHistory_View_Entry = dtHistory_View_Use_Entry
        While dtHistory_View_Entry >= 1
            If History_Aggregate_DataGridView.Item("viColumn_Status_Char", dtHistory_View_Entry - 1).Value = "D" Then
                History_Aggregate_DataGridView.Rows.RemoveAt(dtHistory_View_Entry - 1)
                Erase_Entry += 1
            End If
            dtHistory_View_Entry += -1
        End While

        History_Aggregate_DataGridView.ClearSelection()
        If Erase_Entry > 0 Then
            ' The count is read after the removals, so the caption shows only the rows that
            ' remain.
            Dim Use_Entry As Int16 = History_Aggregate_DataGridView.Rows.Count
            History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(Use_Entry, "#,###,##0") & " エントリ  " & vbCrLf &
             " Path ： " & dtHistory_Aggregate_Master_Path
            History_View_DataGridView_Aggregate_Data_Read()
            If dtHistory_Aggregate_Master_File_Entry > 0 Then
                dtHistory_Aggregate_Master_Mode = "Temp"
                History_View_DataGridView_History_Data()
            End If
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            ' The message ends with the number of removed rows; 2 removals gives " Entry ： 2", and
            ' 1500 would give "1,500".
            dtShort_Mag = "*I アクセス履歴月次集計View(行抹消)" + vbCrLf + "アクセス履歴月次集計の削除行を抹消しました。" +
                " Entry ： " + Format(Erase_Entry, "###,##0")
            History_Short_Msg()
        Else
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の行が見つかりません。"
            History_Short_Msg()
        End If
    End Sub

#End Region

#Region "History_Aggregate_All_Delete_Data_Reset"
    ''' <summary>
    ''' Restores every "D" row in the grid from its old status, whether or not it is selected. A row
    ''' marked by History_Aggregate_Hold_Data_Delete goes back to "H", and a row marked by selection
    ''' goes back to the status it had before.
    ''' </summary>
    Private Sub History_Aggregate_All_Delete_Data_Reset()

        dtHistory_View_Use_Entry = History_Aggregate_DataGridView.Rows.Count
        If History_Aggregate_DataGridView.Item(0, 0).Displayed = True Then
            History_Aggregate_DataGridView.CurrentCell = History_Aggregate_DataGridView(0, 0)
        End If

        Dim Reset_Entry As Int16
        For dtHistory_View_Entry = 1 To dtHistory_View_Use_Entry
            If History_Aggregate_DataGridView.Item("viColumn_Status_Char", dtHistory_View_Entry - 1).Value = "D" Then
                ' Only the current status is overwritten; the old column keeps its value after the
                ' copy.
                History_Aggregate_DataGridView.Item("viColumn_Status_Char", dtHistory_View_Entry - 1).Value =
                            History_Aggregate_DataGridView.Item("viColumn_Status_Old", dtHistory_View_Entry - 1).Value
                Reset_Entry += 1
            End If
        Next
        History_Aggregate_DataGridView.ClearSelection()
        If Reset_Entry > 0 Then
            Dim Use_Entry As Int16 = History_Aggregate_DataGridView.Rows.Count
            History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(Use_Entry, "#,###,##0") & " エントリ  " & vbCrLf &
             " Path ： " & dtHistory_Aggregate_Master_Path
            History_View_DataGridView_Aggregate_Data_Read()
            If dtHistory_Aggregate_Master_File_Entry > 0 Then
                dtHistory_Aggregate_Master_Mode = "Temp"
                History_View_DataGridView_History_Data()
            End If
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴月次集計View(行抹消)" + vbCrLf + "アクセス履歴月次集計の削除行を解除しました。" +
                " Entry ： " + Format(Reset_Entry, "###,##0")
            History_Short_Msg()
        Else
            dtShort_Msg_Width = 450
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(行削除)" + vbCrLf + "選択されたアクセス履歴月次集計の行が見つかりません。"
            History_Short_Msg()
        End If
    End Sub
#End Region

End Class
