' Shows the option window. On load it places itself beside the history window, copies the shared
' dtOption_Select_ values into its check boxes, radio buttons and number boxes, and paints its own
' tab headers. Number values are first forced into fixed ranges, and any default that replaces a
' zero or out-of-range value is written back to the shared field. While the window is open, each
' control's change handler writes the user's choice back to its dtOption_Select_ field.
' dtOption_Form_Status stays "INIT" until loading ends, and the number handlers only write while
' it is "OPEN". The close button saves the settings through the registry module before closing.
Partial Public Class History_Option_Watcher_Form
    Inherits System.Windows.Forms.Form

    Private Sub History_Watcher_Option_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Marks the form as loading, so the ValueChanged handlers below ignore the values set
        ' during setup.
        dtOption_Form_Status = "INIT"

        ' Top comes from the history window's stored top, and the form's designed width and height
        ' are recorded before anything changes them; left is chosen below.
        dtOption_Form_Top = dtHistory_Form_Etc_Top
        dtOption_Form_Width = MyBase.Width
        dtOption_Form_Height = MyBase.Height

        ' Keeps the window inside the screen width. With dcWindows_Max_Width 1920, a left of 1800
        ' and a width of 400 give 2200, so left becomes 1520 and the right edge sits at 1920.
        If (dtHistory_Form_Etc_Left + MyBase.Width) > dcWindows_Max_Width Then
            dtOption_Form_Left = dcWindows_Max_Width - MyBase.Width

        Else

            dtOption_Form_Left = dtHistory_Form_Etc_Left

        End If

        ' The title ends with the process ID in brackets, for example
        ' History_Option_Watcher(1234).
        Me.Text = "History_Option_Watcher(" & dtProgram_Process_ID & ")"
        ' Runs while the status is still INIT, so the number controls it fills do not write back
        ' through their handlers. The check box and radio handlers have no such gate and write
        ' back the same value they were just given.
        Call History_Option_Registry_Initilaize()

        MyBase.Top = dtOption_Form_Top
        MyBase.Left = dtOption_Form_Left

        ' Owner drawing makes the tab control raise DrawItem for each tab header; the handler
        ' below does the painting.
        History_Option_TabControl.DrawMode = TabDrawMode.OwnerDrawFixed

        ' From here on, the ValueChanged handlers copy user edits into the shared fields.
        dtOption_Form_Status = "OPEN"

    End Sub

