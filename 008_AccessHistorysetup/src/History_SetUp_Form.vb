' Runs the license setup dialog. Three masked text boxes are compared against stored keys, and the
' register, trial and cancel buttons each record a status string in the shared
' dcProgram_key_Status before starting a one-second message timer. That timer reads the status to
' pick which message to pass through dsMsgDialog_Msg to History_Messge_OK_Form. For the trial and
' approved cases it also copies the current version fields into the registered fields and calls
' the registry save routines. It then starts a second one-second timer that sets dfMenu_Form_Mode
' and closes the form, so control runs button, message timer, close timer in that order.
Imports System.IO

Public Class History_SetUp_Form

    Private Sub Friend_SetUp_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Setup_Vergion_Label.Text = dcProgram_Msg_Title
        Setup_Copyright_Label.Text = dcProgram_Copyright & "  " & dcProgram_Mail

        '-----------------------------------------------------------------------
		'Password_Textbox
		'-----------------------------------------------------------------------
        Setup_Password_Textbox_000.PasswordChar = "*"
		Setup_Password_Textbox_001.PasswordChar = "*"
		Setup_Password_Textbox_002.PasswordChar = "*"
		Setup_Password_Textbox_000.Text = ""
		Setup_Password_Textbox_001.Text = ""
		Setup_Password_Textbox_002.Text = ""

    End Sub

    ''' <summary>
    ''' Approval needs all three boxes to match, and And does not short-circuit, so every comparison
    ''' is evaluated. On a match, options 00, 18 and 19 become 1 and the message timer fires a
    ''' second later. On any mismatch the boxes are cleared, the status becomes PASSWORD and the
    ''' same three options return to 0, leaving the form open for another try.
    ''' </summary>
    Private Sub Setup_登録_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setup_登録_Button.Click

		'-----------------------------------------------------------------------
		'Password_Textbox
		'-----------------------------------------------------------------------
		If Setup_Password_Textbox_000.Text = drProgram_VerKey(dtProgram_General_use_Ver) And _
		   Setup_Password_Textbox_001.Text = drProgram_VerKey(dtProgram_General_use_Reg) And _
		   Setup_Password_Textbox_002.Text = drProgram_RegKey(dtProgram_General_use_Lic) Then
			dcProgram_key_Status = "承認"
            dtOption_Select_00 = 1
            dtOption_Select_18 = 1
		dtOption_Select_19 = 1

		' Unlike the trial and cancel buttons, opacity is left unchanged here; the message timer
		' hides the form when it fires.
		Setup_MSG_Timer.Interval = 1000
		Setup_MSG_Timer.Enabled = True

		Else

			' PASSWORD matches no Case in the message timer, and no timer starts on this path, so
			' nothing more happens until the user retries or presses another button.
			dcProgram_key_Status = "PASSWORD"
			Setup_Password_Textbox_000.PasswordChar = "*"
			Setup_Password_Textbox_001.PasswordChar = "*"
			Setup_Password_Textbox_002.PasswordChar = "*"
			Setup_Password_Textbox_000.Text = ""
			Setup_Password_Textbox_001.Text = ""
			Setup_Password_Textbox_002.Text = ""

			dtOption_Select_00 = 0
			dtOption_Select_18 = 0
            dtOption_Select_19 = 0

		End If

	End Sub

	''' <summary>
	''' Trial clears options 00, 18 and 59, hides the form at once with Opacity 0, and leaves the
	''' message and registry saving to the timer.
	''' </summary>
	Private Sub Setup_試用_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setup_試用_Button.Click

		dtOption_Select_00 = 0
		dtOption_Select_18 = 0
		dtOption_Select_59 = 0

		dcProgram_key_Status = "試用"

		Opacity = 0
		Setup_MSG_Timer.Interval = 1000
		Setup_MSG_Timer.Enabled = True

	End Sub

	''' <summary>
	''' Cancel only records the status and hides the form. No option value changes, and the timer
	''' shows the cancel message without saving anything.
	''' </summary>
	Private Sub Setup_キャンセル_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setup_キャンセル_Button.Click

		dcProgram_key_Status = "CANCEL"

		Opacity = 0
		Setup_MSG_Timer.Interval = 1000
		Setup_MSG_Timer.Enabled = True

	End Sub


	''' <summary>
	''' Disabling the timer first makes this a one-shot handler, so the dialog and the saves run
	''' once per button press.
	''' </summary>
	Private Sub Setup_MSG_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setup_MSG_Timer.Tick

        Setup_MSG_Timer.Enabled = False

        Opacity = 0

        ' Status values other than CANCEL, 試用 and 承認 skip every message and save but still reach
        ' the close timer below.
        Select Case dcProgram_key_Status

            Case "CANCEL"
                ' The last line of the message ends with the option flags 00 to 03 joined with no
                ' separator. For example, values 1, 0, 0, 0 render as _1000.
                dsMsgDialog_Msg = "【ソフト名称】アクセス履歴　　      [Access History」 " & vbCrLf & _
                                  "【　用　途　】フォルダやファイルのアクセス履歴の取得、アクセス履歴のリスト表示" & vbCrLf & _
                                  "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf & _
                                  "<Access History>をご利用頂きありがとうございます。！！" & vbCrLf & _
                                  "気に入って頂けたらライセンスのご購入をお願いします。！！    " & vbCrLf & vbCrLf & _
                                  "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf & _
                                  "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                                  " Access History   Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                  dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                ' ShowDialog blocks until the message form closes, so the close timer starts only
                ' after the user dismisses it.
                History_Messge_OK_Form.ShowDialog()

                ' Jumps straight to EndProc, so a cancel never reaches the registry save calls.
                GoTo EndProc

            Case "試用"
                dsMsgDialog_Msg = "【ソフト名称】アクセス履歴　　      [Access History」 " & vbCrLf & _
                                  "【　用　途　】フォルダやファイルのアクセス履歴の取得、アクセス履歴のリスト表示" & vbCrLf & _
                                  "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf & _
                                  "<Access History>をご利用頂きありがとうございます。！！      " & vbCrLf & vbCrLf & _
                                  "試用のため一部の機能が制限されます。！！" & vbCrLf & _
                                  "気に入って頂けたらライセンスのご購入をお願いします。 ！！    " & vbCrLf & vbCrLf & _
                                  "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf & _
                                  "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                                  "　Access History   Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                  dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                History_Messge_OK_Form.ShowDialog()

                ' Copies the running version and key fields into the registered fields and clears
                ' option 60 before the four save calls. The approved branch uses the same
                ' sequence.
                dcProgram_Reg_Version = dcProgram_Version
                dcProgram_Reg_Revision = dcProgram_Revision
                dcProgram_Reg_Key_Version = dcProgram_key_Version
                dcProgram_Reg_Key_Number = dcProgram_key_Number
                dtOption_Select_60 = 0
                '-----------------------------------------------------------------------
                'Save_Procc
                '-----------------------------------------------------------------------
                Call History_Module_Registry_Sub_Version_Save()
                Call History_Module_Registry_Sub_Registry_Save()
                Call History_Module_Registry_Sub_Registry_Color_Save()
                Call History_Module_Registry_Sub_Registry_Count_Save()
                '-----------------------------------------------------------------------

            Case "承認"
                ' The general-user message needs option 00 = 1, 18 = 0 and 59 = 1. Any other
                ' combination shows the extended-user message, for example 00 = 1 and 18 = 1 as
                ' set by the register button.
                If dtOption_Select_00 = 1 And dtOption_Select_18 = 0 And dtOption_Select_59 = 1 Then
                    dsMsgDialog_Msg = "【ソフト名称】アクセス履歴　　      [Access History」 " & vbCrLf & _
                                      "【　用　途　】フォルダやファイルのアクセス履歴の取得、アクセス履歴のリスト表示" & vbCrLf & _
                                      "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf & _
                                      "<Access History>をご利用頂きありがとうございます。！！      " & vbCrLf & vbCrLf & _
                                      "ライセンスの登録が終了致しました。！！" & vbCrLf & vbCrLf & _
                                      "　ライセンス　　: 一般ユーザ    " & vbCrLf & _
                                      "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf & _
                                      "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                                      "　Access History   Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                      dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                    History_Messge_OK_Form.ShowDialog()

                Else
                    dsMsgDialog_Msg = "【ソフト名称】アクセス履歴　　      [Access History」 " & vbCrLf & _
                                      "【　用　途　】フォルダやファイルのアクセス履歴の取得、アクセス履歴のリスト表示" & vbCrLf & _
                                      "【 動作環境 】Windows_10が動作しているパソコン。" & vbCrLf & vbCrLf & _
                                      "<Access History>をご利用頂きありがとうございます。！！      " & vbCrLf & vbCrLf & _
                                      "ライセンスの登録が終了致しました。！！" & vbCrLf & vbCrLf & _
                                      "　ライセンス　　: 拡張ユーザ    " & vbCrLf & _
                                      "　コンピュータ　: " & dcProgram_Host_Name & vbCrLf & _
                                      "　ご利用ユーザ　: " & dcProgram_User_Name & " " & vbCrLf & vbCrLf & _
                                      "　Access History   Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                                      dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

                    History_Messge_OK_Form.ShowDialog()

                End If

                ' Runs after either license message, so both license kinds record the version and
                ' call the same four save routines in the same order.
                dcProgram_Reg_Version = dcProgram_Version
                dcProgram_Reg_Revision = dcProgram_Revision
                dcProgram_Reg_Key_Version = dcProgram_key_Version
                dcProgram_Reg_Key_Number = dcProgram_key_Number
                dtOption_Select_60 = 0
                '-----------------------------------------------------------------------
                'Save_Procc
                '-----------------------------------------------------------------------
                Call History_Module_Registry_Sub_Version_Save()
                Call History_Module_Registry_Sub_Registry_Save()
                Call History_Module_Registry_Sub_Registry_Color_Save()
                Call History_Module_Registry_Sub_Registry_Count_Save()
                '-----------------------------------------------------------------------

        End Select

