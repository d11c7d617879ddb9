Partial Class History_Option_Watcher_Form
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Option_Watcher_Form))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Message_Watcher_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_Message_Ended_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_Message_Start_CheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Aggregate_CheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Folder_History_CheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Folder_Recycle_CheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Users_UserName_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_Users_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_OS_Root_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.History_Option_File_All_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_File_Select_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_File_Make_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_File_ReName_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_File_Update_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_File_Delete_CheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Folder_Make_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_Folder_ReName_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_Folder_Update_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_Folder_Delete_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Menu_Term_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.History_Option_Lwft_Menu_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.History_Option_TabControl = New System.Windows.Forms.TabControl()
        Me.History_Option_TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Hisstory_Option_History_Check_File_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Hisstory_Option_History_Check_Time_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Hisstory_Option_History_Buff_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.History_Option_History_Day_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Menu_Left_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Menu_Right_RadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.History_Option_Watcher_Timer_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.History_Option_Short_Message_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.History_Option_TabPage2 = New System.Windows.Forms.TabPage()
        Me.History_Option_TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Index_Hight_Mdl_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Index_Hight_Mini_RadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Filer_Beside_L_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Filer_Beside_M_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Filer_Beside_S_RadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.History_Option_History_View_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_History_Filer_RadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Index_Font_95_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Index_Font_100_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Index_Font_90_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_TagPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.History_Option_Delete_05_Button = New System.Windows.Forms.Button()
        Me.History_Option_Delete_04_Button = New System.Windows.Forms.Button()
        Me.History_Option_Delete_03_Button = New System.Windows.Forms.Button()
        Me.History_Option_Delete_02_Button = New System.Windows.Forms.Button()
        Me.History_Option_Delete_01_Button = New System.Windows.Forms.Button()
        Me.History_Option_Delete_Button = New System.Windows.Forms.Button()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.History_Option_Caution_05_Button = New System.Windows.Forms.Button()
        Me.History_Option_Caution_04_Button = New System.Windows.Forms.Button()
        Me.History_Option_Caution_03_Button = New System.Windows.Forms.Button()
        Me.History_Option_Caution_02_Button = New System.Windows.Forms.Button()
        Me.History_Option_Caution_01_Button = New System.Windows.Forms.Button()
        Me.History_Option_Caution_Button = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.History_Option_Folder_Select_05_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Select_04_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Select_03_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Select_02_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Select_01_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Select_Button = New System.Windows.Forms.Button()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.History_Option_Folder_Icon_05_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Icon_04_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Icon_03_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Icon_02_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Icon_01_Button = New System.Windows.Forms.Button()
        Me.History_Option_Folder_Icon_Button = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.History_Option_Back_RadioButton_118_SlateGray = New System.Windows.Forms.RadioButton()
        Me.History_Option_Back_RadioButton_101_Peru = New System.Windows.Forms.RadioButton()
        Me.History_Option_Back_RadioButton_88_Navy = New System.Windows.Forms.RadioButton()
        Me.History_Option_Back_RadioButton_49_Indigo = New System.Windows.Forms.RadioButton()
        Me.History_Option_Back_RadioButton_40_DimGray = New System.Windows.Forms.RadioButton()
        Me.History_Option_Back_RadioButton_7_Black = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.History_Option_Lwft_Menu_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.History_Option_TabControl.SuspendLayout()
        Me.History_Option_TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Hisstory_Option_History_Check_File_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hisstory_Option_History_Check_Time_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hisstory_Option_History_Buff_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.History_Option_History_Day_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.History_Option_Watcher_Timer_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.History_Option_Short_Message_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.History_Option_TabPage2.SuspendLayout()
        Me.History_Option_TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.History_Option_TagPage3.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.History_Option_Message_Watcher_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_Message_Ended_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_Message_Start_CheckBox)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(4, 182)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(487, 78)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "＜スキップメニュー＞"
        '
        'History_Option_Message_Watcher_CheckBox
        '
        Me.History_Option_Message_Watcher_CheckBox.AutoSize = True
        Me.History_Option_Message_Watcher_CheckBox.Location = New System.Drawing.Point(11, 55)
        Me.History_Option_Message_Watcher_CheckBox.Name = "History_Option_Message_Watcher_CheckBox"
        Me.History_Option_Message_Watcher_CheckBox.Size = New System.Drawing.Size(312, 17)
        Me.History_Option_Message_Watcher_CheckBox.TabIndex = 2
        Me.History_Option_Message_Watcher_CheckBox.Text = "アクセス履歴の開始・終了メッセージの出力スキップ"
        Me.History_Option_Message_Watcher_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_Message_Ended_CheckBox
        '
        Me.History_Option_Message_Ended_CheckBox.AutoSize = True
        Me.History_Option_Message_Ended_CheckBox.Location = New System.Drawing.Point(11, 36)
        Me.History_Option_Message_Ended_CheckBox.Name = "History_Option_Message_Ended_CheckBox"
        Me.History_Option_Message_Ended_CheckBox.Size = New System.Drawing.Size(264, 17)
        Me.History_Option_Message_Ended_CheckBox.TabIndex = 1
        Me.History_Option_Message_Ended_CheckBox.Text = "アクセス履歴停止メッセージの出力スキップ"
        Me.History_Option_Message_Ended_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_Message_Start_CheckBox
        '
        Me.History_Option_Message_Start_CheckBox.AutoSize = True
        Me.History_Option_Message_Start_CheckBox.Location = New System.Drawing.Point(11, 17)
        Me.History_Option_Message_Start_CheckBox.Name = "History_Option_Message_Start_CheckBox"
        Me.History_Option_Message_Start_CheckBox.Size = New System.Drawing.Size(264, 17)
        Me.History_Option_Message_Start_CheckBox.TabIndex = 0
        Me.History_Option_Message_Start_CheckBox.Text = "アクセス履歴起動メッセージの出力スキップ"
        Me.History_Option_Message_Start_CheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox12)
        Me.GroupBox2.Controls.Add(Me.GroupBox23)
        Me.GroupBox2.Controls.Add(Me.GroupBox22)
        Me.GroupBox2.Controls.Add(Me.GroupBox13)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(488, 384)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "＜アクセス履歴取得の設定・設定解除＞"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.History_Option_Aggregate_CheckBox)
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Location = New System.Drawing.Point(7, 219)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(473, 42)
        Me.GroupBox12.TabIndex = 8
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "＜[アクセス履歴月次集計]の取得＞"
        '
        'History_Option_Aggregate_CheckBox
        '
        Me.History_Option_Aggregate_CheckBox.AutoSize = True
        Me.History_Option_Aggregate_CheckBox.Location = New System.Drawing.Point(8, 19)
        Me.History_Option_Aggregate_CheckBox.Name = "History_Option_Aggregate_CheckBox"
        Me.History_Option_Aggregate_CheckBox.Size = New System.Drawing.Size(205, 17)
        Me.History_Option_Aggregate_CheckBox.TabIndex = 2
        Me.History_Option_Aggregate_CheckBox.Text = "アクセス履歴の月次集計を取得"
        Me.History_Option_Aggregate_CheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.History_Option_Folder_History_CheckBox)
        Me.GroupBox23.ForeColor = System.Drawing.Color.White
        Me.GroupBox23.Location = New System.Drawing.Point(245, 70)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(235, 42)
        Me.GroupBox23.TabIndex = 7
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "＜[アクセス履歴ファイル]の履歴＞"
        '
        'History_Option_Folder_History_CheckBox
        '
        Me.History_Option_Folder_History_CheckBox.AutoSize = True
        Me.History_Option_Folder_History_CheckBox.Location = New System.Drawing.Point(8, 19)
        Me.History_Option_Folder_History_CheckBox.Name = "History_Option_Folder_History_CheckBox"
        Me.History_Option_Folder_History_CheckBox.Size = New System.Drawing.Size(166, 17)
        Me.History_Option_Folder_History_CheckBox.TabIndex = 2
        Me.History_Option_Folder_History_CheckBox.Text = "アクセス履歴の取得抑止"
        Me.History_Option_Folder_History_CheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.History_Option_Folder_Recycle_CheckBox)
        Me.GroupBox22.ForeColor = System.Drawing.Color.White
        Me.GroupBox22.Location = New System.Drawing.Point(246, 20)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(234, 42)
        Me.GroupBox22.TabIndex = 6
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "＜ゴミ箱のアクセス履歴＞"
        '
        'History_Option_Folder_Recycle_CheckBox
        '
        Me.History_Option_Folder_Recycle_CheckBox.AutoSize = True
        Me.History_Option_Folder_Recycle_CheckBox.Location = New System.Drawing.Point(8, 19)
        Me.History_Option_Folder_Recycle_CheckBox.Name = "History_Option_Folder_Recycle_CheckBox"
        Me.History_Option_Folder_Recycle_CheckBox.Size = New System.Drawing.Size(166, 17)
        Me.History_Option_Folder_Recycle_CheckBox.TabIndex = 2
        Me.History_Option_Folder_Recycle_CheckBox.Text = "アクセス履歴の取得抑止"
        Me.History_Option_Folder_Recycle_CheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.History_Option_Users_UserName_CheckBox)
        Me.GroupBox13.Controls.Add(Me.History_Option_Users_CheckBox)
        Me.GroupBox13.Controls.Add(Me.History_Option_OS_Root_CheckBox)
        Me.GroupBox13.ForeColor = System.Drawing.Color.White
        Me.GroupBox13.Location = New System.Drawing.Point(7, 267)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(473, 77)
        Me.GroupBox13.TabIndex = 3
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "＜監視フォルダの登録抑止＞"
        '
        'History_Option_Users_UserName_CheckBox
        '
        Me.History_Option_Users_UserName_CheckBox.AutoSize = True
        Me.History_Option_Users_UserName_CheckBox.Location = New System.Drawing.Point(8, 54)
        Me.History_Option_Users_UserName_CheckBox.Name = "History_Option_Users_UserName_CheckBox"
        Me.History_Option_Users_UserName_CheckBox.Size = New System.Drawing.Size(421, 17)
        Me.History_Option_Users_UserName_CheckBox.TabIndex = 2
        Me.History_Option_Users_UserName_CheckBox.Text = "ユーザーのプロファイルフォルタの登録抑止(os:\Users\UserName)*1"
        Me.History_Option_Users_UserName_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_Users_CheckBox
        '
        Me.History_Option_Users_CheckBox.AutoSize = True
        Me.History_Option_Users_CheckBox.Location = New System.Drawing.Point(8, 35)
        Me.History_Option_Users_CheckBox.Name = "History_Option_Users_CheckBox"
        Me.History_Option_Users_CheckBox.Size = New System.Drawing.Size(273, 17)
        Me.History_Option_Users_CheckBox.TabIndex = 1
        Me.History_Option_Users_CheckBox.Text = "ユーザーフォルダの登録抑止(os:\users)*1"
        Me.History_Option_Users_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_OS_Root_CheckBox
        '
        Me.History_Option_OS_Root_CheckBox.AutoSize = True
        Me.History_Option_OS_Root_CheckBox.Location = New System.Drawing.Point(8, 16)
        Me.History_Option_OS_Root_CheckBox.Name = "History_Option_OS_Root_CheckBox"
        Me.History_Option_OS_Root_CheckBox.Size = New System.Drawing.Size(274, 17)
        Me.History_Option_OS_Root_CheckBox.TabIndex = 0
        Me.History_Option_OS_Root_CheckBox.Text = "OSのルートフォルダの登録抑止(os:root)*1"
        Me.History_Option_OS_Root_CheckBox.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 352)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(405, 26)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "*1 取得抑止や登録抑止を解除しますと大量のアクセス履歴が発生し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　バッファ不足が発生す" &
    "る要因となりますので、お勧めできません。"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.History_Option_File_Make_CheckBox)
        Me.GroupBox5.Controls.Add(Me.History_Option_File_ReName_CheckBox)
        Me.GroupBox5.Controls.Add(Me.History_Option_File_Update_CheckBox)
        Me.GroupBox5.Controls.Add(Me.History_Option_File_Delete_CheckBox)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(7, 118)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(473, 95)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "＜ファイル履歴の抑止設定＞"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.History_Option_File_All_RadioButton)
        Me.GroupBox6.Controls.Add(Me.History_Option_File_Select_RadioButton)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(239, 17)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(220, 58)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "＜拡張子による履歴蓄積＞"
        '
        'History_Option_File_All_RadioButton
        '
        Me.History_Option_File_All_RadioButton.AutoSize = True
        Me.History_Option_File_All_RadioButton.Location = New System.Drawing.Point(7, 36)
        Me.History_Option_File_All_RadioButton.Name = "History_Option_File_All_RadioButton"
        Me.History_Option_File_All_RadioButton.Size = New System.Drawing.Size(183, 17)
        Me.History_Option_File_All_RadioButton.TabIndex = 1
        Me.History_Option_File_All_RadioButton.TabStop = True
        Me.History_Option_File_All_RadioButton.Text = "全ての拡張子の履歴を取得"
        Me.History_Option_File_All_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_File_Select_RadioButton
        '
        Me.History_Option_File_Select_RadioButton.AutoSize = True
        Me.History_Option_File_Select_RadioButton.Location = New System.Drawing.Point(7, 16)
        Me.History_Option_File_Select_RadioButton.Name = "History_Option_File_Select_RadioButton"
        Me.History_Option_File_Select_RadioButton.Size = New System.Drawing.Size(208, 17)
        Me.History_Option_File_Select_RadioButton.TabIndex = 0
        Me.History_Option_File_Select_RadioButton.TabStop = True
        Me.History_Option_File_Select_RadioButton.Text = "登録された拡張子の履歴を取得"
        Me.History_Option_File_Select_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_File_Make_CheckBox
        '
        Me.History_Option_File_Make_CheckBox.AutoSize = True
        Me.History_Option_File_Make_CheckBox.Location = New System.Drawing.Point(8, 16)
        Me.History_Option_File_Make_CheckBox.Name = "History_Option_File_Make_CheckBox"
        Me.History_Option_File_Make_CheckBox.Size = New System.Drawing.Size(191, 17)
        Me.History_Option_File_Make_CheckBox.TabIndex = 1
        Me.History_Option_File_Make_CheckBox.Text = "ファイル作成履歴の取得抑止"
        Me.History_Option_File_Make_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_File_ReName_CheckBox
        '
        Me.History_Option_File_ReName_CheckBox.AutoSize = True
        Me.History_Option_File_ReName_CheckBox.Location = New System.Drawing.Point(8, 54)
        Me.History_Option_File_ReName_CheckBox.Name = "History_Option_File_ReName_CheckBox"
        Me.History_Option_File_ReName_CheckBox.Size = New System.Drawing.Size(208, 17)
        Me.History_Option_File_ReName_CheckBox.TabIndex = 2
        Me.History_Option_File_ReName_CheckBox.Text = "ファイルリネーム履歴の取得抑止"
        Me.History_Option_File_ReName_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_File_Update_CheckBox
        '
        Me.History_Option_File_Update_CheckBox.AutoSize = True
        Me.History_Option_File_Update_CheckBox.Location = New System.Drawing.Point(8, 73)
        Me.History_Option_File_Update_CheckBox.Name = "History_Option_File_Update_CheckBox"
        Me.History_Option_File_Update_CheckBox.Size = New System.Drawing.Size(191, 17)
        Me.History_Option_File_Update_CheckBox.TabIndex = 3
        Me.History_Option_File_Update_CheckBox.Text = "ファイル更新履歴の取得抑止"
        Me.History_Option_File_Update_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_File_Delete_CheckBox
        '
        Me.History_Option_File_Delete_CheckBox.AutoSize = True
        Me.History_Option_File_Delete_CheckBox.Location = New System.Drawing.Point(8, 35)
        Me.History_Option_File_Delete_CheckBox.Name = "History_Option_File_Delete_CheckBox"
        Me.History_Option_File_Delete_CheckBox.Size = New System.Drawing.Size(191, 17)
        Me.History_Option_File_Delete_CheckBox.TabIndex = 1
        Me.History_Option_File_Delete_CheckBox.Text = "ファイル削除履歴の取得抑止"
        Me.History_Option_File_Delete_CheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.History_Option_Folder_Make_CheckBox)
        Me.GroupBox4.Controls.Add(Me.History_Option_Folder_ReName_CheckBox)
        Me.GroupBox4.Controls.Add(Me.History_Option_Folder_Update_CheckBox)
        Me.GroupBox4.Controls.Add(Me.History_Option_Folder_Delete_CheckBox)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(7, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(232, 94)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "＜フォルダ履歴の抑止設定＞"
        '
        'History_Option_Folder_Make_CheckBox
        '
        Me.History_Option_Folder_Make_CheckBox.AutoSize = True
        Me.History_Option_Folder_Make_CheckBox.Location = New System.Drawing.Point(7, 16)
        Me.History_Option_Folder_Make_CheckBox.Name = "History_Option_Folder_Make_CheckBox"
        Me.History_Option_Folder_Make_CheckBox.Size = New System.Drawing.Size(192, 17)
        Me.History_Option_Folder_Make_CheckBox.TabIndex = 0
        Me.History_Option_Folder_Make_CheckBox.Text = "フォルダ作成履歴の取得抑止"
        Me.History_Option_Folder_Make_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_Folder_ReName_CheckBox
        '
        Me.History_Option_Folder_ReName_CheckBox.AutoSize = True
        Me.History_Option_Folder_ReName_CheckBox.Location = New System.Drawing.Point(7, 54)
        Me.History_Option_Folder_ReName_CheckBox.Name = "History_Option_Folder_ReName_CheckBox"
        Me.History_Option_Folder_ReName_CheckBox.Size = New System.Drawing.Size(209, 17)
        Me.History_Option_Folder_ReName_CheckBox.TabIndex = 2
        Me.History_Option_Folder_ReName_CheckBox.Text = "フォルダリネーム履歴の取得抑止"
        Me.History_Option_Folder_ReName_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_Folder_Update_CheckBox
        '
        Me.History_Option_Folder_Update_CheckBox.AutoSize = True
        Me.History_Option_Folder_Update_CheckBox.Location = New System.Drawing.Point(7, 73)
        Me.History_Option_Folder_Update_CheckBox.Name = "History_Option_Folder_Update_CheckBox"
        Me.History_Option_Folder_Update_CheckBox.Size = New System.Drawing.Size(208, 17)
        Me.History_Option_Folder_Update_CheckBox.TabIndex = 3
        Me.History_Option_Folder_Update_CheckBox.Text = "フォルダ更新履歴の取得抑止*1"
        Me.History_Option_Folder_Update_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_Folder_Delete_CheckBox
        '
        Me.History_Option_Folder_Delete_CheckBox.AutoSize = True
        Me.History_Option_Folder_Delete_CheckBox.Location = New System.Drawing.Point(7, 35)
        Me.History_Option_Folder_Delete_CheckBox.Name = "History_Option_Folder_Delete_CheckBox"
        Me.History_Option_Folder_Delete_CheckBox.Size = New System.Drawing.Size(192, 17)
        Me.History_Option_Folder_Delete_CheckBox.TabIndex = 1
        Me.History_Option_Folder_Delete_CheckBox.Text = "フォルダ削除履歴の取得抑止"
        Me.History_Option_Folder_Delete_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Menu_Term_Button
        '
        Me.History_Menu_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Term_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Term_Button.Location = New System.Drawing.Point(417, 6)
        Me.History_Menu_Term_Button.Name = "History_Menu_Term_Button"
        Me.History_Menu_Term_Button.Size = New System.Drawing.Size(85, 26)
        Me.History_Menu_Term_Button.TabIndex = 14
        Me.History_Menu_Term_Button.Text = "閉じる"
        Me.History_Menu_Term_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(129, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "＜アクセス履歴のオプション＞"
        '
        'History_Option_Lwft_Menu_NumericUpDown
        '
        Me.History_Option_Lwft_Menu_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.History_Option_Lwft_Menu_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Option_Lwft_Menu_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.History_Option_Lwft_Menu_NumericUpDown.Location = New System.Drawing.Point(11, 18)
        Me.History_Option_Lwft_Menu_NumericUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.History_Option_Lwft_Menu_NumericUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.History_Option_Lwft_Menu_NumericUpDown.Name = "History_Option_Lwft_Menu_NumericUpDown"
        Me.History_Option_Lwft_Menu_NumericUpDown.Size = New System.Drawing.Size(55, 20)
        Me.History_Option_Lwft_Menu_NumericUpDown.TabIndex = 0
        Me.History_Option_Lwft_Menu_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.History_Option_Lwft_Menu_NumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(73, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "クリックメニュー選択の監視タイム(５～６０秒)"
        '
        'History_Option_TabControl
        '
        Me.History_Option_TabControl.Controls.Add(Me.History_Option_TabPage1)
        Me.History_Option_TabControl.Controls.Add(Me.History_Option_TabPage2)
        Me.History_Option_TabControl.Controls.Add(Me.History_Option_TabPage4)
        Me.History_Option_TabControl.Controls.Add(Me.History_Option_TagPage3)
        Me.History_Option_TabControl.Location = New System.Drawing.Point(4, 36)
        Me.History_Option_TabControl.Multiline = True
        Me.History_Option_TabControl.Name = "History_Option_TabControl"
        Me.History_Option_TabControl.SelectedIndex = 0
        Me.History_Option_TabControl.Size = New System.Drawing.Size(506, 454)
        Me.History_Option_TabControl.TabIndex = 0
        '
        'History_Option_TabPage1
        '
        Me.History_Option_TabPage1.BackColor = System.Drawing.Color.Black
        Me.History_Option_TabPage1.Controls.Add(Me.GroupBox3)
        Me.History_Option_TabPage1.Controls.Add(Me.GroupBox11)
        Me.History_Option_TabPage1.Controls.Add(Me.GroupBox10)
        Me.History_Option_TabPage1.Controls.Add(Me.GroupBox7)
        Me.History_Option_TabPage1.Controls.Add(Me.GroupBox1)
        Me.History_Option_TabPage1.ForeColor = System.Drawing.Color.White
        Me.History_Option_TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.History_Option_TabPage1.Name = "History_Option_TabPage1"
        Me.History_Option_TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.History_Option_TabPage1.Size = New System.Drawing.Size(498, 427)
        Me.History_Option_TabPage1.TabIndex = 0
        Me.History_Option_TabPage1.Text = "  ＜全般＞  "
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Hisstory_Option_History_Check_File_NumericUpDown)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Hisstory_Option_History_Check_Time_NumericUpDown)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Hisstory_Option_History_Buff_NumericUpDown)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(4, 324)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(487, 98)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "＜アクセス履歴スタックバッファの設定＞"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(74, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(291, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "抽出アクセス履歴の監視ファイル数(5～20ファイル)"
        '
        'Hisstory_Option_History_Check_File_NumericUpDown
        '
        Me.Hisstory_Option_History_Check_File_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.Hisstory_Option_History_Check_File_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Hisstory_Option_History_Check_File_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.Hisstory_Option_History_Check_File_NumericUpDown.Location = New System.Drawing.Point(11, 67)
        Me.Hisstory_Option_History_Check_File_NumericUpDown.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.Hisstory_Option_History_Check_File_NumericUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Hisstory_Option_History_Check_File_NumericUpDown.Name = "Hisstory_Option_History_Check_File_NumericUpDown"
        Me.Hisstory_Option_History_Check_File_NumericUpDown.Size = New System.Drawing.Size(55, 20)
        Me.Hisstory_Option_History_Check_File_NumericUpDown.TabIndex = 2
        Me.Hisstory_Option_History_Check_File_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Hisstory_Option_History_Check_File_NumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(74, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(221, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "スタックバッファ監視間隔(10～120分)"
        '
        'Hisstory_Option_History_Check_Time_NumericUpDown
        '
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.Location = New System.Drawing.Point(11, 42)
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.Name = "Hisstory_Option_History_Check_Time_NumericUpDown"
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.Size = New System.Drawing.Size(55, 20)
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.TabIndex = 1
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Hisstory_Option_History_Check_Time_NumericUpDown.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(73, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(312, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "アクセス履歴スタックバッファの設定(100～300エントリ)"
        '
        'Hisstory_Option_History_Buff_NumericUpDown
        '
        Me.Hisstory_Option_History_Buff_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.Hisstory_Option_History_Buff_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Hisstory_Option_History_Buff_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.Hisstory_Option_History_Buff_NumericUpDown.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Hisstory_Option_History_Buff_NumericUpDown.Location = New System.Drawing.Point(11, 17)
        Me.Hisstory_Option_History_Buff_NumericUpDown.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.Hisstory_Option_History_Buff_NumericUpDown.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Hisstory_Option_History_Buff_NumericUpDown.Name = "Hisstory_Option_History_Buff_NumericUpDown"
        Me.Hisstory_Option_History_Buff_NumericUpDown.Size = New System.Drawing.Size(55, 20)
        Me.Hisstory_Option_History_Buff_NumericUpDown.TabIndex = 0
        Me.Hisstory_Option_History_Buff_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Hisstory_Option_History_Buff_NumericUpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.History_Option_History_Day_NumericUpDown)
        Me.GroupBox11.ForeColor = System.Drawing.Color.White
        Me.GroupBox11.Location = New System.Drawing.Point(4, 269)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(487, 49)
        Me.GroupBox11.TabIndex = 5
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "＜アクセス履歴の保存日数＞"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(74, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(264, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "取得したアクセス履歴の保存日数(５～５０日)"
        '
        'History_Option_History_Day_NumericUpDown
        '
        Me.History_Option_History_Day_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.History_Option_History_Day_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Option_History_Day_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.History_Option_History_Day_NumericUpDown.Location = New System.Drawing.Point(11, 18)
        Me.History_Option_History_Day_NumericUpDown.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.History_Option_History_Day_NumericUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.History_Option_History_Day_NumericUpDown.Name = "History_Option_History_Day_NumericUpDown"
        Me.History_Option_History_Day_NumericUpDown.Size = New System.Drawing.Size(55, 20)
        Me.History_Option_History_Day_NumericUpDown.TabIndex = 0
        Me.History_Option_History_Day_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.History_Option_History_Day_NumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.History_Option_Menu_Left_RadioButton)
        Me.GroupBox10.Controls.Add(Me.History_Option_Menu_Right_RadioButton)
        Me.GroupBox10.ForeColor = System.Drawing.Color.White
        Me.GroupBox10.Location = New System.Drawing.Point(4, 116)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(487, 60)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "＜アクセス履歴メニューの表示＞"
        '
        'History_Option_Menu_Left_RadioButton
        '
        Me.History_Option_Menu_Left_RadioButton.AutoSize = True
        Me.History_Option_Menu_Left_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_Menu_Left_RadioButton.Location = New System.Drawing.Point(11, 17)
        Me.History_Option_Menu_Left_RadioButton.Name = "History_Option_Menu_Left_RadioButton"
        Me.History_Option_Menu_Left_RadioButton.Size = New System.Drawing.Size(171, 17)
        Me.History_Option_Menu_Left_RadioButton.TabIndex = 0
        Me.History_Option_Menu_Left_RadioButton.TabStop = True
        Me.History_Option_Menu_Left_RadioButton.Text = "メニューを画面左から展開"
        Me.History_Option_Menu_Left_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Menu_Right_RadioButton
        '
        Me.History_Option_Menu_Right_RadioButton.AutoSize = True
        Me.History_Option_Menu_Right_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_Menu_Right_RadioButton.Location = New System.Drawing.Point(11, 35)
        Me.History_Option_Menu_Right_RadioButton.Name = "History_Option_Menu_Right_RadioButton"
        Me.History_Option_Menu_Right_RadioButton.Size = New System.Drawing.Size(171, 17)
        Me.History_Option_Menu_Right_RadioButton.TabIndex = 1
        Me.History_Option_Menu_Right_RadioButton.TabStop = True
        Me.History_Option_Menu_Right_RadioButton.Text = "メニューを画面右から展開"
        Me.History_Option_Menu_Right_RadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.History_Option_Watcher_Timer_NumericUpDown)
        Me.GroupBox7.Controls.Add(Me.History_Option_Short_Message_NumericUpDown)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.History_Option_Lwft_Menu_NumericUpDown)
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(4, 9)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(487, 100)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "＜タイマー関連＞"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(73, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(251, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "アクセス監視動作確認間隔(３０～３００秒)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(73, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ショートメッセージの表示時間(２～３０秒)"
        '
        'History_Option_Watcher_Timer_NumericUpDown
        '
        Me.History_Option_Watcher_Timer_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.History_Option_Watcher_Timer_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Option_Watcher_Timer_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.History_Option_Watcher_Timer_NumericUpDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.History_Option_Watcher_Timer_NumericUpDown.Location = New System.Drawing.Point(11, 71)
        Me.History_Option_Watcher_Timer_NumericUpDown.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.History_Option_Watcher_Timer_NumericUpDown.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.History_Option_Watcher_Timer_NumericUpDown.Name = "History_Option_Watcher_Timer_NumericUpDown"
        Me.History_Option_Watcher_Timer_NumericUpDown.Size = New System.Drawing.Size(55, 20)
        Me.History_Option_Watcher_Timer_NumericUpDown.TabIndex = 2
        Me.History_Option_Watcher_Timer_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.History_Option_Watcher_Timer_NumericUpDown.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'History_Option_Short_Message_NumericUpDown
        '
        Me.History_Option_Short_Message_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.History_Option_Short_Message_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Option_Short_Message_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.History_Option_Short_Message_NumericUpDown.Location = New System.Drawing.Point(11, 44)
        Me.History_Option_Short_Message_NumericUpDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.History_Option_Short_Message_NumericUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.History_Option_Short_Message_NumericUpDown.Name = "History_Option_Short_Message_NumericUpDown"
        Me.History_Option_Short_Message_NumericUpDown.Size = New System.Drawing.Size(55, 20)
        Me.History_Option_Short_Message_NumericUpDown.TabIndex = 1
        Me.History_Option_Short_Message_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.History_Option_Short_Message_NumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'History_Option_TabPage2
        '
        Me.History_Option_TabPage2.BackColor = System.Drawing.Color.Black
        Me.History_Option_TabPage2.Controls.Add(Me.GroupBox2)
        Me.History_Option_TabPage2.ForeColor = System.Drawing.Color.White
        Me.History_Option_TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.History_Option_TabPage2.Name = "History_Option_TabPage2"
        Me.History_Option_TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.History_Option_TabPage2.Size = New System.Drawing.Size(498, 427)
        Me.History_Option_TabPage2.TabIndex = 1
        Me.History_Option_TabPage2.Text = "＜アクセス履歴関連＞"
        '
        'History_Option_TabPage4
        '
        Me.History_Option_TabPage4.BackColor = System.Drawing.Color.Black
        Me.History_Option_TabPage4.Controls.Add(Me.GroupBox8)
        Me.History_Option_TabPage4.Controls.Add(Me.GroupBox24)
        Me.History_Option_TabPage4.Controls.Add(Me.GroupBox21)
        Me.History_Option_TabPage4.Controls.Add(Me.GroupBox9)
        Me.History_Option_TabPage4.ForeColor = System.Drawing.Color.White
        Me.History_Option_TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.History_Option_TabPage4.Name = "History_Option_TabPage4"
        Me.History_Option_TabPage4.Size = New System.Drawing.Size(498, 427)
        Me.History_Option_TabPage4.TabIndex = 2
        Me.History_Option_TabPage4.Text = "＜アクセス履歴表示＞"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.History_Option_Index_Hight_Mdl_RadioButton)
        Me.GroupBox8.Controls.Add(Me.History_Option_Index_Hight_Mini_RadioButton)
        Me.GroupBox8.ForeColor = System.Drawing.Color.White
        Me.GroupBox8.Location = New System.Drawing.Point(251, 70)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(241, 79)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "＜アクセス履歴のスペース＞"
        '
        'History_Option_Index_Hight_Mdl_RadioButton
        '
        Me.History_Option_Index_Hight_Mdl_RadioButton.AutoSize = True
        Me.History_Option_Index_Hight_Mdl_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_Index_Hight_Mdl_RadioButton.Location = New System.Drawing.Point(11, 32)
        Me.History_Option_Index_Hight_Mdl_RadioButton.Name = "History_Option_Index_Hight_Mdl_RadioButton"
        Me.History_Option_Index_Hight_Mdl_RadioButton.Size = New System.Drawing.Size(177, 17)
        Me.History_Option_Index_Hight_Mdl_RadioButton.TabIndex = 2
        Me.History_Option_Index_Hight_Mdl_RadioButton.TabStop = True
        Me.History_Option_Index_Hight_Mdl_RadioButton.Text = "外枠と文字の間を広く表示"
        Me.History_Option_Index_Hight_Mdl_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Index_Hight_Mini_RadioButton
        '
        Me.History_Option_Index_Hight_Mini_RadioButton.AutoSize = True
        Me.History_Option_Index_Hight_Mini_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_Index_Hight_Mini_RadioButton.Location = New System.Drawing.Point(11, 16)
        Me.History_Option_Index_Hight_Mini_RadioButton.Name = "History_Option_Index_Hight_Mini_RadioButton"
        Me.History_Option_Index_Hight_Mini_RadioButton.Size = New System.Drawing.Size(177, 17)
        Me.History_Option_Index_Hight_Mini_RadioButton.TabIndex = 1
        Me.History_Option_Index_Hight_Mini_RadioButton.TabStop = True
        Me.History_Option_Index_Hight_Mini_RadioButton.Text = "外枠と文字の間を狭く表示"
        Me.History_Option_Index_Hight_Mini_RadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.History_Option_Filer_Beside_L_RadioButton)
        Me.GroupBox24.Controls.Add(Me.History_Option_Filer_Beside_M_RadioButton)
        Me.GroupBox24.Controls.Add(Me.History_Option_Filer_Beside_S_RadioButton)
        Me.GroupBox24.ForeColor = System.Drawing.Color.White
        Me.GroupBox24.Location = New System.Drawing.Point(5, 156)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(241, 46)
        Me.GroupBox24.TabIndex = 8
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "<簡易ファイラの設定>"
        '
        'History_Option_Filer_Beside_L_RadioButton
        '
        Me.History_Option_Filer_Beside_L_RadioButton.AutoSize = True
        Me.History_Option_Filer_Beside_L_RadioButton.Location = New System.Drawing.Point(169, 19)
        Me.History_Option_Filer_Beside_L_RadioButton.Name = "History_Option_Filer_Beside_L_RadioButton"
        Me.History_Option_Filer_Beside_L_RadioButton.Size = New System.Drawing.Size(68, 17)
        Me.History_Option_Filer_Beside_L_RadioButton.TabIndex = 2
        Me.History_Option_Filer_Beside_L_RadioButton.TabStop = True
        Me.History_Option_Filer_Beside_L_RadioButton.Text = "Ｌサイズ"
        Me.History_Option_Filer_Beside_L_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Filer_Beside_M_RadioButton
        '
        Me.History_Option_Filer_Beside_M_RadioButton.AutoSize = True
        Me.History_Option_Filer_Beside_M_RadioButton.Location = New System.Drawing.Point(90, 19)
        Me.History_Option_Filer_Beside_M_RadioButton.Name = "History_Option_Filer_Beside_M_RadioButton"
        Me.History_Option_Filer_Beside_M_RadioButton.Size = New System.Drawing.Size(72, 17)
        Me.History_Option_Filer_Beside_M_RadioButton.TabIndex = 1
        Me.History_Option_Filer_Beside_M_RadioButton.TabStop = True
        Me.History_Option_Filer_Beside_M_RadioButton.Text = "Ｍサイズ"
        Me.History_Option_Filer_Beside_M_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Filer_Beside_S_RadioButton
        '
        Me.History_Option_Filer_Beside_S_RadioButton.AutoSize = True
        Me.History_Option_Filer_Beside_S_RadioButton.Location = New System.Drawing.Point(11, 20)
        Me.History_Option_Filer_Beside_S_RadioButton.Name = "History_Option_Filer_Beside_S_RadioButton"
        Me.History_Option_Filer_Beside_S_RadioButton.Size = New System.Drawing.Size(70, 17)
        Me.History_Option_Filer_Beside_S_RadioButton.TabIndex = 0
        Me.History_Option_Filer_Beside_S_RadioButton.TabStop = True
        Me.History_Option_Filer_Beside_S_RadioButton.Text = "Ｓサイズ"
        Me.History_Option_Filer_Beside_S_RadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.History_Option_History_View_RadioButton)
        Me.GroupBox21.Controls.Add(Me.History_Option_History_Filer_RadioButton)
        Me.GroupBox21.ForeColor = System.Drawing.Color.White
        Me.GroupBox21.Location = New System.Drawing.Point(4, 6)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(488, 57)
        Me.GroupBox21.TabIndex = 7
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "＜アクセス履歴の表示＞"
        '
        'History_Option_History_View_RadioButton
        '
        Me.History_Option_History_View_RadioButton.AutoSize = True
        Me.History_Option_History_View_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_History_View_RadioButton.Location = New System.Drawing.Point(11, 32)
        Me.History_Option_History_View_RadioButton.Name = "History_Option_History_View_RadioButton"
        Me.History_Option_History_View_RadioButton.Size = New System.Drawing.Size(260, 17)
        Me.History_Option_History_View_RadioButton.TabIndex = 2
        Me.History_Option_History_View_RadioButton.TabStop = True
        Me.History_Option_History_View_RadioButton.Text = "アクセス履歴を「Data Grid View」で表示"
        Me.History_Option_History_View_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_History_Filer_RadioButton
        '
        Me.History_Option_History_Filer_RadioButton.AutoSize = True
        Me.History_Option_History_Filer_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_History_Filer_RadioButton.Location = New System.Drawing.Point(11, 15)
        Me.History_Option_History_Filer_RadioButton.Name = "History_Option_History_Filer_RadioButton"
        Me.History_Option_History_Filer_RadioButton.Size = New System.Drawing.Size(231, 17)
        Me.History_Option_History_Filer_RadioButton.TabIndex = 1
        Me.History_Option_History_Filer_RadioButton.TabStop = True
        Me.History_Option_History_Filer_RadioButton.Text = "アクセス履歴を「簡易ファイラ」で表示"
        Me.History_Option_History_Filer_RadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.History_Option_Index_Font_95_RadioButton)
        Me.GroupBox9.Controls.Add(Me.History_Option_Index_Font_100_RadioButton)
        Me.GroupBox9.Controls.Add(Me.History_Option_Index_Font_90_RadioButton)
        Me.GroupBox9.ForeColor = System.Drawing.Color.White
        Me.GroupBox9.Location = New System.Drawing.Point(5, 70)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(241, 80)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "＜アクセス履歴の表示フォント＞"
        '
        'History_Option_Index_Font_95_RadioButton
        '
        Me.History_Option_Index_Font_95_RadioButton.AutoSize = True
        Me.History_Option_Index_Font_95_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_Index_Font_95_RadioButton.Location = New System.Drawing.Point(11, 34)
        Me.History_Option_Index_Font_95_RadioButton.Name = "History_Option_Index_Font_95_RadioButton"
        Me.History_Option_Index_Font_95_RadioButton.Size = New System.Drawing.Size(211, 17)
        Me.History_Option_Index_Font_95_RadioButton.TabIndex = 1
        Me.History_Option_Index_Font_95_RadioButton.TabStop = True
        Me.History_Option_Index_Font_95_RadioButton.Text = "MS ゴシック, 9.5pt, style=Bold"
        Me.History_Option_Index_Font_95_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Index_Font_100_RadioButton
        '
        Me.History_Option_Index_Font_100_RadioButton.AutoSize = True
        Me.History_Option_Index_Font_100_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_Index_Font_100_RadioButton.Location = New System.Drawing.Point(11, 52)
        Me.History_Option_Index_Font_100_RadioButton.Name = "History_Option_Index_Font_100_RadioButton"
        Me.History_Option_Index_Font_100_RadioButton.Size = New System.Drawing.Size(207, 17)
        Me.History_Option_Index_Font_100_RadioButton.TabIndex = 2
        Me.History_Option_Index_Font_100_RadioButton.TabStop = True
        Me.History_Option_Index_Font_100_RadioButton.Text = "MS ゴシック, 10pt, style=Bold"
        Me.History_Option_Index_Font_100_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Index_Font_90_RadioButton
        '
        Me.History_Option_Index_Font_90_RadioButton.AutoSize = True
        Me.History_Option_Index_Font_90_RadioButton.ForeColor = System.Drawing.Color.White
        Me.History_Option_Index_Font_90_RadioButton.Location = New System.Drawing.Point(11, 16)
        Me.History_Option_Index_Font_90_RadioButton.Name = "History_Option_Index_Font_90_RadioButton"
        Me.History_Option_Index_Font_90_RadioButton.Size = New System.Drawing.Size(211, 17)
        Me.History_Option_Index_Font_90_RadioButton.TabIndex = 0
        Me.History_Option_Index_Font_90_RadioButton.TabStop = True
        Me.History_Option_Index_Font_90_RadioButton.Text = "MS ゴシック, 9.0pt, style=Bold"
        Me.History_Option_Index_Font_90_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_TagPage3
        '
        Me.History_Option_TagPage3.BackColor = System.Drawing.Color.Black
        Me.History_Option_TagPage3.Controls.Add(Me.GroupBox16)
        Me.History_Option_TagPage3.Location = New System.Drawing.Point(4, 23)
        Me.History_Option_TagPage3.Name = "History_Option_TagPage3"
        Me.History_Option_TagPage3.Size = New System.Drawing.Size(498, 427)
        Me.History_Option_TagPage3.TabIndex = 3
        Me.History_Option_TagPage3.Text = "　＜おまけ＞　"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.GroupBox20)
        Me.GroupBox16.Controls.Add(Me.GroupBox19)
        Me.GroupBox16.Controls.Add(Me.GroupBox18)
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Controls.Add(Me.GroupBox15)
        Me.GroupBox16.ForeColor = System.Drawing.Color.White
        Me.GroupBox16.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(487, 204)
        Me.GroupBox16.TabIndex = 7
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "＜おまけ＞"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Panel4)
        Me.GroupBox20.Controls.Add(Me.History_Option_Delete_Button)
        Me.GroupBox20.ForeColor = System.Drawing.Color.White
        Me.GroupBox20.Location = New System.Drawing.Point(246, 142)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(234, 55)
        Me.GroupBox20.TabIndex = 9
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "＜削除＞"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.History_Option_Delete_05_Button)
        Me.Panel4.Controls.Add(Me.History_Option_Delete_04_Button)
        Me.Panel4.Controls.Add(Me.History_Option_Delete_03_Button)
        Me.Panel4.Controls.Add(Me.History_Option_Delete_02_Button)
        Me.Panel4.Controls.Add(Me.History_Option_Delete_01_Button)
        Me.Panel4.Location = New System.Drawing.Point(60, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(160, 32)
        Me.Panel4.TabIndex = 3
        '
        'History_Option_Delete_05_Button
        '
        Me.History_Option_Delete_05_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Delete_05_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Delete_05_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Delete_05_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Delete_05_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Delete_05_Button.Location = New System.Drawing.Point(128, 0)
        Me.History_Option_Delete_05_Button.Name = "History_Option_Delete_05_Button"
        Me.History_Option_Delete_05_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Delete_05_Button.TabIndex = 5
        Me.History_Option_Delete_05_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Delete_04_Button
        '
        Me.History_Option_Delete_04_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Delete_04_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Delete_04_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Delete_04_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Delete_04_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Delete_04_Button.Location = New System.Drawing.Point(96, 0)
        Me.History_Option_Delete_04_Button.Name = "History_Option_Delete_04_Button"
        Me.History_Option_Delete_04_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Delete_04_Button.TabIndex = 4
        Me.History_Option_Delete_04_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Delete_03_Button
        '
        Me.History_Option_Delete_03_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Delete_03_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Delete_03_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Delete_03_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Delete_03_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Delete_03_Button.Location = New System.Drawing.Point(64, 0)
        Me.History_Option_Delete_03_Button.Name = "History_Option_Delete_03_Button"
        Me.History_Option_Delete_03_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Delete_03_Button.TabIndex = 3
        Me.History_Option_Delete_03_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Delete_02_Button
        '
        Me.History_Option_Delete_02_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Delete_02_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Delete_02_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Delete_02_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Delete_02_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Delete_02_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Option_Delete_02_Button.Name = "History_Option_Delete_02_Button"
        Me.History_Option_Delete_02_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Delete_02_Button.TabIndex = 2
        Me.History_Option_Delete_02_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Delete_01_Button
        '
        Me.History_Option_Delete_01_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Delete_01_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Delete_01_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Delete_01_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Delete_01_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Delete_01_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Option_Delete_01_Button.Name = "History_Option_Delete_01_Button"
        Me.History_Option_Delete_01_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Delete_01_Button.TabIndex = 1
        Me.History_Option_Delete_01_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Delete_Button
        '
        Me.History_Option_Delete_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Delete_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Delete_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Delete_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Delete_Button.Location = New System.Drawing.Point(15, 16)
        Me.History_Option_Delete_Button.Name = "History_Option_Delete_Button"
        Me.History_Option_Delete_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Delete_Button.TabIndex = 2
        Me.History_Option_Delete_Button.UseVisualStyleBackColor = False
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Panel2)
        Me.GroupBox19.Controls.Add(Me.History_Option_Caution_Button)
        Me.GroupBox19.ForeColor = System.Drawing.Color.White
        Me.GroupBox19.Location = New System.Drawing.Point(8, 142)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(234, 55)
        Me.GroupBox19.TabIndex = 8
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "＜注意＞"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.History_Option_Caution_05_Button)
        Me.Panel2.Controls.Add(Me.History_Option_Caution_04_Button)
        Me.Panel2.Controls.Add(Me.History_Option_Caution_03_Button)
        Me.Panel2.Controls.Add(Me.History_Option_Caution_02_Button)
        Me.Panel2.Controls.Add(Me.History_Option_Caution_01_Button)
        Me.Panel2.Location = New System.Drawing.Point(60, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(160, 32)
        Me.Panel2.TabIndex = 3
        '
        'History_Option_Caution_05_Button
        '
        Me.History_Option_Caution_05_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Caution_05_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Caution_05_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Caution_05_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Caution_05_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Caution_05_Button.Location = New System.Drawing.Point(128, 0)
        Me.History_Option_Caution_05_Button.Name = "History_Option_Caution_05_Button"
        Me.History_Option_Caution_05_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Caution_05_Button.TabIndex = 5
        Me.History_Option_Caution_05_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Caution_04_Button
        '
        Me.History_Option_Caution_04_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Caution_04_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Caution_04_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Caution_04_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Caution_04_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Caution_04_Button.Location = New System.Drawing.Point(96, 0)
        Me.History_Option_Caution_04_Button.Name = "History_Option_Caution_04_Button"
        Me.History_Option_Caution_04_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Caution_04_Button.TabIndex = 4
        Me.History_Option_Caution_04_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Caution_03_Button
        '
        Me.History_Option_Caution_03_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Caution_03_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Caution_03_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Caution_03_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Caution_03_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Caution_03_Button.Location = New System.Drawing.Point(64, 0)
        Me.History_Option_Caution_03_Button.Name = "History_Option_Caution_03_Button"
        Me.History_Option_Caution_03_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Caution_03_Button.TabIndex = 3
        Me.History_Option_Caution_03_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Caution_02_Button
        '
        Me.History_Option_Caution_02_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Caution_02_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Caution_02_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Caution_02_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Caution_02_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Caution_02_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Option_Caution_02_Button.Name = "History_Option_Caution_02_Button"
        Me.History_Option_Caution_02_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Caution_02_Button.TabIndex = 2
        Me.History_Option_Caution_02_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Caution_01_Button
        '
        Me.History_Option_Caution_01_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Caution_01_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Caution_01_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Caution_01_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Caution_01_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Caution_01_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Option_Caution_01_Button.Name = "History_Option_Caution_01_Button"
        Me.History_Option_Caution_01_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Caution_01_Button.TabIndex = 1
        Me.History_Option_Caution_01_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Caution_Button
        '
        Me.History_Option_Caution_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Caution_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Caution_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Caution_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Caution_Button.Location = New System.Drawing.Point(15, 16)
        Me.History_Option_Caution_Button.Name = "History_Option_Caution_Button"
        Me.History_Option_Caution_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Caution_Button.TabIndex = 2
        Me.History_Option_Caution_Button.UseVisualStyleBackColor = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Panel3)
        Me.GroupBox18.Controls.Add(Me.History_Option_Folder_Select_Button)
        Me.GroupBox18.ForeColor = System.Drawing.Color.White
        Me.GroupBox18.Location = New System.Drawing.Point(246, 82)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(234, 55)
        Me.GroupBox18.TabIndex = 7
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "＜チェック＞"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.History_Option_Folder_Select_05_Button)
        Me.Panel3.Controls.Add(Me.History_Option_Folder_Select_04_Button)
        Me.Panel3.Controls.Add(Me.History_Option_Folder_Select_03_Button)
        Me.Panel3.Controls.Add(Me.History_Option_Folder_Select_02_Button)
        Me.Panel3.Controls.Add(Me.History_Option_Folder_Select_01_Button)
        Me.Panel3.Location = New System.Drawing.Point(60, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(160, 32)
        Me.Panel3.TabIndex = 3
        '
        'History_Option_Folder_Select_05_Button
        '
        Me.History_Option_Folder_Select_05_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Select_05_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Select_05_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Select_05_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Select_05_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Select_05_Button.Location = New System.Drawing.Point(128, 0)
        Me.History_Option_Folder_Select_05_Button.Name = "History_Option_Folder_Select_05_Button"
        Me.History_Option_Folder_Select_05_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Select_05_Button.TabIndex = 4
        Me.History_Option_Folder_Select_05_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Select_04_Button
        '
        Me.History_Option_Folder_Select_04_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Select_04_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Select_04_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Select_04_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Select_04_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Select_04_Button.Location = New System.Drawing.Point(96, 0)
        Me.History_Option_Folder_Select_04_Button.Name = "History_Option_Folder_Select_04_Button"
        Me.History_Option_Folder_Select_04_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Select_04_Button.TabIndex = 3
        Me.History_Option_Folder_Select_04_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Select_03_Button
        '
        Me.History_Option_Folder_Select_03_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Select_03_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Select_03_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Select_03_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Select_03_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Select_03_Button.Location = New System.Drawing.Point(64, 0)
        Me.History_Option_Folder_Select_03_Button.Name = "History_Option_Folder_Select_03_Button"
        Me.History_Option_Folder_Select_03_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Select_03_Button.TabIndex = 2
        Me.History_Option_Folder_Select_03_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Select_02_Button
        '
        Me.History_Option_Folder_Select_02_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Select_02_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Select_02_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Select_02_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Select_02_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Select_02_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Option_Folder_Select_02_Button.Name = "History_Option_Folder_Select_02_Button"
        Me.History_Option_Folder_Select_02_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Select_02_Button.TabIndex = 1
        Me.History_Option_Folder_Select_02_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Select_01_Button
        '
        Me.History_Option_Folder_Select_01_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Select_01_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Select_01_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Select_01_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Select_01_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Select_01_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Option_Folder_Select_01_Button.Name = "History_Option_Folder_Select_01_Button"
        Me.History_Option_Folder_Select_01_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Select_01_Button.TabIndex = 0
        Me.History_Option_Folder_Select_01_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Select_Button
        '
        Me.History_Option_Folder_Select_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Select_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Select_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Select_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Select_Button.Location = New System.Drawing.Point(15, 16)
        Me.History_Option_Folder_Select_Button.Name = "History_Option_Folder_Select_Button"
        Me.History_Option_Folder_Select_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Select_Button.TabIndex = 2
        Me.History_Option_Folder_Select_Button.UseVisualStyleBackColor = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Panel1)
        Me.GroupBox17.Controls.Add(Me.History_Option_Folder_Icon_Button)
        Me.GroupBox17.ForeColor = System.Drawing.Color.White
        Me.GroupBox17.Location = New System.Drawing.Point(7, 82)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(234, 55)
        Me.GroupBox17.TabIndex = 6
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "＜フォルダ＞"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.History_Option_Folder_Icon_05_Button)
        Me.Panel1.Controls.Add(Me.History_Option_Folder_Icon_04_Button)
        Me.Panel1.Controls.Add(Me.History_Option_Folder_Icon_03_Button)
        Me.Panel1.Controls.Add(Me.History_Option_Folder_Icon_02_Button)
        Me.Panel1.Controls.Add(Me.History_Option_Folder_Icon_01_Button)
        Me.Panel1.Location = New System.Drawing.Point(62, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 32)
        Me.Panel1.TabIndex = 1
        '
        'History_Option_Folder_Icon_05_Button
        '
        Me.History_Option_Folder_Icon_05_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Icon_05_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Icon_05_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Icon_05_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Icon_05_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Icon_05_Button.Location = New System.Drawing.Point(128, 0)
        Me.History_Option_Folder_Icon_05_Button.Name = "History_Option_Folder_Icon_05_Button"
        Me.History_Option_Folder_Icon_05_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Icon_05_Button.TabIndex = 4
        Me.History_Option_Folder_Icon_05_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Icon_04_Button
        '
        Me.History_Option_Folder_Icon_04_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Icon_04_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Icon_04_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Icon_04_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Icon_04_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Icon_04_Button.Location = New System.Drawing.Point(96, 0)
        Me.History_Option_Folder_Icon_04_Button.Name = "History_Option_Folder_Icon_04_Button"
        Me.History_Option_Folder_Icon_04_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Icon_04_Button.TabIndex = 3
        Me.History_Option_Folder_Icon_04_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Icon_03_Button
        '
        Me.History_Option_Folder_Icon_03_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Icon_03_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Icon_03_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Icon_03_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Icon_03_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Icon_03_Button.Location = New System.Drawing.Point(64, 0)
        Me.History_Option_Folder_Icon_03_Button.Name = "History_Option_Folder_Icon_03_Button"
        Me.History_Option_Folder_Icon_03_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Icon_03_Button.TabIndex = 2
        Me.History_Option_Folder_Icon_03_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Icon_02_Button
        '
        Me.History_Option_Folder_Icon_02_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Icon_02_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Icon_02_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Icon_02_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Icon_02_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Icon_02_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Option_Folder_Icon_02_Button.Name = "History_Option_Folder_Icon_02_Button"
        Me.History_Option_Folder_Icon_02_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Icon_02_Button.TabIndex = 1
        Me.History_Option_Folder_Icon_02_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Icon_01_Button
        '
        Me.History_Option_Folder_Icon_01_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Icon_01_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Icon_01_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Option_Folder_Icon_01_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Icon_01_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Icon_01_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Option_Folder_Icon_01_Button.Name = "History_Option_Folder_Icon_01_Button"
        Me.History_Option_Folder_Icon_01_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Icon_01_Button.TabIndex = 0
        Me.History_Option_Folder_Icon_01_Button.UseVisualStyleBackColor = False
        '
        'History_Option_Folder_Icon_Button
        '
        Me.History_Option_Folder_Icon_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Option_Folder_Icon_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Option_Folder_Icon_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Option_Folder_Icon_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Option_Folder_Icon_Button.Location = New System.Drawing.Point(17, 16)
        Me.History_Option_Folder_Icon_Button.Name = "History_Option_Folder_Icon_Button"
        Me.History_Option_Folder_Icon_Button.Size = New System.Drawing.Size(32, 32)
        Me.History_Option_Folder_Icon_Button.TabIndex = 0
        Me.History_Option_Folder_Icon_Button.UseVisualStyleBackColor = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.History_Option_Back_RadioButton_118_SlateGray)
        Me.GroupBox15.Controls.Add(Me.History_Option_Back_RadioButton_101_Peru)
        Me.GroupBox15.Controls.Add(Me.History_Option_Back_RadioButton_88_Navy)
        Me.GroupBox15.Controls.Add(Me.History_Option_Back_RadioButton_49_Indigo)
        Me.GroupBox15.Controls.Add(Me.History_Option_Back_RadioButton_40_DimGray)
        Me.GroupBox15.Controls.Add(Me.History_Option_Back_RadioButton_7_Black)
        Me.GroupBox15.ForeColor = System.Drawing.Color.White
        Me.GroupBox15.Location = New System.Drawing.Point(7, 17)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(473, 60)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "＜メニューのバックカラー＞"
        '
        'History_Option_Back_RadioButton_118_SlateGray
        '
        Me.History_Option_Back_RadioButton_118_SlateGray.AutoSize = True
        Me.History_Option_Back_RadioButton_118_SlateGray.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Option_Back_RadioButton_118_SlateGray.Location = New System.Drawing.Point(322, 32)
        Me.History_Option_Back_RadioButton_118_SlateGray.Name = "History_Option_Back_RadioButton_118_SlateGray"
        Me.History_Option_Back_RadioButton_118_SlateGray.Size = New System.Drawing.Size(124, 21)
        Me.History_Option_Back_RadioButton_118_SlateGray.TabIndex = 5
        Me.History_Option_Back_RadioButton_118_SlateGray.TabStop = True
        Me.History_Option_Back_RadioButton_118_SlateGray.Text = "118 SlateGray"
        Me.History_Option_Back_RadioButton_118_SlateGray.UseVisualStyleBackColor = True
        '
        'History_Option_Back_RadioButton_101_Peru
        '
        Me.History_Option_Back_RadioButton_101_Peru.AutoSize = True
        Me.History_Option_Back_RadioButton_101_Peru.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Option_Back_RadioButton_101_Peru.Location = New System.Drawing.Point(322, 14)
        Me.History_Option_Back_RadioButton_101_Peru.Name = "History_Option_Back_RadioButton_101_Peru"
        Me.History_Option_Back_RadioButton_101_Peru.Size = New System.Drawing.Size(89, 21)
        Me.History_Option_Back_RadioButton_101_Peru.TabIndex = 4
        Me.History_Option_Back_RadioButton_101_Peru.TabStop = True
        Me.History_Option_Back_RadioButton_101_Peru.Text = "101 Peru"
        Me.History_Option_Back_RadioButton_101_Peru.UseVisualStyleBackColor = True
        '
        'History_Option_Back_RadioButton_88_Navy
        '
        Me.History_Option_Back_RadioButton_88_Navy.AutoSize = True
        Me.History_Option_Back_RadioButton_88_Navy.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Option_Back_RadioButton_88_Navy.Location = New System.Drawing.Point(184, 32)
        Me.History_Option_Back_RadioButton_88_Navy.Name = "History_Option_Back_RadioButton_88_Navy"
        Me.History_Option_Back_RadioButton_88_Navy.Size = New System.Drawing.Size(83, 21)
        Me.History_Option_Back_RadioButton_88_Navy.TabIndex = 3
        Me.History_Option_Back_RadioButton_88_Navy.TabStop = True
        Me.History_Option_Back_RadioButton_88_Navy.Text = "88 Navy"
        Me.History_Option_Back_RadioButton_88_Navy.UseVisualStyleBackColor = True
        '
        'History_Option_Back_RadioButton_49_Indigo
        '
        Me.History_Option_Back_RadioButton_49_Indigo.AutoSize = True
        Me.History_Option_Back_RadioButton_49_Indigo.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Option_Back_RadioButton_49_Indigo.Location = New System.Drawing.Point(184, 14)
        Me.History_Option_Back_RadioButton_49_Indigo.Name = "History_Option_Back_RadioButton_49_Indigo"
        Me.History_Option_Back_RadioButton_49_Indigo.Size = New System.Drawing.Size(94, 21)
        Me.History_Option_Back_RadioButton_49_Indigo.TabIndex = 2
        Me.History_Option_Back_RadioButton_49_Indigo.TabStop = True
        Me.History_Option_Back_RadioButton_49_Indigo.Text = "49 Indigo"
        Me.History_Option_Back_RadioButton_49_Indigo.UseVisualStyleBackColor = True
        '
        'History_Option_Back_RadioButton_40_DimGray
        '
        Me.History_Option_Back_RadioButton_40_DimGray.AutoSize = True
        Me.History_Option_Back_RadioButton_40_DimGray.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Option_Back_RadioButton_40_DimGray.Location = New System.Drawing.Point(10, 31)
        Me.History_Option_Back_RadioButton_40_DimGray.Name = "History_Option_Back_RadioButton_40_DimGray"
        Me.History_Option_Back_RadioButton_40_DimGray.Size = New System.Drawing.Size(107, 21)
        Me.History_Option_Back_RadioButton_40_DimGray.TabIndex = 1
        Me.History_Option_Back_RadioButton_40_DimGray.TabStop = True
        Me.History_Option_Back_RadioButton_40_DimGray.Text = "40 DimGray"
        Me.History_Option_Back_RadioButton_40_DimGray.UseVisualStyleBackColor = True
        '
        'History_Option_Back_RadioButton_7_Black
        '
        Me.History_Option_Back_RadioButton_7_Black.AutoSize = True
        Me.History_Option_Back_RadioButton_7_Black.Font = New System.Drawing.Font("Meiryo UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Option_Back_RadioButton_7_Black.Location = New System.Drawing.Point(10, 14)
        Me.History_Option_Back_RadioButton_7_Black.Name = "History_Option_Back_RadioButton_7_Black"
        Me.History_Option_Back_RadioButton_7_Black.Size = New System.Drawing.Size(89, 21)
        Me.History_Option_Back_RadioButton_7_Black.TabIndex = 0
        Me.History_Option_Back_RadioButton_7_Black.TabStop = True
        Me.History_Option_Back_RadioButton_7_Black.Text = " 7 Black　"
        Me.History_Option_Back_RadioButton_7_Black.UseVisualStyleBackColor = True
        '
        'History_Option_Watcher_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(515, 495)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_Option_TabControl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.History_Menu_Term_Button)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.Gray
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "History_Option_Watcher_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Watcher_Option"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.History_Option_Lwft_Menu_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.History_Option_TabControl.ResumeLayout(False)
        Me.History_Option_TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Hisstory_Option_History_Check_File_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hisstory_Option_History_Check_Time_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hisstory_Option_History_Buff_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.History_Option_History_Day_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.History_Option_Watcher_Timer_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.History_Option_Short_Message_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.History_Option_TabPage2.ResumeLayout(False)
        Me.History_Option_TabPage4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.History_Option_TagPage3.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
