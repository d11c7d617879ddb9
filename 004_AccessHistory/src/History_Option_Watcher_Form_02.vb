' Handles the option form's controls by turning each checkbox change, radio button selection and
' icon button click into a numeric code in a dtOption_Select_ field. Colour, icon and filer width
' choices also write a second field. Checkbox handlers write one of two codes on every change.
' Radio button handlers write only when their own button becomes checked, so a group's field holds
' the code of the button selected last. Colour handlers repaint the form and three tab pages at
' once. Icon handlers use the code as an index into an image list on History_Form, show that image
' on a preview button, and keep it in a dtControl_Icon_ field.
Partial Public Class History_Option_Watcher_Form
    Inherits System.Windows.Forms.Form

#Region "Folder_Deal"

    '----------------------------------------------------------------------------
    'Folder_Recycle
    '----------------------------------------------------------------------------
    Private Sub History_Option_Folder_Recycle_CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Recycle_CheckBox.CheckedChanged

        ' Checked maps to 0 and unchecked to 1, the reverse of the Aggregate checkbox at the end,
        ' so any reader of dtOption_Select_51 must treat 0 as the ticked state. Setting Checked
        ' from code to a different value also raises CheckedChanged, so that rewrites this field
        ' too.
        If History_Option_Folder_Recycle_CheckBox.Checked = True Then

            dtOption_Select_51 = 0

        Else

            dtOption_Select_51 = 1

        End If

    End Sub

    '----------------------------------------------------------------------------
    'History_Recycle
    '----------------------------------------------------------------------------
    Private Sub History_Option_Folder_History_CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Folder_History_CheckBox.CheckedChanged

        ' Same inverted mapping as the recycle box: ticked gives dtOption_Select_53 = 0 and
        ' unticked gives 1.
        If History_Option_Folder_History_CheckBox.Checked = True Then

            dtOption_Select_53 = 0

        Else

            dtOption_Select_53 = 1

        End If

    End Sub

#End Region

#Region "Index_Deal"

    '----------------------------------------------------------------------------
    'Font
    '----------------------------------------------------------------------------
    Private Sub History_Option_Index_Font_90_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Index_Font_90_RadioButton.CheckedChanged

        ' CheckedChanged is raised both when this button becomes checked and when it is cleared.
        ' The Checked test lets only the newly selected button write. For example, moving from 90
        ' to 95 runs both handlers, the 90 handler does nothing, and dtOption_Select_25 ends as 1.
        If History_Option_Index_Font_90_RadioButton.Checked = True Then

            dtOption_Select_25 = 0

        End If

    End Sub

    ''' <summary>
    ''' Font codes run 0, 1, 2 for the 90, 95 and 100 buttons. The stored value is the button's
    ''' position in the group, not the number in its name.
    ''' </summary>
    Private Sub History_Option_Index_Font_95_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Index_Font_95_RadioButton.CheckedChanged

        If History_Option_Index_Font_95_RadioButton.Checked = True Then

            dtOption_Select_25 = 1

        End If

    End Sub

    ''' <summary>
    ''' Highest font code, so these handlers only ever write 0 to 2 into dtOption_Select_25.
    ''' </summary>
    Private Sub History_Option_Index_Font_100_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Index_Font_100_RadioButton.CheckedChanged

        If History_Option_Index_Font_100_RadioButton.Checked = True Then

            dtOption_Select_25 = 2

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Height
    '----------------------------------------------------------------------------
    Private Sub History_Option_Index_Hight_Mini_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Index_Hight_Mini_RadioButton.CheckedChanged

        ' The height group has just two codes, 0 for Mini and 1 for Mdl. It follows the same
        ' checked-only rule, so clearing a button leaves the field alone.
        If History_Option_Index_Hight_Mini_RadioButton.Checked = True Then

            dtOption_Select_24 = 0

        End If

    End Sub

    ''' <summary>
    ''' Mdl gives 1; a code above 1 never comes from these two handlers.
    ''' </summary>
    Private Sub History_Option_Index_Hight_Mdl_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Index_Hight_Mdl_RadioButton.CheckedChanged

        If History_Option_Index_Hight_Mdl_RadioButton.Checked = True Then

            dtOption_Select_24 = 1

        End If

    End Sub

#End Region