#Region "Event"

    ''' <summary>
    ''' Draws one tab header. The selected tab gets a black background and the others a dark gray
    ''' one, both with white text centred in the tab's bounds.
    ''' </summary>
    Private Sub History_Option_TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles History_Option_TabControl.DrawItem

        ' e.Index picks the tab being painted, and the text of its page is the label that gets
        ' drawn.
        Dim s As String = (DirectCast(sender, TabControl)).TabPages(e.Index).Text
        Dim bs As Brush, bf As Brush

        ' Selected is one flag within a combined state value, so it is masked out with And before
        ' comparing.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then

            'TAB 선택
            bs = Brushes.White
            bf = Brushes.Black

        Else

            'TAB 미선택
            bs = Brushes.White
            bf = Brushes.DarkGray

        End If

        ' StringFormat is disposable, so it is created for each draw inside Using; centring it
        ' both ways puts the label in the middle of e.Bounds.
        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center

            ' The background is filled first so the text is drawn on top of it.
            e.Graphics.FillRectangle(bf, e.Bounds)
            e.Graphics.DrawString(s, e.Font, bs, e.Bounds, sf)
        End Using

    End Sub

    ''' <summary>
    ''' Copies each stored option value into its control. Flags use 0 for off and 1 for on, and a
    ''' value outside the listed cases leaves the control as designed. Numbers are range-checked
    ''' first and replaced with a default when zero or outside the range; the replacement stays in
    ''' the shared field, so it is saved on close.
    ''' </summary>
    Private Sub History_Option_Registry_Initilaize()

        Dim dIndex As Integer

        dIndex = dtOption_Select_04

        Select Case dIndex

            Case 0

            Case 1

        End Select

        ' dtOption_Select_05, 06 and 07 each drive one message check box: 1 checks it and 0 clears
        ' it.
        dIndex = dtOption_Select_05

        Select Case dIndex

            Case 0

                History_Option_Message_Start_CheckBox.Checked = False

            Case 1

                History_Option_Message_Start_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_06

        Select Case dIndex

            Case 0

                History_Option_Message_Ended_CheckBox.Checked = False

            Case 1

                History_Option_Message_Ended_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_07

        Select Case dIndex

            Case 0

                History_Option_Message_Watcher_CheckBox.Checked = False

            Case 1

                History_Option_Message_Watcher_CheckBox.Checked = True

        End Select

        ' Zero becomes 5, and other values below 5 or above 50 become 10, so 0 gives 5, 3 gives 10
        ' and 50 stays 50. The result must also lie within the control's Minimum and Maximum, or
        ' setting Value throws.
        If dtOption_Select_09 = 0 Then
            dtOption_Select_09 = 5
        ElseIf dtOption_Select_09 < 5 Or dtOption_Select_09 > 50 Then
            dtOption_Select_09 = 10
        End If

        History_Option_History_Day_NumericUpDown.Value = dtOption_Select_09

        ' The buffer size is kept in 100 to 300. Zero and any value outside that range both become
        ' 100, so 350 gives 100.
        If dtOption_Select_10 = 0 Then
            dtOption_Select_10 = 100
        ElseIf dtOption_Select_10 < 100 Or dtOption_Select_10 > 300 Then
            dtOption_Select_10 = 100
        End If

        Hisstory_Option_History_Buff_NumericUpDown.Value = dtOption_Select_10

        ' The check time is kept in 10 to 120 with 60 as the default, so 5 gives 60 and 120 stays.
        If dtOption_Select_11 = 0 Then
            dtOption_Select_11 = 60
        ElseIf dtOption_Select_11 < 10 Or dtOption_Select_11 > 120 Then
            dtOption_Select_11 = 60
        End If

        Hisstory_Option_History_Check_Time_NumericUpDown.Value = dtOption_Select_11

        ' dtOption_Select_12 is kept in 5 to 20 with default 5; its control is filled further
        ' down, after the aggregate check box.
        If dtOption_Select_12 = 0 Then
            dtOption_Select_12 = 5
        ElseIf dtOption_Select_12 < 5 Or dtOption_Select_12 > 20 Then
            dtOption_Select_12 = 5
        End If

        ' 1 checks the aggregate box and 0 clears it.
        dIndex = dtOption_Select_16

        Select Case dIndex

            Case 0

                History_Option_Aggregate_CheckBox.Checked = False

            Case 1

                History_Option_Aggregate_CheckBox.Checked = True

        End Select

        Hisstory_Option_History_Check_File_NumericUpDown.Value = dtOption_Select_12

        ' Kept in 2 to 30. Zero and out-of-range values both become 5, while 2 stays 2.
        If dtOption_Select_20 = 0 Then
            dtOption_Select_20 = 5
        ElseIf dtOption_Select_20 < 2 Or dtOption_Select_20 > 30 Then
            dtOption_Select_20 = 5
        End If

        History_Option_Short_Message_NumericUpDown.Value = dtOption_Select_20

        ' 0 selects the left menu button and 1 the right; any other value leaves both as designed.
        dIndex = dtOption_Select_23

        Select Case dIndex

            Case 0

                History_Option_Menu_Left_RadioButton.Checked = True

            Case 1

                History_Option_Menu_Right_RadioButton.Checked = True

        End Select

        ' 0 picks the small index height and 1 the middle one.
        dIndex = dtOption_Select_24

        Select Case dIndex

            Case 0

                History_Option_Index_Hight_Mini_RadioButton.Checked = True

            Case 1

                History_Option_Index_Hight_Mdl_RadioButton.Checked = True

        End Select

        ' The three font size choices are stored as 0, 1 and 2.
        dIndex = dtOption_Select_25

        Select Case dIndex

            Case 0

                History_Option_Index_Font_90_RadioButton.Checked = True

            Case 1

                History_Option_Index_Font_95_RadioButton.Checked = True

            Case 2

                History_Option_Index_Font_100_RadioButton.Checked = True

        End Select

        ' Unlike the other radio groups, an unknown value here is reset to 0 and the S button is
        ' checked, so 7 becomes 0.
        dIndex = dtOption_Select_26

        Select Case dIndex

            Case 0

                History_Option_Filer_Beside_S_RadioButton.Checked = True
            Case 1

                History_Option_Filer_Beside_M_RadioButton.Checked = True
            Case 2

                History_Option_Filer_Beside_L_RadioButton.Checked = True

            Case Else

                dtOption_Select_26 = 0

                History_Option_Filer_Beside_S_RadioButton.Checked = True

        End Select

        ' 0 checks the filer button and 1 the view button; both handlers below keep
        ' dtOption_Select_27 in step.
        dIndex = dtOption_Select_27

        Select Case dIndex

            Case 0

                History_Option_History_Filer_RadioButton.Checked = True

            Case 1

                History_Option_History_View_RadioButton.Checked = True

        End Select

        ' dtOption_Select_31 to 33 each map 1 to checked and 0 to cleared.
        dIndex = dtOption_Select_31

        Select Case dIndex

            Case 0

                History_Option_OS_Root_CheckBox.Checked = False

            Case 1

                History_Option_OS_Root_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_32

        Select Case dIndex

            Case 0

                History_Option_Users_CheckBox.Checked = False

            Case 1

                History_Option_Users_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_33

        Select Case dIndex

            Case 0

                History_Option_Users_UserName_CheckBox.Checked = False

            Case 1

                History_Option_Users_UserName_CheckBox.Checked = True

        End Select


        ' The watcher timer is kept in 30 to 300 with default 60, so 20 gives 60.
        If dtOption_Select_38 = 0 Then
            dtOption_Select_38 = 60
        ElseIf dtOption_Select_38 < 30 Or dtOption_Select_38 > 300 Then
            dtOption_Select_38 = 60
        End If

        History_Option_Watcher_Timer_NumericUpDown.Value = dtOption_Select_38

        ' Kept in 5 to 60 with default 10, so 61 gives 10.
        If dtOption_Select_39 = 0 Then
            dtOption_Select_39 = 10
        ElseIf dtOption_Select_39 < 5 Or dtOption_Select_39 > 60 Then
            dtOption_Select_39 = 10
        End If

        History_Option_Lwft_Menu_NumericUpDown.Value = dtOption_Select_39

        dIndex = dtOption_Select_40

        Select Case dIndex

            Case 0

            Case 1

            Case 2

        End Select

        ' dtOption_Select_41 to 44 drive the folder update, make, delete and rename boxes, with 1
        ' meaning checked.
        dIndex = dtOption_Select_41

        Select Case dIndex

            Case 0

                History_Option_Folder_Update_CheckBox.Checked = False

            Case 1

                History_Option_Folder_Update_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_42

        Select Case dIndex

            Case 0

                History_Option_Folder_Make_CheckBox.Checked = False

            Case 1

                History_Option_Folder_Make_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_43

        Select Case dIndex

            Case 0

                History_Option_Folder_Delete_CheckBox.Checked = False

            Case 1

                History_Option_Folder_Delete_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_44

        Select Case dIndex

            Case 0

                History_Option_Folder_ReName_CheckBox.Checked = False

            Case 1

                History_Option_Folder_ReName_CheckBox.Checked = True

        End Select

        ' dtOption_Select_46 to 49 do the same for the file make, delete, rename and update boxes.
        dIndex = dtOption_Select_46

        Select Case dIndex

            Case 0

                History_Option_File_Make_CheckBox.Checked = False

            Case 1

                History_Option_File_Make_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_47

        Select Case dIndex

            Case 0

                History_Option_File_Delete_CheckBox.Checked = False

            Case 1

                History_Option_File_Delete_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_48

        Select Case dIndex

            Case 0

                History_Option_File_ReName_CheckBox.Checked = False

            Case 1

                History_Option_File_ReName_CheckBox.Checked = True

        End Select

        dIndex = dtOption_Select_49

        Select Case dIndex

            Case 0

                History_Option_File_Update_CheckBox.Checked = False

            Case 1

                History_Option_File_Update_CheckBox.Checked = True

        End Select

        ' 0 selects the all-files button and 1 the select button.
        dIndex = dtOption_Select_50

        Select Case dIndex

            Case 0

                History_Option_File_All_RadioButton.Checked = True

            Case 1

                History_Option_File_Select_RadioButton.Checked = True

        End Select

        ' This flag is read the other way round: 0 checks the recycle box and 1 clears it.
        dIndex = dtOption_Select_51

        Select Case dIndex

            Case 0

                History_Option_Folder_Recycle_CheckBox.Checked = True

            Case 1

                History_Option_Folder_Recycle_CheckBox.Checked = False

        End Select

        ' Also inverted, and any nonzero value clears the box, not only 1.
        dIndex = dtOption_Select_53

        If dIndex = 0 Then
            History_Option_Folder_History_CheckBox.Checked = True
        Else
            History_Option_Folder_History_CheckBox.Checked = False
        End If

        'Back Color

        dIndex = dtOption_Select_60

        ' dtOption_Select_60 picks one of six back colours, numbered 0 to 5, and checks its
        ' button. Any other value keeps whatever dtOption_Color_Form_Color already held.
        Select Case dIndex

            Case 0

                dtOption_Color_Form_Color = Color.Black
                History_Option_Back_RadioButton_7_Black.Checked = True

            Case 1

                dtOption_Color_Form_Color = Color.DimGray
                History_Option_Back_RadioButton_40_DimGray.Checked = True

            Case 2

                dtOption_Color_Form_Color = Color.Indigo
                History_Option_Back_RadioButton_49_Indigo.Checked = True

            Case 3

                dtOption_Color_Form_Color = Color.Navy
                History_Option_Back_RadioButton_88_Navy.Checked = True

            Case 4

                dtOption_Color_Form_Color = Color.Peru
                History_Option_Back_RadioButton_101_Peru.Checked = True

            Case 5

                dtOption_Color_Form_Color = Color.SlateGray
                History_Option_Back_RadioButton_118_SlateGray.Checked = True

        End Select

        ' The chosen colour is applied to the form and to tab pages 1, 2 and 4. The text colour
        ' comes from dtOption_Color_Form_Font unchanged.
        MyBase.ForeColor = dtOption_Color_Form_Font
        MyBase.BackColor = dtOption_Color_Form_Color

        History_Option_TabPage1.BackColor = dtOption_Color_Form_Color
        History_Option_TabPage2.BackColor = dtOption_Color_Form_Color
        History_Option_TabPage4.BackColor = dtOption_Color_Form_Color

        ' Zero means nothing was chosen, so image 5 of the control image list is shown. The five
        ' choice buttons are set to images 5 to 9 here.
        If dtOption_Select_61 = 0 Then
            dtOption_Select_61 = 5
        End If

        History_Option_Folder_Select_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_61)
        History_Option_Folder_Select_01_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(5)
        History_Option_Folder_Select_02_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(6)
        History_Option_Folder_Select_03_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(7)
        History_Option_Folder_Select_04_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(8)
        History_Option_Folder_Select_05_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(9)

        ' Zero falls back to image 26; the five delete choices show images 25 to 29.
        If dtOption_Select_62 = 0 Then
            dtOption_Select_62 = 26
        End If

        History_Option_Delete_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_62)
        History_Option_Delete_01_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(25)
        History_Option_Delete_02_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(26)
        History_Option_Delete_03_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(27)
        History_Option_Delete_04_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(28)
        History_Option_Delete_05_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(29)

        ' Zero falls back to image 31, while the five caution choices show images 15 to 19.
        If dtOption_Select_63 = 0 Then
            dtOption_Select_63 = 31
        End If

        History_Option_Caution_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_63)
        History_Option_Caution_01_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(15)
        History_Option_Caution_02_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(16)
        History_Option_Caution_03_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(17)
        History_Option_Caution_04_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(18)
        History_Option_Caution_05_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(19)

        If dtOption_Select_64 = 0 Then
            dtOption_Select_64 = 0
        End If

        ' Folder icons come from the folder image list, and the stored index is used as it is; the
        ' five choices show images 0 to 4.
        History_Option_Folder_Icon_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)
        History_Option_Folder_Icon_01_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(0)
        History_Option_Folder_Icon_02_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(1)
        History_Option_Folder_Icon_03_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(2)
        History_Option_Folder_Icon_04_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(3)
        History_Option_Folder_Icon_05_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(4)

    End Sub

    ''' <summary>
    ''' Saves the options through the registry module before closing, so the values set by the
    ''' handlers are stored. The status then goes back to INIT, which stops the number handlers from
    ''' writing while the form closes.
    ''' </summary>
    Private Sub History_Menu_Term_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Term_Button.Click

        Call History_Module_Registry_Process.History_Module_Registry_Sub_Registry_Save()

        dtOption_Form_Status = "INIT"

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Option_Menu_Close_CheckBox_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Each number handler copies the control's value into its shared field only while the form is
    ''' OPEN, so the values set during loading do not trigger it.
    ''' </summary>
    Private Sub History_Option_History_Day_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles History_Option_History_Day_NumericUpDown.ValueChanged

        If dtOption_Form_Status = "OPEN" Then

            dtOption_Select_09 = History_Option_History_Day_NumericUpDown.Value

        End If

    End Sub

    ''' <summary>
    ''' Besides storing the buffer size, this updates dtWatcher_List_Use_Max_Entry at once, so the
    ''' new size is in effect before any save.
    ''' </summary>
    Private Sub Hisstory_Option_History_Buff_NumericUpDown_ValueChanged_1(sender As Object, e As EventArgs) Handles Hisstory_Option_History_Buff_NumericUpDown.ValueChanged

        If dtOption_Form_Status = "OPEN" Then

            dtOption_Select_10 = Hisstory_Option_History_Buff_NumericUpDown.Value
            dtWatcher_List_Use_Max_Entry = dtOption_Select_10

        End If

    End Sub

    Private Sub Hisstory_Option_History_Check_Time_NumericUpDown_ValueChanged_1(sender As Object, e As EventArgs) Handles Hisstory_Option_History_Check_Time_NumericUpDown.ValueChanged

        If dtOption_Form_Status = "OPEN" Then

            dtOption_Select_11 = Hisstory_Option_History_Check_Time_NumericUpDown.Value

        End If

    End Sub
    Private Sub Hisstory_Option_History_Check_File_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Hisstory_Option_History_Check_File_NumericUpDown.ValueChanged

        If dtOption_Form_Status = "OPEN" Then

            dtOption_Select_12 = Hisstory_Option_History_Check_File_NumericUpDown.Value

        End If

    End Sub

    Private Sub History_Option_Short_Message_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles History_Option_Short_Message_NumericUpDown.ValueChanged

        If dtOption_Form_Status = "OPEN" Then

            dtOption_Select_20 = History_Option_Short_Message_NumericUpDown.Value

        End If

    End Sub

    Private Sub History_Option_Watcher_Timer_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles History_Option_Watcher_Timer_NumericUpDown.ValueChanged

        If dtOption_Form_Status = "OPEN" Then

            dtOption_Select_38 = History_Option_Watcher_Timer_NumericUpDown.Value

        End If

    End Sub

    Private Sub History_Option_Lwft_Menu_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles History_Option_Lwft_Menu_NumericUpDown.ValueChanged

        If dtOption_Form_Status = "OPEN" Then

            dtOption_Select_39 = History_Option_Lwft_Menu_NumericUpDown.Value

        End If

    End Sub

    ''' <summary>
    ''' The left and right menu buttons each write only when they become checked, so unchecking the
    ''' other button does not overwrite the value.
    ''' </summary>
    Private Sub History_Option_Menu_Left_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Menu_Left_RadioButton.CheckedChanged

        Select Case History_Option_Menu_Left_RadioButton.Checked

            Case True
                dtOption_Select_23 = 0

        End Select

    End Sub

    Private Sub History_Option_Menu_Right_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Menu_Right_RadioButton.CheckedChanged

        Select Case History_Option_Menu_Right_RadioButton.Checked

            Case True
                dtOption_Select_23 = 1

        End Select

    End Sub

    ''' <summary>
    ''' The check box handlers have no OPEN gate and also run during loading, writing back the value
    ''' the box was just set from.
    ''' </summary>
    Private Sub History_Option_Message_Start_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Message_Start_CheckBox.CheckedChanged

        Select Case History_Option_Message_Start_CheckBox.Checked

            Case True

                dtOption_Select_05 = 1

            Case False

                dtOption_Select_05 = 0

        End Select

    End Sub

    Private Sub History_Option_Message_Ended_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Message_Ended_CheckBox.CheckedChanged

        Select Case History_Option_Message_Ended_CheckBox.Checked

            Case True

                dtOption_Select_06 = 1

            Case False

                dtOption_Select_06 = 0

        End Select

    End Sub

    Private Sub History_Option_Message_Watcher_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Message_Watcher_CheckBox.CheckedChanged

        Select Case History_Option_Message_Watcher_CheckBox.Checked

            Case True

                dtOption_Select_07 = 1

            Case False

                dtOption_Select_07 = 0

        End Select


    End Sub


    ''' <summary>
    ''' Filer and view both write on check and on uncheck with opposite values, so whichever of the
    ''' two events comes last, the field agrees with the checked button.
    ''' </summary>
    Private Sub History_Option_History_Filer_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_History_Filer_RadioButton.CheckedChanged

        Select Case History_Option_History_Filer_RadioButton.Checked

            Case True
                dtOption_Select_27 = 0

            Case False
                dtOption_Select_27 = 1

        End Select

    End Sub

    Private Sub History_Option_History_View_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_History_View_RadioButton.CheckedChanged

        Select Case History_Option_History_View_RadioButton.Checked

            Case True
                dtOption_Select_27 = 1

            Case False
                dtOption_Select_27 = 0

        End Select

    End Sub

    Private Sub History_Option_OS_Root_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_OS_Root_CheckBox.CheckedChanged

        Select Case History_Option_OS_Root_CheckBox.Checked

            Case True
                dtOption_Select_31 = 1

            Case False
                dtOption_Select_31 = 0

        End Select

    End Sub

    Private Sub History_Option_Users_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Users_CheckBox.CheckedChanged

        Select Case History_Option_Users_CheckBox.Checked

            Case True
                dtOption_Select_32 = 1

            Case False
                dtOption_Select_32 = 0

        End Select

    End Sub

    Private Sub History_Option_Users_UserName_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Users_UserName_CheckBox.CheckedChanged

        Select Case History_Option_Users_UserName_CheckBox.Checked

            Case True
                dtOption_Select_33 = 1

            Case False
                dtOption_Select_33 = 0

        End Select

    End Sub

    ''' <summary>
    ''' The folder flags follow the usual pattern, checked storing 1 and cleared 0;
    ''' dtOption_Select_41 is set by the update box further down.
    ''' </summary>
    Private Sub History_Option_Folder_Make_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Folder_Make_CheckBox.CheckedChanged

        Select Case History_Option_Folder_Make_CheckBox.Checked

            Case True
                dtOption_Select_42 = 1

            Case False
                dtOption_Select_42 = 0

        End Select

    End Sub

    Private Sub History_Option_Folder_Delete_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Folder_Delete_CheckBox.CheckedChanged

        Select Case History_Option_Folder_Delete_CheckBox.Checked

            Case True
                dtOption_Select_43 = 1

            Case False
                dtOption_Select_43 = 0

        End Select

    End Sub

    Private Sub History_Option_Folder_ReName_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Folder_ReName_CheckBox.CheckedChanged

        Select Case History_Option_Folder_ReName_CheckBox.Checked

            Case True
                dtOption_Select_44 = 1

            Case False
                dtOption_Select_44 = 0

        End Select

    End Sub

    Private Sub History_Option_Folder_Update_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_Folder_Update_CheckBox.CheckedChanged

        Select Case History_Option_Folder_Update_CheckBox.Checked

            Case True
                dtOption_Select_41 = 1

            Case False
                dtOption_Select_41 = 0

        End Select

    End Sub


    ''' <summary>
    ''' The file flags 46 to 49 follow the same 1 and 0 pattern.
    ''' </summary>
    Private Sub History_Option_File_Make_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_File_Make_CheckBox.CheckedChanged

        Select Case History_Option_File_Make_CheckBox.Checked

            Case True
                dtOption_Select_46 = 1

            Case False
                dtOption_Select_46 = 0

        End Select

    End Sub

    Private Sub History_Option_File_Delete_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_File_Delete_CheckBox.CheckedChanged

        Select Case History_Option_File_Delete_CheckBox.Checked

            Case True
                dtOption_Select_47 = 1

            Case False
                dtOption_Select_47 = 0

        End Select


    End Sub

    Private Sub History_Option_File_ReName_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_File_ReName_CheckBox.CheckedChanged

        Select Case History_Option_File_ReName_CheckBox.Checked

            Case True
                dtOption_Select_48 = 1

            Case False
                dtOption_Select_48 = 0

        End Select

    End Sub

    Private Sub History_Option_File_Update_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_File_Update_CheckBox.CheckedChanged

        Select Case History_Option_File_Update_CheckBox.Checked

            Case True
                dtOption_Select_49 = 1

            Case False
                dtOption_Select_49 = 0

        End Select

    End Sub

    ''' <summary>
    ''' Like the menu pair, the file select pair writes only when a button becomes checked: select
    ''' stores 1 and all stores 0.
    ''' </summary>
    Private Sub History_Option_File_Select_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_File_Select_RadioButton.CheckedChanged

        Select Case History_Option_File_Select_RadioButton.Checked

            Case True
                dtOption_Select_50 = 1

        End Select

    End Sub

    Private Sub History_Option_File_All_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Option_File_All_RadioButton.CheckedChanged

        Select Case History_Option_File_All_RadioButton.Checked

            Case True
                dtOption_Select_50 = 0

        End Select

    End Sub

#End Region

End Class