' Every path through the Select ends here, including unmatched statuses.
EndProc:

        ' Adds a second one-second delay between dismissing the message and closing the form.
        Setup_Close_Timer.Interval = 1000
        Setup_Close_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Stops itself first so it runs once, stores SETUP END in dfMenu_Form_Mode, then closes and
    ''' disposes this form.
    ''' </summary>
    Private Sub Setup_Close_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Setup_Close_Timer.Tick

        Setup_Close_Timer.Enabled = False

        dfMenu_Form_Mode = "SETUP END"

        Close()
        Dispose()

    End Sub


	''' <summary>
	''' Deletes each file directly inside dcProgram_Proc_File_Dir when that folder exists.
	''' Subfolders and the folder itself are kept, and a missing folder does nothing.
	''' </summary>
	Private Sub Friend_Setup_Proc_Data_Delete()

		If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then

			Dim dir = New System.IO.DirectoryInfo(dcProgram_Proc_File_Dir)
			Dim fs = dir.GetFiles()
			Dim f As System.IO.FileInfo

			For Each f In fs

				Dim f_name = f.Name
				' Builds the full path from the folder and the file name. A file that cannot be
				' deleted raises an exception that is not caught here, which ends the loop.
				My.Computer.FileSystem.DeleteFile(dcProgram_Proc_File_Dir & "\" & f_name)

			Next

		End If

	End Sub

End Class