#Region "Back_Color"

    '----------------------------------------------------------------------------
    'Back_RadioButton_7_Black
    '----------------------------------------------------------------------------
    Private Sub History_Option_Back_RadioButton_7_Black_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Back_RadioButton_7_Black.CheckedChanged

        ' Every colour handler does three steps in this order. It stores the code in
        ' dtOption_Select_60, stores the Color in dtOption_Color_Form_Color, then paints from that
        ' field. Codes follow the button order in this region, 0 for Black through 5 for
        ' SlateGray, not the numbers in the button names.
        If History_Option_Back_RadioButton_7_Black.Checked = True Then

            dtOption_Select_60 = 0

            ' The field is set before painting because the four assignments below read it rather
            ' than the constant. Changing the colour here is enough to repaint all four surfaces
            ' consistently.
            dtOption_Color_Form_Color = System.Drawing.Color.Black

            ' Only the form and TabPage1, TabPage2 and TabPage4 are painted. A child control with
            ' no BackColor of its own follows its parent's colour, while one with an explicit
            ' BackColor keeps it.
            Me.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage1.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage2.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage4.BackColor = dtOption_Color_Form_Color

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Back_RadioButton_40_DimGray
    '----------------------------------------------------------------------------
    Private Sub History_Option_Back_RadioButton_40_DimGray_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Back_RadioButton_40_DimGray.CheckedChanged

        ' DimGray stores code 1. The body otherwise matches the Black handler, so a change to
        ' which surfaces get painted has to be repeated in all six colour handlers.
        If History_Option_Back_RadioButton_40_DimGray.Checked = True Then

            dtOption_Select_60 = 1

            dtOption_Color_Form_Color = System.Drawing.Color.DimGray

            Me.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage1.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage2.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage4.BackColor = dtOption_Color_Form_Color

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Back_RadioButton_49_Indigo
    '----------------------------------------------------------------------------
    Private Sub History_Option_Back_RadioButton_49_Indigo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Back_RadioButton_49_Indigo.CheckedChanged

        ' Indigo stores code 2 and paints the same four surfaces.
        If History_Option_Back_RadioButton_49_Indigo.Checked = True Then

            dtOption_Select_60 = 2

            dtOption_Color_Form_Color = System.Drawing.Color.Indigo

            Me.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage1.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage2.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage4.BackColor = dtOption_Color_Form_Color

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Back_RadioButton_88_Navy
    '----------------------------------------------------------------------------
    Private Sub History_Option_Back_RadioButton_88_Navy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Back_RadioButton_88_Navy.CheckedChanged

        ' Navy stores code 3.
        If History_Option_Back_RadioButton_88_Navy.Checked = True Then

            dtOption_Select_60 = 3

            dtOption_Color_Form_Color = System.Drawing.Color.Navy

            Me.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage1.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage2.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage4.BackColor = dtOption_Color_Form_Color

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Back_RadioButton_101_Peru
    '----------------------------------------------------------------------------
    Private Sub History_Option_Back_RadioButton_101_Peru_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Back_RadioButton_101_Peru.CheckedChanged

        ' Peru stores code 4.
        If History_Option_Back_RadioButton_101_Peru.Checked = True Then

            dtOption_Select_60 = 4

            dtOption_Color_Form_Color = System.Drawing.Color.Peru

            Me.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage1.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage2.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage4.BackColor = dtOption_Color_Form_Color

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Back_RadioButton_118_SlateGray
    '----------------------------------------------------------------------------
    Private Sub History_Option_Back_RadioButton_118_SlateGray_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Back_RadioButton_118_SlateGray.CheckedChanged

        ' SlateGray stores the last code, 5. With six buttons, dtOption_Select_60 receives only 0
        ' to 5 from these handlers.
        If History_Option_Back_RadioButton_118_SlateGray.Checked = True Then

            dtOption_Select_60 = 5

            dtOption_Color_Form_Color = System.Drawing.Color.SlateGray

            Me.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage1.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage2.BackColor = dtOption_Color_Form_Color
            History_Option_TabPage4.BackColor = dtOption_Color_Form_Color

        End If

    End Sub

#End Region

