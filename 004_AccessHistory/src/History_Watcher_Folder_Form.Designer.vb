<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Watcher_Folder_Form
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Watcher_Folder_Form))
        Me.History_Watcher_GroupBox = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.History_Watcher_Buff_32768_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Watcher_Buff_4096_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Watcher_Buff_12288_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Watcher_Buff_8192_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Folder_GroupBox = New System.Windows.Forms.GroupBox()
        Me.History_Watcher_Folder_All_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Watcher_Folder_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Option_Buff_GroupBox = New System.Windows.Forms.GroupBox()
        Me.History_Watcher_File_Ext_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Watcher_File_All_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Watcher_Folder_Entry_Label = New System.Windows.Forms.Label()
        Me.History_Watcher_Folder_Down_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_Folder_Up_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_Folder_Delete_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_Folder_Add_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_Folder_ListView = New System.Windows.Forms.ListView()
        Me.Watcher_Folder = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Watcher_Buff = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Watcher_Sub = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Watcher_File = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Watcher_Etc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.History_Watcher_Msg_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Watcher_Folder_Term_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.History_Watcher_GroupBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.History_Option_Folder_GroupBox.SuspendLayout()
        Me.History_Option_Buff_GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Watcher_GroupBox
        '
        Me.History_Watcher_GroupBox.Controls.Add(Me.GroupBox1)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Option_Folder_GroupBox)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Option_Buff_GroupBox)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_Entry_Label)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_Down_Button)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_Up_Button)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_Delete_Button)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_Add_Button)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_ListView)
        Me.History_Watcher_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_GroupBox.Location = New System.Drawing.Point(4, 37)
        Me.History_Watcher_GroupBox.Name = "History_Watcher_GroupBox"
        Me.History_Watcher_GroupBox.Size = New System.Drawing.Size(604, 490)
        Me.History_Watcher_GroupBox.TabIndex = 0
        Me.History_Watcher_GroupBox.TabStop = False
        Me.History_Watcher_GroupBox.Text = "＜アクセス履歴監視フォルダリスト＞"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.History_Watcher_Buff_32768_RadioButton)
        Me.GroupBox1.Controls.Add(Me.History_Watcher_Buff_4096_RadioButton)
        Me.GroupBox1.Controls.Add(Me.History_Watcher_Buff_12288_RadioButton)
        Me.GroupBox1.Controls.Add(Me.History_Watcher_Buff_8192_RadioButton)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(6, 446)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(321, 38)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "＜選択したフォルダのバッファサイズ変更＞"
        '
        'History_Watcher_Buff_32768_RadioButton
        '
        Me.History_Watcher_Buff_32768_RadioButton.AutoSize = True
        Me.History_Watcher_Buff_32768_RadioButton.Location = New System.Drawing.Point(237, 17)
        Me.History_Watcher_Buff_32768_RadioButton.Name = "History_Watcher_Buff_32768_RadioButton"
        Me.History_Watcher_Buff_32768_RadioButton.Size = New System.Drawing.Size(69, 17)
        Me.History_Watcher_Buff_32768_RadioButton.TabIndex = 3
        Me.History_Watcher_Buff_32768_RadioButton.TabStop = True
        Me.History_Watcher_Buff_32768_RadioButton.Text = "32,768"
        Me.History_Watcher_Buff_32768_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Watcher_Buff_4096_RadioButton
        '
        Me.History_Watcher_Buff_4096_RadioButton.AutoSize = True
        Me.History_Watcher_Buff_4096_RadioButton.Location = New System.Drawing.Point(10, 17)
        Me.History_Watcher_Buff_4096_RadioButton.Name = "History_Watcher_Buff_4096_RadioButton"
        Me.History_Watcher_Buff_4096_RadioButton.Size = New System.Drawing.Size(61, 17)
        Me.History_Watcher_Buff_4096_RadioButton.TabIndex = 0
        Me.History_Watcher_Buff_4096_RadioButton.TabStop = True
        Me.History_Watcher_Buff_4096_RadioButton.Text = "4,096"
        Me.History_Watcher_Buff_4096_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Watcher_Buff_12288_RadioButton
        '
        Me.History_Watcher_Buff_12288_RadioButton.AutoSize = True
        Me.History_Watcher_Buff_12288_RadioButton.Location = New System.Drawing.Point(156, 17)
        Me.History_Watcher_Buff_12288_RadioButton.Name = "History_Watcher_Buff_12288_RadioButton"
        Me.History_Watcher_Buff_12288_RadioButton.Size = New System.Drawing.Size(69, 17)
        Me.History_Watcher_Buff_12288_RadioButton.TabIndex = 2
        Me.History_Watcher_Buff_12288_RadioButton.TabStop = True
        Me.History_Watcher_Buff_12288_RadioButton.Text = "12,288"
        Me.History_Watcher_Buff_12288_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Watcher_Buff_8192_RadioButton
        '
        Me.History_Watcher_Buff_8192_RadioButton.AutoSize = True
        Me.History_Watcher_Buff_8192_RadioButton.Location = New System.Drawing.Point(82, 17)
        Me.History_Watcher_Buff_8192_RadioButton.Name = "History_Watcher_Buff_8192_RadioButton"
        Me.History_Watcher_Buff_8192_RadioButton.Size = New System.Drawing.Size(61, 17)
        Me.History_Watcher_Buff_8192_RadioButton.TabIndex = 1
        Me.History_Watcher_Buff_8192_RadioButton.TabStop = True
        Me.History_Watcher_Buff_8192_RadioButton.Text = "8,192"
        Me.History_Watcher_Buff_8192_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Folder_GroupBox
        '
        Me.History_Option_Folder_GroupBox.Controls.Add(Me.History_Watcher_Folder_All_RadioButton)
        Me.History_Option_Folder_GroupBox.Controls.Add(Me.History_Watcher_Folder_RadioButton)
        Me.History_Option_Folder_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Option_Folder_GroupBox.Location = New System.Drawing.Point(6, 404)
        Me.History_Option_Folder_GroupBox.Name = "History_Option_Folder_GroupBox"
        Me.History_Option_Folder_GroupBox.Size = New System.Drawing.Size(321, 38)
        Me.History_Option_Folder_GroupBox.TabIndex = 6
        Me.History_Option_Folder_GroupBox.TabStop = False
        Me.History_Option_Folder_GroupBox.Text = "＜選択したフォルダの監視タイプ変更＞"
        '
        'History_Watcher_Folder_All_RadioButton
        '
        Me.History_Watcher_Folder_All_RadioButton.AutoSize = True
        Me.History_Watcher_Folder_All_RadioButton.Location = New System.Drawing.Point(172, 16)
        Me.History_Watcher_Folder_All_RadioButton.Name = "History_Watcher_Folder_All_RadioButton"
        Me.History_Watcher_Folder_All_RadioButton.Size = New System.Drawing.Size(129, 17)
        Me.History_Watcher_Folder_All_RadioButton.TabIndex = 1
        Me.History_Watcher_Folder_All_RadioButton.TabStop = True
        Me.History_Watcher_Folder_All_RadioButton.Text = "サブフォルダも監視"
        Me.History_Watcher_Folder_All_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Watcher_Folder_RadioButton
        '
        Me.History_Watcher_Folder_RadioButton.AutoSize = True
        Me.History_Watcher_Folder_RadioButton.Location = New System.Drawing.Point(9, 16)
        Me.History_Watcher_Folder_RadioButton.Name = "History_Watcher_Folder_RadioButton"
        Me.History_Watcher_Folder_RadioButton.Size = New System.Drawing.Size(148, 17)
        Me.History_Watcher_Folder_RadioButton.TabIndex = 0
        Me.History_Watcher_Folder_RadioButton.TabStop = True
        Me.History_Watcher_Folder_RadioButton.Text = "フォルダ配下のみ監視"
        Me.History_Watcher_Folder_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Option_Buff_GroupBox
        '
        Me.History_Option_Buff_GroupBox.Controls.Add(Me.History_Watcher_File_Ext_RadioButton)
        Me.History_Option_Buff_GroupBox.Controls.Add(Me.History_Watcher_File_All_RadioButton)
        Me.History_Option_Buff_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Option_Buff_GroupBox.Location = New System.Drawing.Point(332, 404)
        Me.History_Option_Buff_GroupBox.Name = "History_Option_Buff_GroupBox"
        Me.History_Option_Buff_GroupBox.Size = New System.Drawing.Size(265, 38)
        Me.History_Option_Buff_GroupBox.TabIndex = 7
        Me.History_Option_Buff_GroupBox.TabStop = False
        Me.History_Option_Buff_GroupBox.Text = "＜ファイルの選択変更＞"
        '
        'History_Watcher_File_Ext_RadioButton
        '
        Me.History_Watcher_File_Ext_RadioButton.AutoSize = True
        Me.History_Watcher_File_Ext_RadioButton.Location = New System.Drawing.Point(151, 16)
        Me.History_Watcher_File_Ext_RadioButton.Name = "History_Watcher_File_Ext_RadioButton"
        Me.History_Watcher_File_Ext_RadioButton.Size = New System.Drawing.Size(107, 17)
        Me.History_Watcher_File_Ext_RadioButton.TabIndex = 2
        Me.History_Watcher_File_Ext_RadioButton.TabStop = True
        Me.History_Watcher_File_Ext_RadioButton.Text = "拡張子で選択"
        Me.History_Watcher_File_Ext_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Watcher_File_All_RadioButton
        '
        Me.History_Watcher_File_All_RadioButton.AutoSize = True
        Me.History_Watcher_File_All_RadioButton.Location = New System.Drawing.Point(9, 16)
        Me.History_Watcher_File_All_RadioButton.Name = "History_Watcher_File_All_RadioButton"
        Me.History_Watcher_File_All_RadioButton.Size = New System.Drawing.Size(132, 17)
        Me.History_Watcher_File_All_RadioButton.TabIndex = 1
        Me.History_Watcher_File_All_RadioButton.TabStop = True
        Me.History_Watcher_File_All_RadioButton.Text = "全のファイルの選択"
        Me.History_Watcher_File_All_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Watcher_Folder_Entry_Label
        '
        Me.History_Watcher_Folder_Entry_Label.AutoSize = True
        Me.History_Watcher_Folder_Entry_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Entry_Label.Location = New System.Drawing.Point(442, 24)
        Me.History_Watcher_Folder_Entry_Label.Name = "History_Watcher_Folder_Entry_Label"
        Me.History_Watcher_Folder_Entry_Label.Size = New System.Drawing.Size(42, 13)
        Me.History_Watcher_Folder_Entry_Label.TabIndex = 5
        Me.History_Watcher_Folder_Entry_Label.Text = "Entry"
        '
        'History_Watcher_Folder_Down_Button
        '
        Me.History_Watcher_Folder_Down_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Down_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Folder_Down_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Down_Button.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Down_Button.Location = New System.Drawing.Point(362, 19)
        Me.History_Watcher_Folder_Down_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Watcher_Folder_Down_Button.Name = "History_Watcher_Folder_Down_Button"
        Me.History_Watcher_Folder_Down_Button.Size = New System.Drawing.Size(60, 23)
        Me.History_Watcher_Folder_Down_Button.TabIndex = 4
        Me.History_Watcher_Folder_Down_Button.Text = "↓"
        Me.History_Watcher_Folder_Down_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Folder_Up_Button
        '
        Me.History_Watcher_Folder_Up_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Up_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Folder_Up_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Up_Button.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Up_Button.Location = New System.Drawing.Point(302, 19)
        Me.History_Watcher_Folder_Up_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Watcher_Folder_Up_Button.Name = "History_Watcher_Folder_Up_Button"
        Me.History_Watcher_Folder_Up_Button.Size = New System.Drawing.Size(60, 23)
        Me.History_Watcher_Folder_Up_Button.TabIndex = 3
        Me.History_Watcher_Folder_Up_Button.Text = "↑"
        Me.History_Watcher_Folder_Up_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Folder_Delete_Button
        '
        Me.History_Watcher_Folder_Delete_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Delete_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Folder_Delete_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Delete_Button.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Delete_Button.Location = New System.Drawing.Point(234, 19)
        Me.History_Watcher_Folder_Delete_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Watcher_Folder_Delete_Button.Name = "History_Watcher_Folder_Delete_Button"
        Me.History_Watcher_Folder_Delete_Button.Size = New System.Drawing.Size(68, 23)
        Me.History_Watcher_Folder_Delete_Button.TabIndex = 2
        Me.History_Watcher_Folder_Delete_Button.Text = "削除"
        Me.History_Watcher_Folder_Delete_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Folder_Add_Button
        '
        Me.History_Watcher_Folder_Add_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Add_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Folder_Add_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_Button.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Add_Button.Location = New System.Drawing.Point(52, 19)
        Me.History_Watcher_Folder_Add_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Watcher_Folder_Add_Button.Name = "History_Watcher_Folder_Add_Button"
        Me.History_Watcher_Folder_Add_Button.Size = New System.Drawing.Size(78, 23)
        Me.History_Watcher_Folder_Add_Button.TabIndex = 0
        Me.History_Watcher_Folder_Add_Button.Text = "追加"
        Me.History_Watcher_Folder_Add_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Folder_ListView
        '
        Me.History_Watcher_Folder_ListView.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_ListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Watcher_Folder_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Watcher_Folder, Me.Watcher_Buff, Me.Watcher_Sub, Me.Watcher_File, Me.Watcher_Etc})
        Me.History_Watcher_Folder_ListView.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_ListView.HideSelection = False
        Me.History_Watcher_Folder_ListView.Location = New System.Drawing.Point(6, 47)
        Me.History_Watcher_Folder_ListView.Name = "History_Watcher_Folder_ListView"
        Me.History_Watcher_Folder_ListView.Size = New System.Drawing.Size(592, 354)
        Me.History_Watcher_Folder_ListView.TabIndex = 1
        Me.History_Watcher_Folder_ListView.UseCompatibleStateImageBehavior = False
        '
        'Watcher_Folder
        '
        Me.Watcher_Folder.Text = "アクセス監視フォルダ"
        Me.Watcher_Folder.Width = 350
        '
        'Watcher_Buff
        '
        Me.Watcher_Buff.Text = "バッファ"
        Me.Watcher_Buff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Watcher_Sub
        '
        Me.Watcher_Sub.Text = "フォルダ"
        Me.Watcher_Sub.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Watcher_File
        '
        Me.Watcher_File.Text = "ファイル"
        Me.Watcher_File.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Watcher_Etc
        '
        Me.Watcher_Etc.Text = "備考"
        Me.Watcher_Etc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Watcher_Etc.Width = 50
        '
        'History_Watcher_Msg_TextBox
        '
        Me.History_Watcher_Msg_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Msg_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Watcher_Msg_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Msg_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Msg_TextBox.Location = New System.Drawing.Point(4, 531)
        Me.History_Watcher_Msg_TextBox.Name = "History_Watcher_Msg_TextBox"
        Me.History_Watcher_Msg_TextBox.ReadOnly = True
        Me.History_Watcher_Msg_TextBox.Size = New System.Drawing.Size(603, 13)
        Me.History_Watcher_Msg_TextBox.TabIndex = 34
        '
        'History_Watcher_Folder_Term_Button
        '
        Me.History_Watcher_Folder_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Folder_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Term_Button.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Term_Button.Location = New System.Drawing.Point(527, 12)
        Me.History_Watcher_Folder_Term_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Watcher_Folder_Term_Button.Name = "History_Watcher_Folder_Term_Button"
        Me.History_Watcher_Folder_Term_Button.Size = New System.Drawing.Size(78, 23)
        Me.History_Watcher_Folder_Term_Button.TabIndex = 1
        Me.History_Watcher_Folder_Term_Button.Text = "閉じる"
        Me.History_Watcher_Folder_Term_Button.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(175, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(217, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "＜アクセス履歴監視フォルタの設定＞"
        '
        'History_Watcher_Folder_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(611, 548)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.History_Watcher_Folder_Term_Button)
        Me.Controls.Add(Me.History_Watcher_Msg_TextBox)
        Me.Controls.Add(Me.History_Watcher_GroupBox)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Watcher_Folder_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Watcher_Add_Form"
        Me.History_Watcher_GroupBox.ResumeLayout(False)
        Me.History_Watcher_GroupBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.History_Option_Folder_GroupBox.ResumeLayout(False)
        Me.History_Option_Folder_GroupBox.PerformLayout()
        Me.History_Option_Buff_GroupBox.ResumeLayout(False)
        Me.History_Option_Buff_GroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_Watcher_GroupBox As GroupBox
    Friend WithEvents History_Watcher_Folder_Entry_Label As Label
    Friend WithEvents History_Watcher_Folder_Down_Button As Button
    Friend WithEvents History_Watcher_Folder_Up_Button As Button
    Friend WithEvents History_Watcher_Folder_Delete_Button As Button
    Friend WithEvents History_Watcher_Folder_Add_Button As Button
    Friend WithEvents History_Watcher_Folder_ListView As ListView
    Friend WithEvents Watcher_Folder As ColumnHeader
    Friend WithEvents Watcher_Etc As ColumnHeader
    Friend WithEvents History_Watcher_Msg_TextBox As TextBox
    Friend WithEvents History_Watcher_Folder_Term_Button As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents History_Option_Buff_GroupBox As GroupBox
    Friend WithEvents History_Watcher_Buff_12288_RadioButton As RadioButton
    Friend WithEvents History_Watcher_Buff_8192_RadioButton As RadioButton
    Friend WithEvents History_Watcher_Buff_4096_RadioButton As RadioButton
    Friend WithEvents Watcher_Buff As ColumnHeader
    Friend WithEvents History_Option_Folder_GroupBox As GroupBox
    Friend WithEvents History_Watcher_Folder_All_RadioButton As RadioButton
    Friend WithEvents History_Watcher_Folder_RadioButton As RadioButton
    Friend WithEvents Watcher_Sub As ColumnHeader
    Friend WithEvents History_Watcher_Buff_32768_RadioButton As RadioButton
    Friend WithEvents Watcher_File As ColumnHeader
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents History_Watcher_File_Ext_RadioButton As RadioButton
    Friend WithEvents History_Watcher_File_All_RadioButton As RadioButton
End Class
