' Loads the aggregate view's start-up settings from a parameter file in the process directory into
' the shared dtHistory_Aggregate_Form variables. Each line holds a fixed 21-character key followed
' by its value; recognised keys set the matching variable and other keys are ignored. If the file
' does not exist, nothing changes and the variables keep the values they already had. A read
' failure shows History_Aggregate_Error_Form, and the whole file is read again from the top for as
' long as the user chooses Retry.
Imports System.IO

Module History_Module_Aggregate_Param
    '
    ' *******************************************************************************************************
    '       起動パラメータ処理
    ' *******************************************************************************************************
    '
    Public Sub History_Module_Aggregate_Param_Read()
        '
        Dim dcInput_Work_File As String                                     '作業ファイル
        Dim dcInput_Work_Record As String                                   '作業レコード
        Dim dcInput_Work_Param As String                                    '作業項目
        Dim dcInput_Work_Data As String                                     '作業データ
        Dim dcInput_Work_Param_Length As Integer
        '
        dcInput_Work_File = dcProgram_Proc_File_Dir & "\" & dcProgram_History_Aggregate_Param
        '
        If My.Computer.FileSystem.FileExists(dcInput_Work_File) Then
            Do
                ' Normal is reset before each attempt, so only a fresh Retry answer from the
                ' dialog keeps the loop going. A successful read leaves Normal set and exits after
                ' one pass.
                dcProgram_File_Error_Return = "Normal"
                Try
                    Using objReader = New StreamReader(dcInput_Work_File, System.Text.Encoding.Default)
                        ' Peek returns -1 at end of stream, which ends the read.
                        While objReader.Peek() >= 0
                            dcInput_Work_Record = objReader.ReadLine()
                            ' Worked example: "dtAggregate_Mode    ," is 16 name characters, 4
                            ' spaces and a comma, 21 in all. For "dtAggregate_Mode    ,View"
                            ' (length 25) the data length is 4, and Mid from position 22 yields
                            ' "View". Lines of 21 characters or fewer give empty data.
                            If Len(dcInput_Work_Record) > 21 Then
                                dcInput_Work_Param_Length = Len(dcInput_Work_Record) - 21
                                dcInput_Work_Data = Mid(dcInput_Work_Record, 22, dcInput_Work_Param_Length)
                            Else
                                dcInput_Work_Data = ""
                            End If
                            ' Keys must match exactly, padding and comma included. A shorter line
                            ' comes back whole here and so matches no case, while a line that is
                            ' exactly a key sets its variable to an empty string. A later line
                            ' with the same key overwrites an earlier one.
                            dcInput_Work_Param = Left(dcInput_Work_Record, 21)
                            '
                            Select Case dcInput_Work_Param
                                '
                                '   ****************************************************************************
                                '       フォームモード
                                '   ****************************************************************************
                                Case "dtAggregate_Mode    ,"                ' フォームモード
                                    dtHistory_Aggregate_Form_Mode = dcInput_Work_Data
                                    '
                                    '   ****************************************************************************
                                    '       メニューモード
                                    '   ****************************************************************************
                                Case "dtAggregate_Menu    ,"                ' メニューモード
                                    dtHistory_Aggregate_Form_Menu = dcInput_Work_Data
                                    '
                                    '   ****************************************************************************
                                    '       集計タイプ
                                    '   ****************************************************************************
                                Case "dtAggregate_Type    ,"                ' 集計タイプ
                                    dtHistory_Aggregate_Form_Type = dcInput_Work_Data
                                    '
                                    '   ****************************************************************************
                                    '       集計させたいパス
                                    '   ****************************************************************************
                                Case "dtAggregate_Path    ,"
                                    dtHistory_Aggregate_Form_Path = dcInput_Work_Data
                                    '
                                    '   ****************************************************************************
                                    '       集計データ作成元終了日
                                    '   ****************************************************************************
                                Case "dtAggregate_Ended   ,"     '(暫定項目)集計データ作成元終了日
                                    '
                            End Select
                        End While
                    End Using
                Catch ex As Exception
                    ' The details stay in shared variables for the dialog's Load handler to
                    ' display. Values assigned before the failure remain set, and a retry assigns
                    ' them again from the start of the file.
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Name = "アクセス履歴月次集計起動ファイル"
                    dcProgram_File_Error_Mode = "StreamReader_R02"
                    dcProgram_File_Error_Path = dcInput_Work_File
                    ' ShowDialog blocks until the dialog closes; the Loop Until test then reads
                    ' the answer it left in dcProgram_File_Error_Return.
                    History_Aggregate_Error_Form.ShowDialog()
                End Try
            Loop Until dcProgram_File_Error_Return <> "Retry"
        End If
        '
    End Sub
 
    '
    '---------------------------------------------------------------------------------------------------------
    '
End Module