#Region "Picture_Select"

    '----------------------------------------------------------------------------
    'Folder_Icon   History_Option_Folder_Icon_Button
    '----------------------------------------------------------------------------
    Private Sub History_Option_Folder_Icon_01_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Icon_01_Button.Click

        ' Folder icon buttons 01 to 05 store codes 0 to 4, used directly as indices into
        ' History_Form.History_Folder_ImageList. The code is assigned first because both lookups
        ' below read it.
        dtOption_Select_64 = 0

        ' The preview button shows the chosen image, and dtControl_Icon_Folder receives the image
        ' at the same index. Images(i) throws ArgumentOutOfRangeException when the list holds
        ' fewer than i + 1 images; button 05 with code 4 needs at least five.
        History_Option_Folder_Icon_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

        dtControl_Icon_Folder = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

    End Sub

    ''' <summary>
    ''' Button 02 stores code 1, the second image in the folder list.
    ''' </summary>
    Private Sub History_Option_Folder_Icon_02_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Icon_02_Button.Click

        dtOption_Select_64 = 1

        History_Option_Folder_Icon_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

        dtControl_Icon_Folder = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

    End Sub

    Private Sub History_Option_Folder_Icon_03_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Icon_03_Button.Click

        dtOption_Select_64 = 2

        History_Option_Folder_Icon_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

        dtControl_Icon_Folder = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

    End Sub

    ''' <summary>
    ''' Button 04 stores code 3.
    ''' </summary>
    Private Sub History_Option_Folder_Icon_04_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Icon_04_Button.Click

        dtOption_Select_64 = 3

        History_Option_Folder_Icon_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

        dtControl_Icon_Folder = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

    End Sub

    ''' <summary>
    ''' Button 05 stores code 4, the highest folder index these handlers use.
    ''' </summary>
    Private Sub History_Option_Folder_Icon_05_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Icon_05_Button.Click

        dtOption_Select_64 = 4

        History_Option_Folder_Icon_Button.BackgroundImage = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

        dtControl_Icon_Folder = History_Form.History_Folder_ImageList.Images(dtOption_Select_64)

    End Sub

    '----------------------------------------------------------------------------
    'Folder_Select    History_Option_Folder_Select_Button
    '----------------------------------------------------------------------------
    Private Sub History_Option_Folder_Select_01_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Select_01_Button.Click

        ' Check icons come from History_Control_ImageList, not the folder list, and start at index
        ' 5. Buttons 01 to 05 give codes 5 to 9, so the stored code is the list index itself, not
        ' the button number minus one.
        dtOption_Select_61 = 5

        History_Option_Folder_Select_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

        ' dtControl_Icon_Check receives the same image the preview button shows. Button 05 reads
        ' index 9, so the control list needs at least ten images.
        dtControl_Icon_Check = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

    End Sub

    Private Sub History_Option_Folder_Select_02_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Select_02_Button.Click

        dtOption_Select_61 = 6

        History_Option_Folder_Select_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

        dtControl_Icon_Check = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

    End Sub

    ''' <summary>
    ''' Button 03 stores 7, the middle of the 5 to 9 block.
    ''' </summary>
    Private Sub History_Option_Folder_Select_03_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Select_03_Button.Click

        dtOption_Select_61 = 7

        History_Option_Folder_Select_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

        dtControl_Icon_Check = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

    End Sub

    Private Sub History_Option_Folder_Select_04_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Select_04_Button.Click

        dtOption_Select_61 = 8

        History_Option_Folder_Select_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

        dtControl_Icon_Check = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

    End Sub

    ''' <summary>
    ''' Button 05 stores 9, the top of the check block.
    ''' </summary>
    Private Sub History_Option_Folder_Select_05_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Folder_Select_05_Button.Click

        dtOption_Select_61 = 9

        History_Option_Folder_Select_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

        dtControl_Icon_Check = History_Form.History_Control_ImageList.Images(dtOption_Select_61)

    End Sub

    '----------------------------------------------------------------------------
    'Folder_Caution    History_Option_Caution_Button
    '----------------------------------------------------------------------------
    Private Sub History_Option_Caution_01_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Caution_01_Button.Click

        ' Caution buttons use the block 15 to 19 of the same control list, with button 01 giving
        ' 15. The chosen image is kept in dtControl_Icon_Hold.
        dtOption_Select_63 = 15

        History_Option_Caution_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

        ' The lookup repeats the index used for the preview button, so the preview and
        ' dtControl_Icon_Hold always come from the same slot.
        dtControl_Icon_Hold = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

    End Sub

    Private Sub History_Option_Caution_02_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Caution_02_Button.Click

        dtOption_Select_63 = 16

        History_Option_Caution_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

        dtControl_Icon_Hold = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

    End Sub

    ''' <summary>
    ''' Button 03 stores 17.
    ''' </summary>
    Private Sub History_Option_Caution_03_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Caution_03_Button.Click

        dtOption_Select_63 = 17

        History_Option_Caution_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

        dtControl_Icon_Hold = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

    End Sub

    Private Sub History_Option_Caution_04_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Caution_04_Button.Click

        dtOption_Select_63 = 18

        History_Option_Caution_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

        dtControl_Icon_Hold = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

    End Sub

    Private Sub History_Option_Caution_05_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Caution_05_Button.Click

        ' Button 05 stores 19, so the control list must hold at least twenty images for this
        ' button.
        dtOption_Select_63 = 19

        History_Option_Caution_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

        dtControl_Icon_Hold = History_Form.History_Control_ImageList.Images(dtOption_Select_63)

    End Sub

    '----------------------------------------------------------------------------
    'Folder_Delete    History_Option_Delete_Button
    '----------------------------------------------------------------------------
    Private Sub History_Option_Delete_01_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Delete_01_Button.Click

        ' Delete buttons use the block 25 to 29, with button 01 giving 25, and the image goes to
        ' dtControl_Icon_Delete. The four icon groups keep their codes in separate fields,
        ' dtOption_Select_64, 61, 63 and 62.
        dtOption_Select_62 = 25

        History_Option_Delete_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

        dtControl_Icon_Delete = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

    End Sub

    Private Sub History_Option_Delete_02_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Delete_02_Button.Click

        dtOption_Select_62 = 26

        History_Option_Delete_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

        dtControl_Icon_Delete = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

    End Sub

    Private Sub History_Option_Delete_03_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Delete_03_Button.Click

        ' Button 03 stores 27.
        dtOption_Select_62 = 27

        History_Option_Delete_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

        dtControl_Icon_Delete = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

    End Sub

    Private Sub History_Option_Delete_04_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Delete_04_Button.Click

        dtOption_Select_62 = 28

        History_Option_Delete_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

        dtControl_Icon_Delete = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

    End Sub

    Private Sub History_Option_Delete_05_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Option_Delete_05_Button.Click

        ' Button 05 stores 29, so the control list needs at least thirty images. A shorter list
        ' makes this click throw before either assignment takes effect.
        dtOption_Select_62 = 29

        History_Option_Delete_Button.BackgroundImage = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

        dtControl_Icon_Delete = History_Form.History_Control_ImageList.Images(dtOption_Select_62)

    End Sub

