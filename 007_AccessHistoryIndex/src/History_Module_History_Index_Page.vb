' Prepares the access-history list for display. For each history record it decides whether the
' path is an existing file, an existing folder or missing, picks an icon, and builds a button
' caption and row height that fit a Shift-JIS byte budget per line. A second routine splits the
' records into pages by count and by screen height, and a third fills every index button slot with
' an "unused" template. The routines share state only through module-level variables
' (dtHistory_Data, dtPage_Proc, dtIndex and their counters and limits), so those must be set
' before any of them is called. The paging step reads the Height that
' History_Module_History_File_Image_Make writes on each record.
Imports System.Text
Imports System.IO
Module History_Module_History_Index_Page
    ''' <summary>
    ''' Handles records 1 to dtHistory_Data_Use_Entry, editing each one through dtHistory_Data_Edit
    ''' and storing it back into its slot at the end of the pass.
    ''' History_Module_Program_Ext_Param_Sort is called once, before any of the
    ''' History_Module_Program_Ext_Param_Add calls made inside the loop. Status is A when the path
    ''' exists and H when it does not. ID is L for .exe/.lnk/.url, D for other files and F for
    ''' folders and for missing paths with no extension.
    ''' </summary>
    Public Sub History_Module_History_File_Image_Make()

        'ファイル&フォルダの場合関連付けアイコンを設定する

        Call History_Module_Program_Ext_Param_Sort()

        '**実行ファイル（.exe .lnk）

        Dim FileSize As Long
        ' Built as "*" plus the extension so it can be compared directly against the Kaku keys of
        ' dtExtension_Index and dtExtension_Data.
        Dim strExt_Search As String                 '拡張子の完全一致
        ' N while the search is still open. F means an exact match whose Status is A. S means the
        ' search ended any other way: no extension, a match with another status, or a larger key
        ' was reached. F or S ends the outer index loop.
        Dim chrImage_Flg As Char                    '拡張子EXIT検索Flg
        '1-->
        For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry
            '2-->
            dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)

            dtButton_Text_Path = dtHistory_Data_Edit.Path
            ' Reloaded from the path on every record, so the "\" prefix added further down never
            ' piles up across records.
            dtButton_Text_File_Name = Path.GetFileName(dtButton_Text_Path)
            If File.Exists(dtButton_Text_Path) Then
                '3-->
                dtHistory_Data_Edit.Status = "A"
                FileSize = FileLen(dtHistory_Data_Edit.Path)
                ' Bands are bytes below 1024, KB below 1048576, MB above that. For example, 1536
                ' bytes falls in the KB band and is formatted from 1536 / 1024 = 1.5.
                If FileSize < 1024 Then
                    '4-->
                    dtButton_Text_Size = Format(FileSize, "#0") & " B"
                    '<--4
                ElseIf FileSize < 1048576 Then
                    '4-->
                    dtButton_Text_Size = Format(FileSize / 1024, "#.#0") & " KB"
                    '<--4
                Else
                    '4-->
                    dtButton_Text_Size = Format(FileSize / 1024 / 1024, "#.#0") & " MB"
                    '<--4
                End If

                ' Lower-cased so that ".EXE" or ".Lnk" still hits the case labels below.
                dtButton_Text_Kaku = LCase(Path.GetExtension(dtButton_Text_Path))

                Select Case dtButton_Text_Kaku

                    Case ".exe"
                        dtHistory_Data_Edit.ID = "L"

                    Case ".lnk"
                        dtHistory_Data_Edit.ID = "L"


                    Case ".url"
                        dtHistory_Data_Edit.ID = "L"
                    Case Else
                        dtHistory_Data_Edit.ID = "D"

                End Select

                Select Case dtButton_Text_Kaku

                    Case ".exe", ".lnk", ".url"
                        ' Inputs go in through dtExe_Program_Add_Path and dtExe_Program_Add_Mode.
                        ' A positive dtExe_Program_Add_Entry afterwards is taken as a
                        ' program-table entry number whose image is used under Image_ID P.
                        dtExe_Program_Add_Path = dtButton_Text_Path
                        dtExe_Program_Add_Mode = "A"
                        Call History_Module_Program_Ext_Param_Add()
                        If dtExe_Program_Add_Entry > 0 Then
                            '5-->
                            dtHistory_Data_Edit.Image_ID = "P"
                            dtHistory_Data_Edit.Image_Number = dtExe_Program_Add_Entry
                            '<--5
                        Else

                            ' Fallback: the extension goes in through dtABC_Icon_Kaku and the icon
                            ' comes back in dtABC_Icon_Type and dtABC_Icon_Number. The same
                            ' pattern is repeated in the branches below.
                            dtABC_Icon_Kaku = dtButton_Text_Kaku
                            Call Friend_Module_ABC_Icon_Search()

                            dtHistory_Data_Edit.Image_ID = dtABC_Icon_Type
                            dtHistory_Data_Edit.Image_Number = dtABC_Icon_Number

                        End If

                        '4-->
                    Case Else
                        '4.1-->
                        chrImage_Flg = "N"
                        ' Cleared so that a match left over from the previous record is never
                        ' reused. It stays 0 unless an exact key match is found.
                        dtHistory_Data_Edit.Ext_Entry = 0
                        ' Path.GetExtension returns "" when there is no extension, so a key of
                        ' just "*" means there is nothing to look up and the search is skipped
                        ' with flag S.
                        strExt_Search = "*" & dtButton_Text_Kaku
                        '5-->
                        If strExt_Search = "*" Then
                            '5.1-->
                            chrImage_Flg = "S"

                            '<--5.1
                        Else
                            '5.2-->
                            '6-->
                            For dtExtension_Index_Entry As Integer = 1 To dtExtension_Index_Use_Entry
                                ' Index entries are tried in order. Only one whose key is at or
                                ' above the search key has its data range Start_Entry..Ended_Entry
                                ' scanned.
                                If dtExtension_Index(dtExtension_Index_Entry - 1).Kaku >= strExt_Search Then
                                    '7-->
                                    '8-->
                                    For dtExtension_Data_Entry As Short = dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry To dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry
                                        ' The scan stops at the first data key greater than the
                                        ' search key, so a matching key placed after a larger one
                                        ' in the range is not found.
                                        If dtExtension_Data(dtExtension_Data_Entry - 1).Kaku = strExt_Search Then
                                            '9->
                                            dtHistory_Data_Edit.Ext_Entry = dtExtension_Data_Entry
                                            Select Case dtExtension_Data(dtExtension_Data_Entry - 1).Status

                                                Case "A"
                                                    chrImage_Flg = "F"
                                                Case Else
                                                    chrImage_Flg = "S"

                                            End Select
                                            '<--9
                                            Exit For
                                        ElseIf dtExtension_Data(dtExtension_Data_Entry - 1).Kaku > strExt_Search Then
                                            '9->
                                            chrImage_Flg = "S"
                                            '<--9
                                            Exit For
                                        End If
                                    Next dtExtension_Data_Entry
                                    '<--8
                                    '<--7
                                End If
                                ' If the range ends with neither a match nor a larger key, the
                                ' flag stays N and the next index entry is tried.
                                If chrImage_Flg = "F" Or chrImage_Flg = "S" Then
                                    Exit For
                                End If
                            Next dtExtension_Index_Entry
                            '<--6
                            '<--5.2
                        End If

                        ' Any exact match is used here, even one whose Status sent the flag to S.
                        If dtHistory_Data_Edit.Ext_Entry > 0 Then
                            '5-->
                            dtExtension_Data_Edit = dtExtension_Data(dtHistory_Data_Edit.Ext_Entry - 1)
                            dtHistory_Data_Edit.Image_ID = dtExtension_Data_Edit.Image_ID
                            dtHistory_Data_Edit.Image_Number = dtExtension_Data_Edit.Image_Entry
                            Select Case dtHistory_Data_Edit.Image_ID

                                ' Image_ID N on the extension record means it has no image of its
                                ' own, so the icon search by extension decides.
                                Case "N"
                                    dtABC_Icon_Kaku = dtButton_Text_Kaku
                                    Call Friend_Module_ABC_Icon_Search()

                                    dtHistory_Data_Edit.Image_ID = dtABC_Icon_Type
                                    dtHistory_Data_Edit.Image_Number = dtABC_Icon_Number

                                Case Else

                            End Select

                            '<--5

                        Else

                            dtABC_Icon_Kaku = dtButton_Text_Kaku

                            Call Friend_Module_ABC_Icon_Search()

                            dtHistory_Data_Edit.Image_ID = dtABC_Icon_Type
                            dtHistory_Data_Edit.Image_Number = dtABC_Icon_Number

                        End If


                        '<--4
                End Select
                '<--3
            ElseIf Directory.Exists(dtButton_Text_Path) Then
                '3-->
                dtHistory_Data_Edit.Status = "A"
                ' Folders always get Image_ID F with image number 8 and no size text.
                dtHistory_Data_Edit.ID = "F"
                dtHistory_Data_Edit.Image_ID = "F"
                dtHistory_Data_Edit.Image_Number = 8
                dtButton_Text_Size = ""
                '<--3
            Else
                '3-->
                dtButton_Text_Size = ""

                ' Not lower-cased in this branch; the extension is passed to the icon search
                ' exactly as written.
                dtButton_Text_Kaku = Path.GetExtension(dtButton_Text_Path)

                ' A missing path without an extension is shown like a folder, but with Status H.
                If dtButton_Text_Kaku = "" Then
                    '4-->
                    dtHistory_Data_Edit.Status = "H"
                    dtHistory_Data_Edit.ID = "F"
                    dtHistory_Data_Edit.Image_ID = "F"
                    dtHistory_Data_Edit.Image_Number = 8
                    '<--4
                Else
                    '4-->
                    dtABC_Icon_Kaku = dtButton_Text_Kaku
                    Call Friend_Module_ABC_Icon_Search()

                    dtHistory_Data_Edit.Image_ID = dtABC_Icon_Type
                    dtHistory_Data_Edit.Image_Number = dtABC_Icon_Number

                    dtHistory_Data_Edit.Status = "H"
                    dtHistory_Data_Edit.ID = "D"
                    '<--4
                End If
                '<--3
            End If

            ' Size is empty for folders and missing paths, so no trailing spaces are added to the
            ' caption.
            If dtButton_Text_Size = "" Then
                '3-->
                dtButton_Text_All = dtButton_Text_Path
                '<--3
            Else
                '3-->
                dtButton_Text_All = dtButton_Text_Path & "  " & dtButton_Text_Size
                '<--3
            End If

            ' Width is measured in Shift-JIS bytes against dtHistory_Index_Text_Count, so a
            ' full-width Japanese character costs two bytes and ASCII costs one.
            dtButton_Text_All_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_All)

            ' There are three layouts. The whole text on one line is type S. Folder on one line
            ' plus "\name  size" on the next is also type S. Folder, file and size on three lines
            ' is type M.
            If dtButton_Text_All_LenB > dtHistory_Index_Text_Count Then
                '3-->
                dtButton_Text_Data = "\" & dtButton_Text_File_Name & "  " & dtButton_Text_Size
                dtButton_Text_Data_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Data)
                ' The folder part is the path minus "\" + file name. For example, C:\Work\a.txt
                ' has length 13 and "\a.txt" has length 6, which leaves "C:\Work" of length 7,
                ' with no trailing separator.
                If dtButton_Text_Data_LenB > dtHistory_Index_Text_Count Then
                    '4-->
                    dtButton_Text_File_Name = "\" & dtButton_Text_File_Name
                    dtButton_Text_File_Len = Len(dtButton_Text_File_Name)
                    dtButton_Text_Path_Len = Len(dtButton_Text_Path)
                    dtButton_Text_Dir_Len = dtButton_Text_Path_Len - dtButton_Text_File_Len
                    dtButton_Text_Dir = Microsoft.VisualBasic.Left(dtButton_Text_Path, dtButton_Text_Dir_Len)
                    dtButton_Text_Dir_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Dir)
                    '<--4
                    If dtButton_Text_Dir_LenB > dtHistory_Index_Text_Count Then
                        ' Drops one character at a time from the end until the byte count is at
                        ' most the budget minus 3, leaving room for the three-character marker
                        ' added below. With a budget of 20 and a 30-character ASCII folder, this
                        ' stops at 17 characters. If nothing fits, it ends with the first
                        ' character only.
                        For strLen_to_Num As Integer = dtButton_Text_Dir_Len - 1 To 1 Step -1
                            dtButton_Text_Dir = Microsoft.VisualBasic.Left(dtButton_Text_Path, strLen_to_Num)
                            If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Dir) <= dtHistory_Index_Text_Count - 3 Then
                                '5-->

                                Exit For
                            Else
                                '5-->

                            End If

                        Next
                        dtButton_Text_Dir = dtButton_Text_Dir & "･･･"
                    End If

                    ' The file part keeps its leading "\", and its truncation loop starts from the
                    ' length measured after that prefix was added.
                    dtButton_Text_File_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_File_Name)

                    If dtButton_Text_File_LenB > dtHistory_Index_Text_Count Then
                        '4-->
                        For strLen_to_Num As Integer = dtButton_Text_File_Len - 1 To 1 Step -1
                            dtButton_Text_File = Microsoft.VisualBasic.Left(dtButton_Text_File_Name, strLen_to_Num)
                            If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_File) <= dtHistory_Index_Text_Count - 3 Then
                                '5-->

                                Exit For
                            Else
                                '5-->

                            End If

                        Next
                        dtButton_Text_File = dtButton_Text_File & "･･･"

                        '<--4
                    Else
                        '4-->
                        dtButton_Text_File = dtButton_Text_File_Name

                        '<--4
                    End If

                    ' Three lines: folder, file, then the size indented by two spaces. The record
                    ' gets the M row height.
                    dtHistory_Data_Edit.Button = dtButton_Text_Dir & vbNewLine & dtButton_Text_File & vbNewLine & "  " & dtButton_Text_Size
                    dtHistory_Data_Edit.Index_Type = "M"
                    dtHistory_Data_Edit.Height = dtHistory_Index_M_Height
                    '<--3
                Else
                    '3-->
                    dtButton_Text_File_Name = "\" & dtButton_Text_File_Name
                    dtButton_Text_File_Len = Len(dtButton_Text_File_Name)
                    dtButton_Text_Path_Len = Len(dtButton_Text_Path)
                    dtButton_Text_Dir_Len = dtButton_Text_Path_Len - dtButton_Text_File_Len
                    dtButton_Text_Dir = Microsoft.VisualBasic.Left(dtButton_Text_Path, dtButton_Text_Dir_Len)
                    dtButton_Text_Dir_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Dir)

                    If dtButton_Text_Dir_LenB > dtHistory_Index_Text_Count Then

                        For strLen_to_Num As Integer = dtButton_Text_Dir_Len - 1 To 1 Step -1
                            dtButton_Text_Dir = Microsoft.VisualBasic.Left(dtButton_Text_Path, strLen_to_Num)
                            If System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Dir) <= dtHistory_Index_Text_Count - 3 Then
                                '5-->

                                Exit For
                            Else
                                '5-->

                            End If

                        Next
                        dtButton_Text_Dir = dtButton_Text_Dir & "･･･"

                    End If

                    dtHistory_Data_Edit.Button = dtButton_Text_Dir & vbNewLine & dtButton_Text_Data
                    dtHistory_Data_Edit.Index_Type = "S"
                    dtHistory_Data_Edit.Height = dtHistory_Index_S_Height

                End If
                '<--2
            Else
                '2-->
                dtHistory_Data_Edit.Button = dtButton_Text_All
                ' Whole path and size fit on one line.
                dtHistory_Data_Edit.Index_Type = "S"
                dtHistory_Data_Edit.Height = dtHistory_Index_S_Height

                '<--2
            End If
            ' Saves the edited record so that the paging routine sees its Height.
            dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data_Edit
        Next dtHistory_Data_Entry

    End Sub

    ''' <summary>
    ''' Assigns consecutive history records to page slots and sets each record's Top as a running
    ''' sum of the Height values above it. A page is closed when it holds dtPage_Proc_Index_Max
    ''' records or when the next row would reach dcWindows_Max_Height. Records left over after
    ''' dtPage_Proc_Max_Entry pages get no page here.
    ''' </summary>
    Public Sub History_Module_Index_Page()
        '********次のページ先頭の履歴を移す***********


        '*************************************************
        dtHistory_Index_Top = dtHistory_Form_Top + dtHistory_Menu_Form_Height
        ' Every page slot is reset to empty (N) and given the same starting Top, the form top plus
        ' the menu height.
        For dtPage_Proc_Entry = 1 To dtPage_Proc_Max_Entry
            dtPage_Proc(dtPage_Proc_Entry - 1).Entry = dtPage_Proc_Entry
            dtPage_Proc(dtPage_Proc_Entry - 1).Status = "N"
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Date = Nothing
            dtPage_Proc(dtPage_Proc_Entry - 1).Top = dtHistory_Index_Top
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry = 0
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry = 0
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry = 0
        Next dtPage_Proc_Entry
        dtHistory_Index_Top = dtHistory_Menu_Form_Top + dtHistory_Menu_Form_Height
        dtPage_Proc_Entry = 0
        dtPage_Proc_Use_Entry = 0
        If dtHistory_Data_Use_Entry > 0 Then
            '1-->
            dtHistory_Data_Proc_Entry = 1
            For dtPage_Proc_Entry = 1 To dtPage_Proc_Max_Entry
                dtPage_Proc_Edit = dtPage_Proc(dtPage_Proc_Entry - 1)
                dtPage_Proc_Next_Top = dtPage_Proc_Edit.Top
                '2-->
                For dtHistory_Data_Entry = dtHistory_Data_Proc_Entry To dtHistory_Data_Use_Entry
                    '3-->
                    If dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry < dtPage_Proc_Index_Max Then
                        '4-->
                        dtHistory_Data(dtHistory_Data_Entry - 1).Top = dtPage_Proc_Next_Top
                        dtPage_Proc_Next_Top = dtPage_Proc_Next_Top + dtHistory_Data(dtHistory_Data_Entry - 1).Height
                        ' The first record placed on a page activates that page and stamps it with
                        ' the record's Access_Date.
                        If dtPage_Proc(dtPage_Proc_Entry - 1).Status = "N" Then
                            '5-->
                            dtPage_Proc_Use_Entry = dtPage_Proc_Entry
                            dtPage_Proc(dtPage_Proc_Entry - 1).Status = "A"
                            dtPage_Proc(dtPage_Proc_Entry - 1).History_Date = dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date
                            dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry = dtHistory_Data_Entry
                            dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry = dtHistory_Data_Entry
                            dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry = 1
                            '<--5
                        Else
                            '5-->
                            dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry = dtHistory_Data_Entry
                            dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry + 1
                            '<--5
                        End If

                        '<--4
                    Else
                        '4-->
                        dtHistory_Data_Proc_Entry = dtHistory_Data_Entry
                        Exit For
                        '<--4
                    End If
                    '5-->
                    If dcWindows_Max_Height <= dtHistory_Data(dtHistory_Data_Entry - 1).Height + dtPage_Proc_Next_Top Then
                        '6-->
                        dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1
                        Exit For
                        '<--6
                    End If
                    '<--5
                Next dtHistory_Data_Entry
                '<--2
                '2-->
                If dtHistory_Data_Entry > dtHistory_Data_Use_Entry Then
                    '3-->
                    Exit For
                    '<--3
                End If
                ' Counts this page as used. Pages that were already filled are recorded here even
                ' when they closed early.
                dtPage_Proc_Use_Entry = dtPage_Proc_Entry

                '<--2
            Next dtPage_Proc_Entry
            '<--1
        End If

    End Sub
    ''' <summary>
    ''' Builds one template record from the dtIndex_Not_Use dimensions, marked unused (status, ID
    ''' and image all N, with a placeholder caption). It then assigns that template to every slot 1
    ''' to dtIndex_Max_Entry of dtIndex.
    ''' </summary>
    Public Sub Histrey_Module_Master_Index_Initilaize()
        ' Windows上にボタンを描画する為の初期値初期化処理

        dtIndex_Init.Entry = 0
        dtIndex_Init.History_Entry = 0
        dtIndex_Init.Top = 0
        dtIndex_Init.Left = 0
        dtIndex_Init.Height = dtIndex_Not_Use.Index_Height         'ボタンの高さ
        dtIndex_Init.Width = dtIndex_Not_Use.Index_Width           'ボタンの幅
        dtIndex_Init.Button_Width = dtIndex_Not_Use.Index_Button_Width
        dtIndex_Init.Check = " "
        dtIndex_Init.Mode = "T"
        dtIndex_Init.Index_Type = dtIndex_Not_Use.Index_Type  'ボタン識別フラグ
        dtIndex_Init.Status = "N"      'ステータス
        dtIndex_Init.ID = "N"         'ボタン種別
        dtIndex_Init.Image_ID = "N"      '画像種別
        dtIndex_Init.Image_Number = 0    '画像Data番号
        dtIndex_Init.Button = "   （未使用）"
        dtIndex_Init.Color_Mode = "N"
        dtIndex_Init.Colro_B_No = 0
        dtIndex_Init.Colro_F_No = 0

        For dtIndex_Entry = 1 To dtIndex_Max_Entry
            dtIndex(dtIndex_Entry - 1) = dtIndex_Init
        Next dtIndex_Entry

    End Sub

End Module
