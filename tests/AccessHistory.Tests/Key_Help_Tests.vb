Imports Access_History_Key_Help

''' <summary>The key help window (001) through its own handlers.</summary>
Public Class Key_Help_Tests

    <Fact>
    Public Sub Start_Opens_At_The_Right_Edge_With_Four_Filled_Tabs()
        Using form As New Access_History_Key_Form()
            form.Show()
            Dim area = Screen.PrimaryScreen.WorkingArea
            ' The left edge is the working area's width minus the form's width, so the window sits
            ' against the right side. The top leaves 48 pixels between the form's bottom and the
            ' working area's bottom.
            Assert.Equal(area.Width - form.Width, form.Left)
            Assert.Equal(area.Height - (form.Height + 48), form.Top)
            ' Every tab page must carry both strings among its labels' texts. The texts are joined
            ' by line feeds so that one Contains covers all the labels of a page.
            For Each page As TabPage In form.TabControl1.TabPages
                Dim texts = String.Join(vbLf, page.Controls.OfType(Of Label).Select(Function(l) l.Text))
                Assert.Contains("(ショートカット)", texts)
                Assert.Contains("[Alt＋1]", texts)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Tray_Button_Hides_And_Tray_Click_Brings_It_Back()
        Using form As New Access_History_Key_Form()
            form.Show()
            form.History_Help_Key_Form_Taskber_Button.PerformClick()
            Assert.False(form.Visible)
            ' The tray click handler is private, so it is called by name. It must show the form
            ' again at the stored dtHelp_Key_Form_Left and dtHelp_Key_Form_Top.
            Run_Handler(form, "Friend_Help_Key_NotifyIcon_Click", form, EventArgs.Empty)
            Assert.True(form.Visible)
            Assert.Equal(New Point(form.dtHelp_Key_Form_Left, form.dtHelp_Key_Form_Top), form.Location)
        End Using
    End Sub

    <Fact>
    Public Sub Mini_Shrinks_To_The_Bottom_Right_Bar_And_Max_Restores()
        Using form As New Access_History_Key_Form()
            form.Show()
            Dim saved = form.Bounds
            form.History_Help_Key_Form_Mini_Button.PerformClick()
            Dim area = Screen.PrimaryScreen.WorkingArea
            ' The bar is 290 by 48 pixels. Its top at the area's height minus 96 puts its bottom
            ' 48 pixels above the area's bottom, the same gap the start position keeps.
            Assert.Equal(New Rectangle(area.Width - 290, area.Height - 96, 290, 48), form.Bounds)
            form.History_Help_Key_Form_Max_Button.PerformClick()
            Assert.Equal(saved, form.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub Dragging_The_Header_Moves_The_Window()
        Using form As New Access_History_Key_Form()
            form.Show()
            Dim before = form.Location
            ' A press at (50, 10) and a move to (30, 25) give a shift of -20 across and +15 down,
            ' and the window must follow it.
            Run_Handler(form, "Friend_Help_Key_Form_MouseDown", form, New MouseEventArgs(MouseButtons.Left, 1, 50, 10, 0))
            Run_Handler(form, "Friend_Help_Key_Form_MouseMove", form, New MouseEventArgs(MouseButtons.Left, 0, 30, 25, 0))
            Assert.Equal(New Point(before.X - 20, before.Y + 15), form.Location)
        End Using
    End Sub

    <Fact>
    Public Sub Close_Ends_The_Window()
        ' There is no Using here because the close button itself must dispose of the form, which
        ' IsDisposed checks.
        Dim form As New Access_History_Key_Form()
        form.Show()
        form.History_Help_Key_Form_Close_Button.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