#End Region

#Region "Filer_Deal"

    '----------------------------------------------------------------------------
    'Filer_Small
    '----------------------------------------------------------------------------
    Private Sub History_Option_Filer_Beside_S_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Filer_Beside_S_RadioButton.CheckedChanged

        ' Each filer size pairs a code in dtOption_Select_26 with a value in
        ' dtHistory_Menu_Form_Width. The widths step by 100, so code n gives 769 + 100 × n; for
        ' example, code 2 gives 969.
        If History_Option_Filer_Beside_S_RadioButton.Checked = True Then

            dtOption_Select_26 = 0

            ' Only the stored value changes here; this handler resizes no form.
            dtHistory_Menu_Form_Width = 769

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Filer_Middel
    '----------------------------------------------------------------------------
    Private Sub History_Option_Filer_Beside_M_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Filer_Beside_M_RadioButton.CheckedChanged

        ' The middle size stores code 1 with width 869. It writes only when checked, so the
        ' cleared button in the group cannot undo it.
        If History_Option_Filer_Beside_M_RadioButton.Checked = True Then

            dtOption_Select_26 = 1

            dtHistory_Menu_Form_Width = 869

        End If

    End Sub

    '----------------------------------------------------------------------------
    'Filer_Large
    '----------------------------------------------------------------------------
    Private Sub History_Option_Filer_Beside_L_RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Filer_Beside_L_RadioButton.CheckedChanged

        ' The large size stores code 2 with width 969, the widest value these handlers set.
        If History_Option_Filer_Beside_L_RadioButton.Checked = True Then

            dtOption_Select_26 = 2

            dtHistory_Menu_Form_Width = 969

        End If

    End Sub

#End Region

#Region "Aggregate"

    '----------------------------------------------------------------------------
    'Aggregate_Print
    '----------------------------------------------------------------------------
    Private Sub History_Option_Aggregate_CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Option_Aggregate_CheckBox.CheckedChanged

        ' Unlike the two folder checkboxes, this one maps ticked to 1 and unticked to 0, so
        ' dtOption_Select_16 reads as a plain on flag.
        If History_Option_Aggregate_CheckBox.Checked = True Then

            dtOption_Select_16 = 1

        Else

            ' Cleared gives 0. The field is rewritten on every change, so it always matches the
            ' box's last state.
            dtOption_Select_16 = 0

        End If

    End Sub
#End Region

End Class
