''' <summary>
''' A borderless, always-on-top shortcut-key help window that sits at the bottom-right of the
''' primary screen's working area. At load it exits if another copy is already running, then stores
''' its full-size position and size in the dtHelp_Key_Form fields. The Mini, tray-icon and Max
''' handlers read those fields back, and dtHelp_Key_After_Mode decides whether a restore also moves
''' the window back to its saved spot. MouseDown records a grab point that MouseMove uses to drag
''' the window by its body, header or plain button.
''' </summary>
Public Class Access_History_Key_Form


#Region "従属フォーム宣言"

#End Region

#Region "共有フォームレベル変数宣言"

    Public dcWindows_Maximized_Height As Integer 'プライマリースクリーンの最大の高さピクセル
    Public dcWindows_Maximized_Width As Integer  'プライマリースクリーンの最大の幅ピクセル
    ''' <summary>
    ''' At load these limits are set equal to the working-area sizes above, and the placement code
    ''' reads them instead of the Maximized values.
    ''' </summary>
    Public dcWindows_Max_Height As Integer       '最大の高さ制限
    Public dcWindows_Max_Width As Integer        '最大の幅制限

    Public dtHelp_Key_Form_Top As Integer
    Public dtHelp_Key_Form_Left As Integer
    Public dtHelp_Key_Form_Height As Integer
    Public dtHelp_Key_Form_Width As Integer

    Public dtHelp_Key_Form_Mini_Top As Integer
    Public dtHelp_Key_Form_Mini_Left As Integer
    Public dtHelp_Key_Form_Mini_Height As Integer = 48
    Public dtHelp_Key_Form_Mini_Width As Integer = 290
    Public dtHelp_Key_After_Mode As Char
    Public dtHelp_Key_Ver As String = "02-00"
    Public dtmousePoint As Point

#End Region

#Region "アプリケーション定数宣言"

#End Region

#Region "Form関連イベント記述"
#Region "Form読込イベント記述"

    Private Sub Friend_Help_Key_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtPrcTime As Date = DateTime.Now
        '重複起動チェック
        Dim current As System.Diagnostics.Process =
            System.Diagnostics.Process.GetCurrentProcess()
        ' The list includes the current process, so a length above one means another process with
        ' this name is already running.
        Dim dtProcess() As Process = System.Diagnostics.Process.GetProcessesByName(current.ProcessName)
        If dtProcess.Length > 1 Then
            Application.Exit()
            Exit Sub
        End If

        '現在のプライマリー・モニタのサイズ値の取得を行っています。
        'プライマリースクリーンの作業領域サイズの値を全て取得
        Dim rectScreen As Rectangle = Screen.PrimaryScreen.WorkingArea

        dcWindows_Maximized_Height = rectScreen.Height   '最大の高さピクセル値座標 +値
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = rectScreen.Width    '最大の幅ピクセル値座標　+値
        dcWindows_Max_Width = dcWindows_Maximized_Width

#Region "キーヘルプフォーム関連現在フォームの基本情報保存"
        ' Places the form 48 pixels above the bottom of the working area, flush right; e.g. a
        ' 1040-high area and a 400-high form give 1040 - 448 = 592, and a 1920-wide area with a
        ' 300-wide form gives 1620.
        dtHelp_Key_Form_Top = dcWindows_Max_Height - (Me.Height + 48)
        dtHelp_Key_Form_Left = dcWindows_Max_Width - Me.Width
        dtHelp_Key_Form_Height = Me.Height
        dtHelp_Key_Form_Width = Me.Width

#End Region
        Me.Top = dtHelp_Key_Form_Top
        Me.Left = dtHelp_Key_Form_Left
        History_Help_Key_HDR_Button.Text = "＜Access History " + dtHelp_Key_Ver + " ショートカットキーヘルプ＞"
        Me.FormBorderStyle = FormBorderStyle.None          ' Windows標準の枠を持たない
        dtHelp_Key_After_Mode = "N"
        Friend_Help_Key_NotifyIcon.Visible = True   'タスクトレイの表示 True=する
        Me.TopMost = True
    End Sub
