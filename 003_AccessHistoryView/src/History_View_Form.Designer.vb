Partial Class History_View_Form
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_View_Form))
        Me.History_Prog_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Control_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Folder_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Proc_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_ABC_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.History_Watcher_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Left_Menu_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_Save_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Icon_Button = New System.Windows.Forms.Button()
        Me.History_DataGridView = New System.Windows.Forms.DataGridView()
        Me.History_View_HDR_Panel = New System.Windows.Forms.Panel()
        Me.History_View_Fome_Panel = New System.Windows.Forms.Panel()
        Me.History_View_Fome_Button = New System.Windows.Forms.Button()
        Me.History_View_Sort_Button = New System.Windows.Forms.Button()
        Me.History_View_Save_Button = New System.Windows.Forms.Button()
        Me.History_View_Select_Panel = New System.Windows.Forms.Panel()
        Me.History_View_ComboBox = New System.Windows.Forms.ComboBox()
        Me.History_View_Title_Panel = New System.Windows.Forms.Panel()
        Me.History_View_HDR_Button = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.History_View_Minimum_Button = New System.Windows.Forms.Button()
        Me.History_View_Shrink_Button = New System.Windows.Forms.Button()
        Me.History_View_Term_Button = New System.Windows.Forms.Button()
        Me.History_View_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.History_DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.History_View_HDR_Panel.SuspendLayout()
        Me.History_View_Fome_Panel.SuspendLayout()
        Me.History_View_Select_Panel.SuspendLayout()
        Me.History_View_Title_Panel.SuspendLayout()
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
        Me.History_NotifyIcon.Text = "＜アクセス履歴View＞"
        Me.History_NotifyIcon.Visible = True
        '
        'History_Watcher_Timer
        '
        Me.History_Watcher_Timer.Interval = 200
        '
        'History_Left_Menu_Button
        '
        Me.History_Left_Menu_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Left_Menu_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Left_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Left_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Left_Menu_Button.ForeColor = System.Drawing.Color.White
        Me.History_Left_Menu_Button.Location = New System.Drawing.Point(31, 0)
        Me.History_Left_Menu_Button.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.History_Left_Menu_Button.Name = "History_Left_Menu_Button"
        Me.History_Left_Menu_Button.Size = New System.Drawing.Size(188, 28)
        Me.History_Left_Menu_Button.TabIndex = 1
        Me.History_Left_Menu_Button.Text = "＜アクセス履歴Viewメニュー＞"
        Me.History_View_ToolTip.SetToolTip(Me.History_Left_Menu_Button, "左クリックでアクセス履歴の選択メニューを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリックでアクセス履歴の操作メニューを表示し" &
                "ます。")
        Me.History_Left_Menu_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Save_Timer
        '
        Me.History_Watcher_Save_Timer.Interval = 200
        '
        'History_Icon_Button
        '
        Me.History_Icon_Button.BackgroundImage = Global.Access_History_View.My.Resources.Resources.Access_History_24
        Me.History_Icon_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Icon_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Icon_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Icon_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Icon_Button.Name = "History_Icon_Button"
        Me.History_Icon_Button.Size = New System.Drawing.Size(28, 28)
        Me.History_Icon_Button.TabIndex = 2
        Me.History_View_ToolTip.SetToolTip(Me.History_Icon_Button, "Vierアイコン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリックしたまま移動するとフォームが移動します。")
        '
        'History_DataGridView
        '
        Me.History_DataGridView.AllowUserToAddRows = False
        Me.History_DataGridView.AllowUserToResizeColumns = False
        Me.History_DataGridView.AllowUserToResizeRows = False
        Me.History_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.History_DataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_DataGridView.Location = New System.Drawing.Point(2, 30)
        Me.History_DataGridView.Name = "History_DataGridView"
        Me.History_DataGridView.RowTemplate.Height = 21
        Me.History_DataGridView.Size = New System.Drawing.Size(1167, 766)
        Me.History_DataGridView.TabIndex = 3
        '
        'History_View_HDR_Panel
        '
        Me.History_View_HDR_Panel.BackColor = System.Drawing.Color.DimGray
        Me.History_View_HDR_Panel.Controls.Add(Me.History_View_Fome_Panel)
        Me.History_View_HDR_Panel.Controls.Add(Me.History_View_Select_Panel)
        Me.History_View_HDR_Panel.Controls.Add(Me.History_View_Title_Panel)
        Me.History_View_HDR_Panel.Controls.Add(Me.History_Left_Menu_Button)
        Me.History_View_HDR_Panel.Controls.Add(Me.Panel2)
        Me.History_View_HDR_Panel.Controls.Add(Me.History_Icon_Button)
        Me.History_View_HDR_Panel.Controls.Add(Me.History_View_Minimum_Button)
        Me.History_View_HDR_Panel.Controls.Add(Me.History_View_Shrink_Button)
        Me.History_View_HDR_Panel.Controls.Add(Me.History_View_Term_Button)
        Me.History_View_HDR_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_View_HDR_Panel.ForeColor = System.Drawing.Color.White
        Me.History_View_HDR_Panel.Location = New System.Drawing.Point(2, 2)
        Me.History_View_HDR_Panel.Name = "History_View_HDR_Panel"
        Me.History_View_HDR_Panel.Size = New System.Drawing.Size(1167, 28)
        Me.History_View_HDR_Panel.TabIndex = 4
        '
        'History_View_Fome_Panel
        '
        Me.History_View_Fome_Panel.BackColor = System.Drawing.Color.DimGray
        Me.History_View_Fome_Panel.Controls.Add(Me.History_View_Fome_Button)
        Me.History_View_Fome_Panel.Controls.Add(Me.History_View_Sort_Button)
        Me.History_View_Fome_Panel.Controls.Add(Me.History_View_Save_Button)
        Me.History_View_Fome_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_View_Fome_Panel.Location = New System.Drawing.Point(526, 0)
        Me.History_View_Fome_Panel.Name = "History_View_Fome_Panel"
        Me.History_View_Fome_Panel.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.History_View_Fome_Panel.Size = New System.Drawing.Size(467, 28)
        Me.History_View_Fome_Panel.TabIndex = 11
        '
        'History_View_Fome_Button
        '
        Me.History_View_Fome_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_View_Fome_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_View_Fome_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_Fome_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_View_Fome_Button.ForeColor = System.Drawing.Color.White
        Me.History_View_Fome_Button.Location = New System.Drawing.Point(132, 0)
        Me.History_View_Fome_Button.Name = "History_View_Fome_Button"
        Me.History_View_Fome_Button.Size = New System.Drawing.Size(331, 28)
        Me.History_View_Fome_Button.TabIndex = 0
        Me.History_View_ToolTip.SetToolTip(Me.History_View_Fome_Button, "表示中のアクセス履歴件数を表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
                "クリックしたまま移動するとフォームが移動します。")
        Me.History_View_Fome_Button.UseVisualStyleBackColor = False
        '
        'History_View_Sort_Button
        '
        Me.History_View_Sort_Button.BackColor = System.Drawing.Color.Gray
        Me.History_View_Sort_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_View_Sort_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_Sort_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_View_Sort_Button.Location = New System.Drawing.Point(68, 0)
        Me.History_View_Sort_Button.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.History_View_Sort_Button.Name = "History_View_Sort_Button"
        Me.History_View_Sort_Button.Size = New System.Drawing.Size(64, 28)
        Me.History_View_Sort_Button.TabIndex = 8
        Me.History_View_Sort_Button.Text = "ソート"
        Me.History_View_ToolTip.SetToolTip(Me.History_View_Sort_Button, "フォルダ・ファイル情報とアクセス日時でソートします。")
        Me.History_View_Sort_Button.UseVisualStyleBackColor = False
        '
        'History_View_Save_Button
        '
        Me.History_View_Save_Button.BackColor = System.Drawing.Color.Gray
        Me.History_View_Save_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_View_Save_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_Save_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_View_Save_Button.Location = New System.Drawing.Point(4, 0)
        Me.History_View_Save_Button.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.History_View_Save_Button.Name = "History_View_Save_Button"
        Me.History_View_Save_Button.Size = New System.Drawing.Size(64, 28)
        Me.History_View_Save_Button.TabIndex = 7
        Me.History_View_Save_Button.Text = "保存"
        Me.History_View_ToolTip.SetToolTip(Me.History_View_Save_Button, "表示中の状態でアクセス履歴を上書き保存します。")
        Me.History_View_Save_Button.UseVisualStyleBackColor = False
        '
        'History_View_Select_Panel
        '
        Me.History_View_Select_Panel.BackColor = System.Drawing.Color.DimGray
        Me.History_View_Select_Panel.Controls.Add(Me.History_View_ComboBox)
        Me.History_View_Select_Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_View_Select_Panel.Location = New System.Drawing.Point(405, 0)
        Me.History_View_Select_Panel.Name = "History_View_Select_Panel"
        Me.History_View_Select_Panel.Padding = New System.Windows.Forms.Padding(4, 4, 2, 4)
        Me.History_View_Select_Panel.Size = New System.Drawing.Size(121, 28)
        Me.History_View_Select_Panel.TabIndex = 9
        '
        'History_View_ComboBox
        '
        Me.History_View_ComboBox.BackColor = System.Drawing.Color.Gray
        Me.History_View_ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_View_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_ComboBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_View_ComboBox.ForeColor = System.Drawing.Color.White
        Me.History_View_ComboBox.FormattingEnabled = True
        Me.History_View_ComboBox.Location = New System.Drawing.Point(4, 4)
        Me.History_View_ComboBox.Name = "History_View_ComboBox"
        Me.History_View_ComboBox.Size = New System.Drawing.Size(115, 21)
        Me.History_View_ComboBox.TabIndex = 8
        Me.History_View_ComboBox.Text = "＜表示するアクセス履歴を選択します。＞"
        Me.History_View_ToolTip.SetToolTip(Me.History_View_ComboBox, "作成したアクセス履歴ファイルを表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
                "表示するアクセス履歴ファイルを選択して下さい。")
        '
        'History_View_Title_Panel
        '
        Me.History_View_Title_Panel.BackColor = System.Drawing.Color.White
        Me.History_View_Title_Panel.Controls.Add(Me.History_View_HDR_Button)
        Me.History_View_Title_Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_View_Title_Panel.Location = New System.Drawing.Point(219, 0)
        Me.History_View_Title_Panel.Name = "History_View_Title_Panel"
        Me.History_View_Title_Panel.Size = New System.Drawing.Size(186, 28)
        Me.History_View_Title_Panel.TabIndex = 10
        '
        'History_View_HDR_Button
        '
        Me.History_View_HDR_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_View_HDR_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_View_HDR_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_HDR_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_View_HDR_Button.ForeColor = System.Drawing.Color.MistyRose
        Me.History_View_HDR_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_View_HDR_Button.Name = "History_View_HDR_Button"
        Me.History_View_HDR_Button.Size = New System.Drawing.Size(186, 28)
        Me.History_View_HDR_Button.TabIndex = 0
        Me.History_View_HDR_Button.Text = "タイトル"
        Me.History_View_HDR_Button.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(28, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(3, 28)
        Me.Panel2.TabIndex = 3
        '
        'History_View_Minimum_Button
        '
        Me.History_View_Minimum_Button.BackColor = System.Drawing.Color.Gray
        Me.History_View_Minimum_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_View_Minimum_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_Minimum_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_View_Minimum_Button.Location = New System.Drawing.Point(993, 0)
        Me.History_View_Minimum_Button.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.History_View_Minimum_Button.Name = "History_View_Minimum_Button"
        Me.History_View_Minimum_Button.Size = New System.Drawing.Size(58, 28)
        Me.History_View_Minimum_Button.TabIndex = 6
        Me.History_View_Minimum_Button.Text = "最小化"
        Me.History_View_ToolTip.SetToolTip(Me.History_View_Minimum_Button, "フォームをタスクトレイに格納します。")
        Me.History_View_Minimum_Button.UseVisualStyleBackColor = False
        '
        'History_View_Shrink_Button
        '
        Me.History_View_Shrink_Button.BackColor = System.Drawing.Color.Gray
        Me.History_View_Shrink_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_View_Shrink_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_Shrink_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_View_Shrink_Button.Location = New System.Drawing.Point(1051, 0)
        Me.History_View_Shrink_Button.Name = "History_View_Shrink_Button"
        Me.History_View_Shrink_Button.Size = New System.Drawing.Size(58, 28)
        Me.History_View_Shrink_Button.TabIndex = 7
        Me.History_View_Shrink_Button.Text = "縮小"
        Me.History_View_ToolTip.SetToolTip(Me.History_View_Shrink_Button, "フォームの表示を縮小⇔最大表示します。")
        Me.History_View_Shrink_Button.UseVisualStyleBackColor = False
        '
        'History_View_Term_Button
        '
        Me.History_View_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.History_View_Term_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_View_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_View_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_View_Term_Button.ForeColor = System.Drawing.Color.White
        Me.History_View_Term_Button.Location = New System.Drawing.Point(1109, 0)
        Me.History_View_Term_Button.Name = "History_View_Term_Button"
        Me.History_View_Term_Button.Size = New System.Drawing.Size(58, 28)
        Me.History_View_Term_Button.TabIndex = 4
        Me.History_View_Term_Button.Text = "閉じる"
        Me.History_View_ToolTip.SetToolTip(Me.History_View_Term_Button, "アクセス履歴リスト表示を終了します。")
        Me.History_View_Term_Button.UseVisualStyleBackColor = False
        '
        'History_View_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1171, 798)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_DataGridView)
        Me.Controls.Add(Me.History_View_HDR_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "History_View_Form"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Text = "Access_History"
        CType(Me.History_DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.History_View_HDR_Panel.ResumeLayout(False)
        Me.History_View_Fome_Panel.ResumeLayout(False)
        Me.History_View_Select_Panel.ResumeLayout(False)
        Me.History_View_Title_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents History_DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents History_View_HDR_Panel As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents History_View_Term_Button As System.Windows.Forms.Button
    Friend WithEvents History_View_Select_Panel As System.Windows.Forms.Panel
    Public WithEvents History_Prog_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents History_Control_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents History_View_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents History_View_Minimum_Button As System.Windows.Forms.Button
    Friend WithEvents History_View_Shrink_Button As System.Windows.Forms.Button
    Friend WithEvents History_View_Title_Panel As System.Windows.Forms.Panel
    Friend WithEvents History_View_HDR_Button As System.Windows.Forms.Button
    Friend WithEvents History_View_Fome_Panel As System.Windows.Forms.Panel
    Friend WithEvents History_View_Fome_Button As System.Windows.Forms.Button
    Friend WithEvents History_View_Save_Button As System.Windows.Forms.Button
    Friend WithEvents History_View_Sort_Button As System.Windows.Forms.Button
    Friend WithEvents History_Folder_ImageList As System.Windows.Forms.ImageList
    Private WithEvents History_Proc_Timer As System.Windows.Forms.Timer
    Public WithEvents History_ABC_ImageList As System.Windows.Forms.ImageList
    Friend WithEvents History_NotifyIcon As System.Windows.Forms.NotifyIcon
    Private WithEvents History_Watcher_Timer As System.Windows.Forms.Timer
    Private WithEvents History_Watcher_Save_Timer As System.Windows.Forms.Timer
    Friend WithEvents History_View_ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents History_Icon_Button As System.Windows.Forms.Button
    Friend WithEvents History_Left_Menu_Button As System.Windows.Forms.Button

End Class
