''' <summary>
''' Saves and restores the monthly aggregation settings (mode, menu, type and path) as a small text
''' file in the proc folder. Each item is one line, with the key padded to a fixed 21-character
''' field followed by the value. The writer keeps the previous file as a "_bk" copy and stamps the
''' end time. The reader fills the same shared variables from the file. Both wrap file access in a
''' retry loop driven by the shared error variables and History_File_Error_Form.
''' </summary>
Module History_Module_Aggregate_Param

    Public Sub History_Module_Aggregate_Param_Write()

        Dim wsFile_Write_Path As String

        wsFile_Write_Path = dcProgram_Proc_File_Dir & "\" & dcProgram_Histry_Aggregate_Param

        ' 集計情報wsFile_Wrtie_Pathがのすでに存在するかを確認
        If System.IO.File.Exists(wsFile_Write_Path) Then

            ' 集計情報_Bk存在を確認し、存在すればDelete()
            If System.IO.File.Exists(wsFile_Write_Path & "_bk") Then

                ' Any old backup is removed first because File.Move throws when the destination
                ' already exists.
                My.Computer.FileSystem.DeleteFile(wsFile_Write_Path & "_bk")

            End If

            ' 集計情報ファイルwrite_file_path_bkにwsFile_Write_Pathにリネーム
            System.IO.File.Move(wsFile_Write_Path, wsFile_Write_Path & "_bk")

        End If

        ' The time is taken before writing so that the Ended line records the moment of this save.
        dcProgram_Histry_Aggregate_Time = Date.Now

        Do

            ' This is reset on each pass, so the loop ends unless the error dialog sets "Retry".
            dcProgram_File_Error_Return = "Normal"

            Try

                ' False overwrites the file rather than appending to it, and Default is the system
                ' ANSI code page, which the reader also uses.
                Dim wpStreamReader As New System.IO.StreamWriter(wsFile_Write_Path, False, System.Text.Encoding.Default)

                Using wpStreamReader

                    ' Each key is the name padded with spaces plus a comma, exactly 21 characters,
                    ' which is the width the reader slices on.
                    Dim wsWork_Data As String

                    ' 集計情報ファイル書き込み
                    wsWork_Data = "dtAggregate_Mode    ," & dcProgram_Histry_Aggregate_Mode & vbCrLf
                    wpStreamReader.Write(wsWork_Data)

                    wsWork_Data = "dtAggregate_Menu    ," & dcProgram_Histry_Aggregate_Menu & vbCrLf
                    wpStreamReader.Write(wsWork_Data)

                    wsWork_Data = "dtAggregate_Type    ," & dcProgram_Histry_Aggregate_Type & vbCrLf
                    wpStreamReader.Write(wsWork_Data)

                    wsWork_Data = "dtAggregate_Path    ," & dcProgram_Histry_Aggregate_Path & vbCrLf
                    wpStreamReader.Write(wsWork_Data)

                    wsWork_Data = "dtAggregate_Ended   ," & dcProgram_Histry_Aggregate_Time & vbCrLf
                    wpStreamReader.Write(wsWork_Data)

                End Using

            Catch Ex As Exception

                ' These details feed the error dialog, whose choice comes back in
                ' dcProgram_File_Error_Return.
                dcProgram_File_Error = Ex.Message
                dcProgram_File_Error_Name = "アクセス履歴月次集計情報ファイル"
                dcProgram_File_Error_Mode = "StreamWriter"
                dcProgram_File_Error_Path = wsFile_Write_Path

                History_File_Error_Form.ShowDialog()

            End Try

        Loop While dcProgram_File_Error_Return = "Retry"

    End Sub

    Public Sub History_Module_Aggregate_Param_Read()

        Dim wsFileRead_Path As String

        wsFileRead_Path = dcProgram_Proc_File_Dir & "\" & dcProgram_Histry_Aggregate_Param

        ' If the file is missing, nothing is read and the aggregation variables keep their current
        ' values.
        If My.Computer.FileSystem.FileExists(wsFileRead_Path) Then

            Do

                dcProgram_File_Error_Return = "Normal"

                Try

                    ' This is cleared at the start of every attempt, including retries.
                    dtExtension_Data_Use_Entry = 0

                    Dim wsReadData As String
                    Dim wsDataItem As String
                    Dim wsDataItemValue As String
                    Dim wiDataItemLength As Integer

                    Dim wpStreamReader As New System.IO.StreamReader(wsFileRead_Path, System.Text.Encoding.Default)

                    Using wpStreamReader

                        While wpStreamReader.Peek() >= 0

                            wsReadData = wpStreamReader.ReadLine()

                            ' Everything past the 21-character key is the value. For example,
                            ' "dtAggregate_Menu    ,3" is 22 characters, so Mid from position 22
                            ' for 1 character gives "3". A line of 21 characters or fewer gives an
                            ' empty value.
                            If Len(wsReadData) > 21 Then

                                wiDataItemLength = Len(wsReadData) - 21

                                wsDataItemValue = Mid(wsReadData, 22, wiDataItemLength)

                            Else

                                wsDataItemValue = ""

                            End If

                            ' Left returns the whole line when it is shorter than 21 characters,
                            ' so short lines match no key.
                            wsDataItem = Left(wsReadData, 21)

                            Select Case wsDataItem

                                Case "dtAggregate_Mode    ,"

                                    dcProgram_Histry_Aggregate_Mode = wsDataItemValue

                                Case "dtAggregate_Menu    ,"

                                    dcProgram_Histry_Aggregate_Menu = wsDataItemValue

                                Case "dtAggregate_Type    ,"

                                    dcProgram_Histry_Aggregate_Type = wsDataItemValue

                                Case "dtAggregate_Path    ,"

                                    dcProgram_Histry_Aggregate_Path = wsDataItemValue

                                ' Lines with any other key, including the dtAggregate_Ended line
                                ' the writer produces, fall through and change nothing.
                                Case "dtExtension_Ended   ,"

                                    ' ダミー

                                Case Else

                            End Select

                        End While

                    End Using

                Catch Ex As Exception

                    dcProgram_File_Error = Ex.Message
                    dcProgram_File_Error_Name = "アクセス履歴月次集計情報ファイル"
                    dcProgram_File_Error_Mode = "StreamReader"
                    dcProgram_File_Error_Path = wsFileRead_Path

                    History_File_Error_Form.ShowDialog()

                End Try

            Loop While dcProgram_File_Error_Return = "Retry"

        End If

    End Sub

End Module