#End Region
#End Region

    Private Sub Friend_Help_Key_Form_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown, History_Help_Key_Form_Non_Button.MouseDown, History_Help_Key_HDR_Button.MouseDown
        ' A bitwise test, so the drag still starts when other buttons are held along with the left
        ' one.
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            dtmousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Friend_Help_Key_Form_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove, History_Help_Key_Form_Non_Button.MouseMove, History_Help_Key_HDR_Button.MouseMove
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            ' e is relative to the control under the cursor, so moving the form by the distance
            ' from the grab point keeps the cursor over the same spot while dragging.
            Me.Left += e.X - dtmousePoint.X
            Me.Top += e.Y - dtmousePoint.Y
        End If
    End Sub
    Private Sub Friend_Help_Key_Form_Close_Button_Click(sender As Object, e As EventArgs) Handles History_Help_Key_Form_Close_Button.Click
        ' The tray icon is disposed before the form closes so it does not stay behind in the tray.
        Friend_Help_Key_NotifyIcon.Dispose()
        Me.Visible = False
        Me.Close()
        Me.Dispose()
        Exit Sub
    End Sub

    Private Sub Friend_Help_Key_Form_Non_Button_Click(sender As Object, e As EventArgs) Handles History_Help_Key_Form_Non_Button.Click
        Exit Sub
    End Sub

    ''' <summary>
    ''' Hides the window but keeps the tray icon visible, so a tray click can bring it back.
    ''' </summary>
    Private Sub Friend_Help_Key_Form_Taskber_Button_Click_1(sender As Object, e As EventArgs) Handles History_Help_Key_Form_Taskber_Button.Click
        Friend_Help_Key_NotifyIcon.Visible = True   'タスクトレイの表示 True=する
        Me.Visible = False
    End Sub

    Private Sub Friend_Help_Key_Form_Mini_Button_Click(sender As Object, e As EventArgs) Handles History_Help_Key_Form_Mini_Button.Click
        Me.FormBorderStyle = FormBorderStyle.None          ' Windows標準の枠を持たない
        Me.Height = 48
        Me.Width = dtHelp_Key_Form_Mini_Width
        Me.Left = dtHelp_Key_Form_Left
        ' Collapses to a 48-pixel strip 96 pixels above the bottom, right-aligned; e.g. 1040 - 96
        ' = 944.
        Me.Top = dcWindows_Max_Height - 96
        Me.Left = dcWindows_Max_Width - Me.Width
        dtHelp_Key_After_Mode = "N"
        Me.TopMost = False
    End Sub

    Private Sub Friend_Help_Key_NotifyIcon_Click(sender As Object, e As EventArgs) Handles Friend_Help_Key_NotifyIcon.Click

        ' Mode "A" restores only the size and keeps the current position; any other mode also
        ' moves the window back to the saved load position.
        If dtHelp_Key_After_Mode = "A" Then
            Me.FormBorderStyle = FormBorderStyle.None          ' Windows標準の枠を持たない
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
        Else
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
            Me.Top = dtHelp_Key_Form_Top
            Me.Left = dtHelp_Key_Form_Left
        End If
        Friend_Help_Key_NotifyIcon.Visible = True   'タスクトレイの表示 True=する
        Me.Visible = True
    End Sub

    Private Sub Friend_Help_Key_Form_Max_Button_Click_1(sender As Object, e As EventArgs) Handles History_Help_Key_Form_Max_Button.Click
        ' Uses the same restore rules as the tray-icon click, so both paths bring the window back
        ' the same way.
        If dtHelp_Key_After_Mode = "A" Then
            Me.FormBorderStyle = FormBorderStyle.None          ' Windows標準の枠を持たない
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
        Else
            Me.Width = dtHelp_Key_Form_Width
            Me.Height = dtHelp_Key_Form_Height
            Me.Top = dtHelp_Key_Form_Top
            Me.Left = dtHelp_Key_Form_Left
        End If
        Friend_Help_Key_NotifyIcon.Visible = True   'タスクトレイの表示 True=する
        Me.Visible = True
    End Sub
End Class
