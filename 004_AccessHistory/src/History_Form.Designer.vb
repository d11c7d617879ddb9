<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Form))
        Me.History_Prog_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Control_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Folder_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Proc_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_ABC_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.History_Watcher_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Left_Menu_Button = New System.Windows.Forms.Button()
        Me.History_Icon_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'History_Prog_ImageList
        '
        Me.History_Prog_ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.History_Prog_ImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.History_Prog_ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'History_Control_ImageList
        '
        Me.History_Control_ImageList.ImageStream = CType(resources.GetObject("History_Control_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.History_Control_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.History_Control_ImageList.Images.SetKeyName(0, "Check_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(1, "Check_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(2, "Check_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(3, "Check_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(4, "Check_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(5, "Check_A_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(6, "Check_A_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(7, "Check_A_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(8, "Check_A_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(9, "Check_A_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(10, "Check_B_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(11, "Check_B_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(12, "Check_B_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(13, "Check_B_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(14, "Check_B_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(15, "Check_B_11.png")
        Me.History_Control_ImageList.Images.SetKeyName(16, "Check_B_12.png")
        Me.History_Control_ImageList.Images.SetKeyName(17, "Check_B_13.png")
        Me.History_Control_ImageList.Images.SetKeyName(18, "Check_B_14.png")
        Me.History_Control_ImageList.Images.SetKeyName(19, "Check_B_15.png")
        Me.History_Control_ImageList.Images.SetKeyName(20, "Folder_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(21, "Folder_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(22, "Folder_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(23, "Folder_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(24, "Folder_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(25, "Gomk_a_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(26, "Gomk_a_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(27, "Gomk_a_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(28, "Gomk_a_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(29, "Gomk_a_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(30, "Folder_06.png")
        Me.History_Control_ImageList.Images.SetKeyName(31, "Folder_07.png")
        Me.History_Control_ImageList.Images.SetKeyName(32, "Folder_08.png")
        Me.History_Control_ImageList.Images.SetKeyName(33, "Folder_09.png")
        Me.History_Control_ImageList.Images.SetKeyName(34, "Folder_10.png")
        '
        'History_Folder_ImageList
        '
        Me.History_Folder_ImageList.ImageStream = CType(resources.GetObject("History_Folder_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.History_Folder_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.History_Folder_ImageList.Images.SetKeyName(0, "6.png")
        Me.History_Folder_ImageList.Images.SetKeyName(1, "7.png")
        Me.History_Folder_ImageList.Images.SetKeyName(2, "5.png")
        Me.History_Folder_ImageList.Images.SetKeyName(3, "1.png")
        Me.History_Folder_ImageList.Images.SetKeyName(4, "2.png")
        Me.History_Folder_ImageList.Images.SetKeyName(5, "3.png")
        Me.History_Folder_ImageList.Images.SetKeyName(6, "0.png")
        Me.History_Folder_ImageList.Images.SetKeyName(7, "4.png")
        '
        'History_Proc_Timer
        '
        Me.History_Proc_Timer.Interval = 200
        '
        'History_ABC_ImageList
        '
        Me.History_ABC_ImageList.ImageStream = CType(resources.GetObject("History_ABC_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.History_ABC_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.History_ABC_ImageList.Images.SetKeyName(0, "A.png")
        Me.History_ABC_ImageList.Images.SetKeyName(1, "B.png")
        Me.History_ABC_ImageList.Images.SetKeyName(2, "C.png")
        Me.History_ABC_ImageList.Images.SetKeyName(3, "D.png")
        Me.History_ABC_ImageList.Images.SetKeyName(4, "E.png")
        Me.History_ABC_ImageList.Images.SetKeyName(5, "F.png")
        Me.History_ABC_ImageList.Images.SetKeyName(6, "G.png")
        Me.History_ABC_ImageList.Images.SetKeyName(7, "H.png")
        Me.History_ABC_ImageList.Images.SetKeyName(8, "I.png")
        Me.History_ABC_ImageList.Images.SetKeyName(9, "J.png")
        Me.History_ABC_ImageList.Images.SetKeyName(10, "K.png")
        Me.History_ABC_ImageList.Images.SetKeyName(11, "L.png")
        Me.History_ABC_ImageList.Images.SetKeyName(12, "M.png")
        Me.History_ABC_ImageList.Images.SetKeyName(13, "N.png")
        Me.History_ABC_ImageList.Images.SetKeyName(14, "O.png")
        Me.History_ABC_ImageList.Images.SetKeyName(15, "P.png")
        Me.History_ABC_ImageList.Images.SetKeyName(16, "Q.png")
        Me.History_ABC_ImageList.Images.SetKeyName(17, "R.png")
        Me.History_ABC_ImageList.Images.SetKeyName(18, "S.png")
        Me.History_ABC_ImageList.Images.SetKeyName(19, "T.png")
        Me.History_ABC_ImageList.Images.SetKeyName(20, "U.png")
        Me.History_ABC_ImageList.Images.SetKeyName(21, "V.png")
        Me.History_ABC_ImageList.Images.SetKeyName(22, "W.png")
        Me.History_ABC_ImageList.Images.SetKeyName(23, "X.png")
        Me.History_ABC_ImageList.Images.SetKeyName(24, "Y.png")
        Me.History_ABC_ImageList.Images.SetKeyName(25, "Z.png")
        Me.History_ABC_ImageList.Images.SetKeyName(26, "Hatena (1).png")
        Me.History_ABC_ImageList.Images.SetKeyName(27, "Control_04.png")
        Me.History_ABC_ImageList.Images.SetKeyName(28, "Control_03.png")
        Me.History_ABC_ImageList.Images.SetKeyName(29, "Control_02.png")
        Me.History_ABC_ImageList.Images.SetKeyName(30, "クエッション.jpg")
        Me.History_ABC_ImageList.Images.SetKeyName(31, "Hatena (2).png")
        Me.History_ABC_ImageList.Images.SetKeyName(32, "Hatena (3).png")
        '
        'History_NotifyIcon
        '
        Me.History_NotifyIcon.Icon = CType(resources.GetObject("History_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.History_NotifyIcon.Text = "＜アクセス履歴＞"
        Me.History_NotifyIcon.Visible = True
        '
        'History_Watcher_Timer
        '
        Me.History_Watcher_Timer.Interval = 200
        '
        'History_Left_Menu_Button
        '
        Me.History_Left_Menu_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Left_Menu_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Left_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Left_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Left_Menu_Button.ForeColor = System.Drawing.Color.White
        Me.History_Left_Menu_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Left_Menu_Button.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.History_Left_Menu_Button.Name = "History_Left_Menu_Button"
        Me.History_Left_Menu_Button.Size = New System.Drawing.Size(148, 30)
        Me.History_Left_Menu_Button.TabIndex = 1
        Me.History_Left_Menu_Button.Text = "＜アクセス履歴＞"
        Me.History_Left_Menu_Button.UseVisualStyleBackColor = False
        '
        'History_Icon_Button
        '
        Me.History_Icon_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Icon_Button.BackgroundImage = My.Resources.Resources.Access_History_24
        Me.History_Icon_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Icon_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Icon_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Icon_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Icon_Button.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.History_Icon_Button.Name = "History_Icon_Button"
        Me.History_Icon_Button.Size = New System.Drawing.Size(32, 30)
        Me.History_Icon_Button.TabIndex = 0
        Me.History_Icon_Button.TabStop = False
        Me.History_Icon_Button.UseVisualStyleBackColor = False
        '
        'History_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(180, 30)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_Left_Menu_Button)
        Me.Controls.Add(Me.History_Icon_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "History_Form"
        Me.Text = "Access_History"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents History_Prog_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents History_Control_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents History_Folder_ImageList As System.Windows.Forms.ImageList
    Private WithEvents History_Proc_Timer As System.Windows.Forms.Timer
    Public WithEvents History_ABC_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents History_NotifyIcon As System.Windows.Forms.NotifyIcon
    Private WithEvents History_Watcher_Timer As System.Windows.Forms.Timer
    Friend WithEvents History_Icon_Button As System.Windows.Forms.Button
    Friend WithEvents History_Left_Menu_Button As System.Windows.Forms.Button
End Class
