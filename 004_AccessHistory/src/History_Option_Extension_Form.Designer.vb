<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Option_Extension_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Option_Extension_Form))
        Me.History_Menu_Exe_GroupBox = New System.Windows.Forms.GroupBox()
        Me.History_Menu_Exe_FileListBox = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.History_Menu_Exe_Kaku_TextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.History_Menu_Exe_DriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.History_Search_DirListBox = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.History_Menu_Exe_Operand_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.History_Menu_Exe_Operand_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Exe_Comment_Label = New System.Windows.Forms.Label()
        Me.History_Exe_Update_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.History_Menu_Exe_Path_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Menu_Exe_Image_PictureBox = New System.Windows.Forms.PictureBox()
        Me.History_Exe_Delete_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Exe_Term_Button = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.History_Ext_Add_Kaku_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Menu_Exe_UP_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Exe_DOWN_Button = New System.Windows.Forms.Button()
        Me.History_Manu_List_GroupBox = New System.Windows.Forms.GroupBox()
        Me.History_Ext_App_Add_Button = New System.Windows.Forms.Button()
        Me.History_Ext_Hold_Button = New System.Windows.Forms.Button()
        Me.History_Ext_ListBox = New System.Windows.Forms.ListBox()
        Me.History_Exe_Activ_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Exe_All_Delete_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Exe_Sort_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Add_Windows_Button = New System.Windows.Forms.Button()
        Me.History_Ext_Add_Comment_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Ext_Add_Kaku_Button = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.History_Extension_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Menu_Exe_Icon_Button = New System.Windows.Forms.Button()
        Me.History_App_SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.History_Menu_Exe_GroupBox.SuspendLayout()
        CType(Me.History_Menu_Exe_Image_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.History_Manu_List_GroupBox.SuspendLayout()
        CType(Me.History_App_SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.History_App_SplitContainer.Panel1.SuspendLayout()
        Me.History_App_SplitContainer.Panel2.SuspendLayout()
        Me.History_App_SplitContainer.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Menu_Exe_GroupBox
        '
        Me.History_Menu_Exe_GroupBox.BackColor = System.Drawing.Color.Black
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_App_SplitContainer)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_Menu_Exe_Kaku_TextBox)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.Label2)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_Menu_Exe_Operand_CheckBox)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.Label4)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_Menu_Exe_Operand_TextBox)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_Exe_Comment_Label)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_Exe_Update_Button)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.Label1)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_Menu_Exe_Path_TextBox)
        Me.History_Menu_Exe_GroupBox.Controls.Add(Me.History_Menu_Exe_Image_PictureBox)
        Me.History_Menu_Exe_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_GroupBox.Location = New System.Drawing.Point(2, 352)
        Me.History_Menu_Exe_GroupBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_GroupBox.Name = "History_Menu_Exe_GroupBox"
        Me.History_Menu_Exe_GroupBox.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_GroupBox.Size = New System.Drawing.Size(658, 303)
        Me.History_Menu_Exe_GroupBox.TabIndex = 1
        Me.History_Menu_Exe_GroupBox.TabStop = False
        Me.History_Menu_Exe_GroupBox.Text = "＜拡張子とアプリケーションの登録・更新＞"
        '
        'History_Menu_Exe_FileListBox
        '
        Me.History_Menu_Exe_FileListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_FileListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Menu_Exe_FileListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Menu_Exe_FileListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_FileListBox.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_FileListBox.FormattingEnabled = True
        Me.History_Menu_Exe_FileListBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Menu_Exe_FileListBox.Name = "History_Menu_Exe_FileListBox"
        Me.History_Menu_Exe_FileListBox.Pattern = "*.exe"
        Me.History_Menu_Exe_FileListBox.Size = New System.Drawing.Size(426, 184)
        Me.History_Menu_Exe_FileListBox.TabIndex = 6
        '
        'History_Menu_Exe_Kaku_TextBox
        '
        Me.History_Menu_Exe_Kaku_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_Kaku_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Menu_Exe_Kaku_TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.History_Menu_Exe_Kaku_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_Kaku_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_Kaku_TextBox.Location = New System.Drawing.Point(95, 17)
        Me.History_Menu_Exe_Kaku_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_Kaku_TextBox.Name = "History_Menu_Exe_Kaku_TextBox"
        Me.History_Menu_Exe_Kaku_TextBox.ReadOnly = True
        Me.History_Menu_Exe_Kaku_TextBox.Size = New System.Drawing.Size(140, 13)
        Me.History_Menu_Exe_Kaku_TextBox.TabIndex = 0
        Me.History_Menu_Exe_Kaku_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(139, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "＜起動アプリケーションの選択＞"
        '
        'History_Menu_Exe_DriveListBox
        '
        Me.History_Menu_Exe_DriveListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_DriveListBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_Exe_DriveListBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Exe_DriveListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_DriveListBox.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_DriveListBox.FormattingEnabled = True
        Me.History_Menu_Exe_DriveListBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Menu_Exe_DriveListBox.Name = "History_Menu_Exe_DriveListBox"
        Me.History_Menu_Exe_DriveListBox.Size = New System.Drawing.Size(150, 21)
        Me.History_Menu_Exe_DriveListBox.TabIndex = 4
        '
        'History_Search_DirListBox
        '
        Me.History_Search_DirListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Search_DirListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Search_DirListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Search_DirListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Search_DirListBox.ForeColor = System.Drawing.Color.White
        Me.History_Search_DirListBox.FormattingEnabled = True
        Me.History_Search_DirListBox.IntegralHeight = False
        Me.History_Search_DirListBox.Location = New System.Drawing.Point(0, 21)
        Me.History_Search_DirListBox.Name = "History_Search_DirListBox"
        Me.History_Search_DirListBox.Size = New System.Drawing.Size(214, 163)
        Me.History_Search_DirListBox.TabIndex = 5
        '
        'History_Menu_Exe_Operand_CheckBox
        '
        Me.History_Menu_Exe_Operand_CheckBox.AutoSize = True
        Me.History_Menu_Exe_Operand_CheckBox.Location = New System.Drawing.Point(59, 67)
        Me.History_Menu_Exe_Operand_CheckBox.Name = "History_Menu_Exe_Operand_CheckBox"
        Me.History_Menu_Exe_Operand_CheckBox.Size = New System.Drawing.Size(90, 17)
        Me.History_Menu_Exe_Operand_CheckBox.TabIndex = 1
        Me.History_Menu_Exe_Operand_CheckBox.Text = "ファイルパス"
        Me.History_Menu_Exe_Operand_CheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(21, 69)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "引数"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Menu_Exe_Operand_TextBox
        '
        Me.History_Menu_Exe_Operand_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_Operand_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Menu_Exe_Operand_TextBox.Cursor = System.Windows.Forms.Cursors.UpArrow
        Me.History_Menu_Exe_Operand_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_Operand_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_Operand_TextBox.Location = New System.Drawing.Point(147, 64)
        Me.History_Menu_Exe_Operand_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_Operand_TextBox.Name = "History_Menu_Exe_Operand_TextBox"
        Me.History_Menu_Exe_Operand_TextBox.Size = New System.Drawing.Size(505, 20)
        Me.History_Menu_Exe_Operand_TextBox.TabIndex = 2
        Me.History_Menu_Exe_Operand_TextBox.Text = """%1"" "
        '
        'History_Exe_Comment_Label
        '
        Me.History_Exe_Comment_Label.AutoSize = True
        Me.History_Exe_Comment_Label.BackColor = System.Drawing.Color.Black
        Me.History_Exe_Comment_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Exe_Comment_Label.ForeColor = System.Drawing.Color.White
        Me.History_Exe_Comment_Label.Location = New System.Drawing.Point(243, 17)
        Me.History_Exe_Comment_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.History_Exe_Comment_Label.Name = "History_Exe_Comment_Label"
        Me.History_Exe_Comment_Label.Size = New System.Drawing.Size(48, 13)
        Me.History_Exe_Comment_Label.TabIndex = 7
        Me.History_Exe_Comment_Label.Text = "コメント"
        '
        'History_Exe_Update_Button
        '
        Me.History_Exe_Update_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Exe_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Exe_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Exe_Update_Button.ForeColor = System.Drawing.Color.White
        Me.History_Exe_Update_Button.Location = New System.Drawing.Point(590, 87)
        Me.History_Exe_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Exe_Update_Button.Name = "History_Exe_Update_Button"
        Me.History_Exe_Update_Button.Size = New System.Drawing.Size(62, 23)
        Me.History_Exe_Update_Button.TabIndex = 3
        Me.History_Exe_Update_Button.Text = "更新"
        Me.History_Exe_Update_Button.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(51, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "拡張子"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Menu_Exe_Path_TextBox
        '
        Me.History_Menu_Exe_Path_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_Path_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Menu_Exe_Path_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_Path_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_Path_TextBox.Location = New System.Drawing.Point(54, 33)
        Me.History_Menu_Exe_Path_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_Path_TextBox.Multiline = True
        Me.History_Menu_Exe_Path_TextBox.Name = "History_Menu_Exe_Path_TextBox"
        Me.History_Menu_Exe_Path_TextBox.ReadOnly = True
        Me.History_Menu_Exe_Path_TextBox.Size = New System.Drawing.Size(598, 28)
        Me.History_Menu_Exe_Path_TextBox.TabIndex = 9
        Me.History_Menu_Exe_Path_TextBox.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2"
        '
        'History_Menu_Exe_Image_PictureBox
        '
        Me.History_Menu_Exe_Image_PictureBox.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_Image_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Menu_Exe_Image_PictureBox.Location = New System.Drawing.Point(10, 21)
        Me.History_Menu_Exe_Image_PictureBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_Image_PictureBox.Name = "History_Menu_Exe_Image_PictureBox"
        Me.History_Menu_Exe_Image_PictureBox.Size = New System.Drawing.Size(36, 36)
        Me.History_Menu_Exe_Image_PictureBox.TabIndex = 1
        Me.History_Menu_Exe_Image_PictureBox.TabStop = False
        '
        'History_Exe_Delete_Button
        '
        Me.History_Exe_Delete_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Exe_Delete_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Exe_Delete_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Exe_Delete_Button.ForeColor = System.Drawing.Color.White
        Me.History_Exe_Delete_Button.Location = New System.Drawing.Point(430, 262)
        Me.History_Exe_Delete_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Exe_Delete_Button.Name = "History_Exe_Delete_Button"
        Me.History_Exe_Delete_Button.Size = New System.Drawing.Size(58, 23)
        Me.History_Exe_Delete_Button.TabIndex = 4
        Me.History_Exe_Delete_Button.Text = "削除"
        Me.History_Exe_Delete_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Exe_Term_Button
        '
        Me.History_Menu_Exe_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Exe_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_Term_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_Term_Button.Location = New System.Drawing.Point(585, 5)
        Me.History_Menu_Exe_Term_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_Term_Button.Name = "History_Menu_Exe_Term_Button"
        Me.History_Menu_Exe_Term_Button.Size = New System.Drawing.Size(69, 24)
        Me.History_Menu_Exe_Term_Button.TabIndex = 3
        Me.History_Menu_Exe_Term_Button.Text = "閉じる"
        Me.History_Menu_Exe_Term_Button.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(184, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(239, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "＜拡張子と起動アプリケーションの設定＞"
        '
        'History_Ext_Add_Kaku_TextBox
        '
        Me.History_Ext_Add_Kaku_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Ext_Add_Kaku_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Ext_Add_Kaku_TextBox.Cursor = System.Windows.Forms.Cursors.UpArrow
        Me.History_Ext_Add_Kaku_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Ext_Add_Kaku_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Ext_Add_Kaku_TextBox.Location = New System.Drawing.Point(52, 288)
        Me.History_Ext_Add_Kaku_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Ext_Add_Kaku_TextBox.Name = "History_Ext_Add_Kaku_TextBox"
        Me.History_Ext_Add_Kaku_TextBox.Size = New System.Drawing.Size(127, 20)
        Me.History_Ext_Add_Kaku_TextBox.TabIndex = 8
        Me.History_Ext_Add_Kaku_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'History_Menu_Exe_UP_Button
        '
        Me.History_Menu_Exe_UP_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_UP_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Exe_UP_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_UP_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_UP_Button.Location = New System.Drawing.Point(52, 263)
        Me.History_Menu_Exe_UP_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_UP_Button.Name = "History_Menu_Exe_UP_Button"
        Me.History_Menu_Exe_UP_Button.Size = New System.Drawing.Size(50, 23)
        Me.History_Menu_Exe_UP_Button.TabIndex = 0
        Me.History_Menu_Exe_UP_Button.Text = "↑"
        Me.History_Menu_Exe_UP_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Exe_DOWN_Button
        '
        Me.History_Menu_Exe_DOWN_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_DOWN_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Exe_DOWN_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_DOWN_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_DOWN_Button.Location = New System.Drawing.Point(103, 263)
        Me.History_Menu_Exe_DOWN_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_DOWN_Button.Name = "History_Menu_Exe_DOWN_Button"
        Me.History_Menu_Exe_DOWN_Button.Size = New System.Drawing.Size(50, 23)
        Me.History_Menu_Exe_DOWN_Button.TabIndex = 2
        Me.History_Menu_Exe_DOWN_Button.Text = "↓"
        Me.History_Menu_Exe_DOWN_Button.UseVisualStyleBackColor = False
        '
        'History_Manu_List_GroupBox
        '
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Ext_App_Add_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Ext_Hold_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Ext_ListBox)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Exe_Activ_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Menu_Exe_All_Delete_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Menu_Exe_Sort_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Menu_Add_Windows_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Ext_Add_Comment_TextBox)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Ext_Add_Kaku_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.Label5)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Menu_Exe_DOWN_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Menu_Exe_UP_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Exe_Delete_Button)
        Me.History_Manu_List_GroupBox.Controls.Add(Me.History_Ext_Add_Kaku_TextBox)
        Me.History_Manu_List_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Manu_List_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Manu_List_GroupBox.Location = New System.Drawing.Point(2, 32)
        Me.History_Manu_List_GroupBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Manu_List_GroupBox.Name = "History_Manu_List_GroupBox"
        Me.History_Manu_List_GroupBox.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Manu_List_GroupBox.Size = New System.Drawing.Size(658, 314)
        Me.History_Manu_List_GroupBox.TabIndex = 0
        Me.History_Manu_List_GroupBox.TabStop = False
        Me.History_Manu_List_GroupBox.Text = "＜アクセス履歴の対象拡張子と起動アプリケーション＞"
        '
        'History_Ext_App_Add_Button
        '
        Me.History_Ext_App_Add_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Ext_App_Add_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Ext_App_Add_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Ext_App_Add_Button.ForeColor = System.Drawing.Color.White
        Me.History_Ext_App_Add_Button.Location = New System.Drawing.Point(161, 262)
        Me.History_Ext_App_Add_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Ext_App_Add_Button.Name = "History_Ext_App_Add_Button"
        Me.History_Ext_App_Add_Button.Size = New System.Drawing.Size(86, 23)
        Me.History_Ext_App_Add_Button.TabIndex = 25
        Me.History_Ext_App_Add_Button.Text = "アプリの登録"
        Me.History_Ext_App_Add_Button.UseVisualStyleBackColor = False
        '
        'History_Ext_Hold_Button
        '
        Me.History_Ext_Hold_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Ext_Hold_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Ext_Hold_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Ext_Hold_Button.ForeColor = System.Drawing.Color.White
        Me.History_Ext_Hold_Button.Location = New System.Drawing.Point(314, 262)
        Me.History_Ext_Hold_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Ext_Hold_Button.Name = "History_Ext_Hold_Button"
        Me.History_Ext_Hold_Button.Size = New System.Drawing.Size(58, 23)
        Me.History_Ext_Hold_Button.TabIndex = 24
        Me.History_Ext_Hold_Button.Text = "Hold"
        Me.History_Ext_Hold_Button.UseVisualStyleBackColor = False
        '
        'History_Ext_ListBox
        '
        Me.History_Ext_ListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Ext_ListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Ext_ListBox.ForeColor = System.Drawing.Color.White
        Me.History_Ext_ListBox.FormattingEnabled = True
        Me.History_Ext_ListBox.Location = New System.Drawing.Point(4, 16)
        Me.History_Ext_ListBox.Name = "History_Ext_ListBox"
        Me.History_Ext_ListBox.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.History_Ext_ListBox.Size = New System.Drawing.Size(650, 238)
        Me.History_Ext_ListBox.TabIndex = 23
        '
        'History_Exe_Activ_Button
        '
        Me.History_Exe_Activ_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Exe_Activ_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Exe_Activ_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Exe_Activ_Button.ForeColor = System.Drawing.Color.White
        Me.History_Exe_Activ_Button.Location = New System.Drawing.Point(256, 262)
        Me.History_Exe_Activ_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Exe_Activ_Button.Name = "History_Exe_Activ_Button"
        Me.History_Exe_Activ_Button.Size = New System.Drawing.Size(58, 23)
        Me.History_Exe_Activ_Button.TabIndex = 21
        Me.History_Exe_Activ_Button.Text = "Activ"
        Me.History_Exe_Activ_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Exe_All_Delete_Button
        '
        Me.History_Menu_Exe_All_Delete_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_All_Delete_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Exe_All_Delete_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_All_Delete_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_All_Delete_Button.Location = New System.Drawing.Point(488, 263)
        Me.History_Menu_Exe_All_Delete_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_All_Delete_Button.Name = "History_Menu_Exe_All_Delete_Button"
        Me.History_Menu_Exe_All_Delete_Button.Size = New System.Drawing.Size(58, 23)
        Me.History_Menu_Exe_All_Delete_Button.TabIndex = 5
        Me.History_Menu_Exe_All_Delete_Button.Text = "全削除"
        Me.History_Menu_Exe_All_Delete_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Exe_Sort_Button
        '
        Me.History_Menu_Exe_Sort_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Exe_Sort_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Exe_Sort_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Exe_Sort_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Exe_Sort_Button.Location = New System.Drawing.Point(372, 262)
        Me.History_Menu_Exe_Sort_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Exe_Sort_Button.Name = "History_Menu_Exe_Sort_Button"
        Me.History_Menu_Exe_Sort_Button.Size = New System.Drawing.Size(58, 23)
        Me.History_Menu_Exe_Sort_Button.TabIndex = 3
        Me.History_Menu_Exe_Sort_Button.Text = "ソート"
        Me.History_Menu_Exe_Sort_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Add_Windows_Button
        '
        Me.History_Menu_Add_Windows_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Add_Windows_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Add_Windows_Button.Font = New System.Drawing.Font("MS UI Gothic", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Add_Windows_Button.ForeColor = System.Drawing.SystemColors.Window
        Me.History_Menu_Add_Windows_Button.Location = New System.Drawing.Point(547, 263)
        Me.History_Menu_Add_Windows_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Add_Windows_Button.Name = "History_Menu_Add_Windows_Button"
        Me.History_Menu_Add_Windows_Button.Size = New System.Drawing.Size(58, 23)
        Me.History_Menu_Add_Windows_Button.TabIndex = 6
        Me.History_Menu_Add_Windows_Button.Text = "Windows"
        Me.History_Menu_Add_Windows_Button.UseVisualStyleBackColor = False
        '
        'History_Ext_Add_Comment_TextBox
        '
        Me.History_Ext_Add_Comment_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Ext_Add_Comment_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Ext_Add_Comment_TextBox.Cursor = System.Windows.Forms.Cursors.UpArrow
        Me.History_Ext_Add_Comment_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Ext_Add_Comment_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Ext_Add_Comment_TextBox.Location = New System.Drawing.Point(182, 288)
        Me.History_Ext_Add_Comment_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Ext_Add_Comment_TextBox.Name = "History_Ext_Add_Comment_TextBox"
        Me.History_Ext_Add_Comment_TextBox.Size = New System.Drawing.Size(404, 20)
        Me.History_Ext_Add_Comment_TextBox.TabIndex = 9
        Me.History_Ext_Add_Comment_TextBox.Text = "コメント"
        '
        'History_Ext_Add_Kaku_Button
        '
        Me.History_Ext_Add_Kaku_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Ext_Add_Kaku_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Ext_Add_Kaku_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Ext_Add_Kaku_Button.ForeColor = System.Drawing.Color.White
        Me.History_Ext_Add_Kaku_Button.Location = New System.Drawing.Point(590, 286)
        Me.History_Ext_Add_Kaku_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Ext_Add_Kaku_Button.Name = "History_Ext_Add_Kaku_Button"
        Me.History_Ext_Add_Kaku_Button.Size = New System.Drawing.Size(62, 23)
        Me.History_Ext_Add_Kaku_Button.TabIndex = 7
        Me.History_Ext_Add_Kaku_Button.Text = "追加"
        Me.History_Ext_Add_Kaku_Button.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 293)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "拡張子"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Extension_TextBox
        '
        Me.History_Extension_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Extension_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Extension_TextBox.Cursor = System.Windows.Forms.Cursors.UpArrow
        Me.History_Extension_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Extension_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Extension_TextBox.Location = New System.Drawing.Point(3, 658)
        Me.History_Extension_TextBox.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Extension_TextBox.Name = "History_Extension_TextBox"
        Me.History_Extension_TextBox.Size = New System.Drawing.Size(656, 12)
        Me.History_Extension_TextBox.TabIndex = 2
        Me.History_Extension_TextBox.Text = "メッゼージ"
        '
        'History_Menu_Exe_Icon_Button
        '
        Me.History_Menu_Exe_Icon_Button.BackgroundImage = My.Resources.Resources.Shortcut_Form_Folder_32
        Me.History_Menu_Exe_Icon_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Menu_Exe_Icon_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Exe_Icon_Button.Location = New System.Drawing.Point(2, 2)
        Me.History_Menu_Exe_Icon_Button.Name = "History_Menu_Exe_Icon_Button"
        Me.History_Menu_Exe_Icon_Button.Size = New System.Drawing.Size(30, 30)
        Me.History_Menu_Exe_Icon_Button.TabIndex = 8
        Me.History_Menu_Exe_Icon_Button.UseVisualStyleBackColor = True
        '
        'History_App_SplitContainer
        '
        Me.History_App_SplitContainer.Location = New System.Drawing.Point(7, 113)
        Me.History_App_SplitContainer.Name = "History_App_SplitContainer"
        '
        'History_App_SplitContainer.Panel1
        '
        Me.History_App_SplitContainer.Panel1.Controls.Add(Me.History_Search_DirListBox)
        Me.History_App_SplitContainer.Panel1.Controls.Add(Me.Panel1)
        Me.History_App_SplitContainer.Panel1MinSize = 150
        '
        'History_App_SplitContainer.Panel2
        '
        Me.History_App_SplitContainer.Panel2.Controls.Add(Me.History_Menu_Exe_FileListBox)
        Me.History_App_SplitContainer.Panel2MinSize = 170
        Me.History_App_SplitContainer.Size = New System.Drawing.Size(644, 184)
        Me.History_App_SplitContainer.SplitterDistance = 214
        Me.History_App_SplitContainer.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.History_Menu_Exe_DriveListBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(214, 21)
        Me.Panel1.TabIndex = 5
        '
        'History_Option_Extension_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(665, 674)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_Menu_Exe_Icon_Button)
        Me.Controls.Add(Me.History_Extension_TextBox)
        Me.Controls.Add(Me.History_Menu_Exe_GroupBox)
        Me.Controls.Add(Me.History_Menu_Exe_Term_Button)
        Me.Controls.Add(Me.History_Manu_List_GroupBox)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Option_Extension_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Option_Extension_Form"
        Me.History_Menu_Exe_GroupBox.ResumeLayout(False)
        Me.History_Menu_Exe_GroupBox.PerformLayout()
        CType(Me.History_Menu_Exe_Image_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.History_Manu_List_GroupBox.ResumeLayout(False)
        Me.History_Manu_List_GroupBox.PerformLayout()
        Me.History_App_SplitContainer.Panel1.ResumeLayout(False)
        Me.History_App_SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.History_App_SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.History_App_SplitContainer.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_Menu_Exe_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents History_Menu_Exe_FileListBox As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents History_Menu_Exe_DriveListBox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents History_Search_DirListBox As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents History_Menu_Exe_Operand_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents History_Menu_Exe_Operand_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents History_Exe_Delete_Button As System.Windows.Forms.Button
    Friend WithEvents History_Exe_Comment_Label As System.Windows.Forms.Label
    Friend WithEvents History_Exe_Update_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents History_Menu_Exe_Path_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents History_Menu_Exe_Image_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents History_Menu_Exe_Term_Button As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents History_Menu_Exe_Kaku_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents History_Ext_Add_Kaku_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents History_Menu_Exe_UP_Button As System.Windows.Forms.Button
    Friend WithEvents History_Menu_Exe_DOWN_Button As System.Windows.Forms.Button
    Friend WithEvents History_Manu_List_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents History_Menu_Add_Windows_Button As System.Windows.Forms.Button
    Friend WithEvents History_Ext_Add_Comment_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents History_Ext_Add_Kaku_Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents History_Extension_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents History_Menu_Exe_Sort_Button As System.Windows.Forms.Button
    Friend WithEvents History_Menu_Exe_All_Delete_Button As System.Windows.Forms.Button
    Friend WithEvents History_Menu_Exe_Icon_Button As System.Windows.Forms.Button
    Friend WithEvents History_Exe_Activ_Button As System.Windows.Forms.Button
    Friend WithEvents History_Ext_ListBox As System.Windows.Forms.ListBox
    Friend WithEvents History_Ext_Hold_Button As System.Windows.Forms.Button
    Friend WithEvents History_Ext_App_Add_Button As System.Windows.Forms.Button
    Friend WithEvents History_App_SplitContainer As SplitContainer
    Friend WithEvents Panel1 As Panel
End Class
