<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Select_Folder_Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
        Me.History_Select_Fome_Label = New System.Windows.Forms.Label()
        Me.History_Folder_Select_Button = New System.Windows.Forms.Button()
        Me.History_Folder_Candel_Button = New System.Windows.Forms.Button()
        Me.History_Select_Group_GroupBox = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.History_Select_Folder_DirListBox = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.History_Select_Folder_DriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.History_Select_Folder_ListBox = New System.Windows.Forms.ListBox()
        Me.History_Select_Sub_Folder_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Select_Folder_Msg_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Select_List_Label = New System.Windows.Forms.Label()
        Me.History_Select_File_Label = New System.Windows.Forms.Label()
        Me.History_Select_Folder_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Image_Button = New System.Windows.Forms.Button()
        Me.History_Select_Group_GroupBox.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Select_Fome_Label
        '
        Me.History_Select_Fome_Label.AutoSize = True
        Me.History_Select_Fome_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Fome_Label.ForeColor = System.Drawing.Color.White
        Me.History_Select_Fome_Label.Location = New System.Drawing.Point(152, 10)
        Me.History_Select_Fome_Label.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.History_Select_Fome_Label.Name = "History_Select_Fome_Label"
        Me.History_Select_Fome_Label.Size = New System.Drawing.Size(266, 13)
        Me.History_Select_Fome_Label.TabIndex = 47
        Me.History_Select_Fome_Label.Text = "＜アクセス履歴検索フォルダ・ファイルの選択＞"
        Me.History_Select_Fome_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Folder_Select_Button
        '
        Me.History_Folder_Select_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Folder_Select_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Folder_Select_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Folder_Select_Button.ForeColor = System.Drawing.Color.White
        Me.History_Folder_Select_Button.Location = New System.Drawing.Point(635, 4)
        Me.History_Folder_Select_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Folder_Select_Button.Name = "History_Folder_Select_Button"
        Me.History_Folder_Select_Button.Size = New System.Drawing.Size(80, 25)
        Me.History_Folder_Select_Button.TabIndex = 46
        Me.History_Folder_Select_Button.Text = "選択"
        Me.History_Folder_Select_Button.UseVisualStyleBackColor = False
        '
        'History_Folder_Candel_Button
        '
        Me.History_Folder_Candel_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Folder_Candel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Folder_Candel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Folder_Candel_Button.ForeColor = System.Drawing.Color.White
        Me.History_Folder_Candel_Button.Location = New System.Drawing.Point(552, 4)
        Me.History_Folder_Candel_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Folder_Candel_Button.Name = "History_Folder_Candel_Button"
        Me.History_Folder_Candel_Button.Size = New System.Drawing.Size(80, 25)
        Me.History_Folder_Candel_Button.TabIndex = 45
        Me.History_Folder_Candel_Button.Text = "キャンセル"
        Me.History_Folder_Candel_Button.UseVisualStyleBackColor = False
        '
        'History_Select_Group_GroupBox
        '
        Me.History_Select_Group_GroupBox.Controls.Add(Me.SplitContainer1)
        Me.History_Select_Group_GroupBox.Controls.Add(Me.History_Select_Sub_Folder_CheckBox)
        Me.History_Select_Group_GroupBox.Controls.Add(Me.History_Select_Folder_Msg_TextBox)
        Me.History_Select_Group_GroupBox.Controls.Add(Me.History_Select_List_Label)
        Me.History_Select_Group_GroupBox.Controls.Add(Me.History_Select_File_Label)
        Me.History_Select_Group_GroupBox.Controls.Add(Me.History_Select_Folder_TextBox)
        Me.History_Select_Group_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Group_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Group_GroupBox.Location = New System.Drawing.Point(3, 33)
        Me.History_Select_Group_GroupBox.Name = "History_Select_Group_GroupBox"
        Me.History_Select_Group_GroupBox.Size = New System.Drawing.Size(716, 443)
        Me.History_Select_Group_GroupBox.TabIndex = 44
        Me.History_Select_Group_GroupBox.TabStop = False
        Me.History_Select_Group_GroupBox.Text = "＜アクセス履歴フォルダの登録＞"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 83)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.History_Select_Folder_DirListBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1MinSize = 170
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.History_Select_Folder_ListBox)
        Me.SplitContainer1.Panel2MinSize = 170
        Me.SplitContainer1.Size = New System.Drawing.Size(704, 354)
        Me.SplitContainer1.SplitterDistance = 234
        Me.SplitContainer1.TabIndex = 36
        '
        'History_Select_Folder_DirListBox
        '
        Me.History_Select_Folder_DirListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_DirListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Select_Folder_DirListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Select_Folder_DirListBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Folder_DirListBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_DirListBox.FormattingEnabled = True
        Me.History_Select_Folder_DirListBox.IntegralHeight = False
        Me.History_Select_Folder_DirListBox.Location = New System.Drawing.Point(0, 21)
        Me.History_Select_Folder_DirListBox.Name = "History_Select_Folder_DirListBox"
        Me.History_Select_Folder_DirListBox.Size = New System.Drawing.Size(234, 333)
        Me.History_Select_Folder_DirListBox.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.History_Select_Folder_DriveListBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 21)
        Me.Panel1.TabIndex = 0
        '
        'History_Select_Folder_DriveListBox
        '
        Me.History_Select_Folder_DriveListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_DriveListBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Select_Folder_DriveListBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.History_Select_Folder_DriveListBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Folder_DriveListBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_DriveListBox.FormattingEnabled = True
        Me.History_Select_Folder_DriveListBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Select_Folder_DriveListBox.Name = "History_Select_Folder_DriveListBox"
        Me.History_Select_Folder_DriveListBox.Size = New System.Drawing.Size(170, 21)
        Me.History_Select_Folder_DriveListBox.TabIndex = 0
        '
        'History_Select_Folder_ListBox
        '
        Me.History_Select_Folder_ListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_ListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Select_Folder_ListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Select_Folder_ListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Select_Folder_ListBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_ListBox.FormattingEnabled = True
        Me.History_Select_Folder_ListBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Select_Folder_ListBox.Name = "History_Select_Folder_ListBox"
        Me.History_Select_Folder_ListBox.Size = New System.Drawing.Size(466, 354)
        Me.History_Select_Folder_ListBox.TabIndex = 5
        '
        'History_Select_Sub_Folder_CheckBox
        '
        Me.History_Select_Sub_Folder_CheckBox.AutoSize = True
        Me.History_Select_Sub_Folder_CheckBox.Location = New System.Drawing.Point(353, 63)
        Me.History_Select_Sub_Folder_CheckBox.Name = "History_Select_Sub_Folder_CheckBox"
        Me.History_Select_Sub_Folder_CheckBox.Size = New System.Drawing.Size(288, 17)
        Me.History_Select_Sub_Folder_CheckBox.TabIndex = 35
        Me.History_Select_Sub_Folder_CheckBox.Text = "配下の全サブフォルダ内のファイルを含めて検索"
        Me.History_Select_Sub_Folder_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Select_Folder_Msg_TextBox
        '
        Me.History_Select_Folder_Msg_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_Msg_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Folder_Msg_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Folder_Msg_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_Msg_TextBox.Location = New System.Drawing.Point(106, 40)
        Me.History_Select_Folder_Msg_TextBox.Name = "History_Select_Folder_Msg_TextBox"
        Me.History_Select_Folder_Msg_TextBox.ReadOnly = True
        Me.History_Select_Folder_Msg_TextBox.Size = New System.Drawing.Size(602, 13)
        Me.History_Select_Folder_Msg_TextBox.TabIndex = 34
        '
        'History_Select_List_Label
        '
        Me.History_Select_List_Label.AutoSize = True
        Me.History_Select_List_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_List_Label.ForeColor = System.Drawing.Color.White
        Me.History_Select_List_Label.Location = New System.Drawing.Point(30, 63)
        Me.History_Select_List_Label.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.History_Select_List_Label.Name = "History_Select_List_Label"
        Me.History_Select_List_Label.Size = New System.Drawing.Size(266, 13)
        Me.History_Select_List_Label.TabIndex = 24
        Me.History_Select_List_Label.Text = "＜アクセス履歴検索フォルダとファイルを選択＞"
        Me.History_Select_List_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Select_File_Label
        '
        Me.History_Select_File_Label.AutoSize = True
        Me.History_Select_File_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_File_Label.ForeColor = System.Drawing.Color.White
        Me.History_Select_File_Label.Location = New System.Drawing.Point(14, 21)
        Me.History_Select_File_Label.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.History_Select_File_Label.Name = "History_Select_File_Label"
        Me.History_Select_File_Label.Size = New System.Drawing.Size(162, 13)
        Me.History_Select_File_Label.TabIndex = 23
        Me.History_Select_File_Label.Text = "アクセス履歴検索フォルダ ："
        Me.History_Select_File_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Select_Folder_TextBox
        '
        Me.History_Select_Folder_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Folder_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Select_Folder_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_TextBox.Location = New System.Drawing.Point(171, 21)
        Me.History_Select_Folder_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Folder_TextBox.Name = "History_Select_Folder_TextBox"
        Me.History_Select_Folder_TextBox.Size = New System.Drawing.Size(536, 13)
        Me.History_Select_Folder_TextBox.TabIndex = 22
        Me.History_Select_Folder_TextBox.Text = "*"
        '
        'History_Image_Button
        '
        Me.History_Image_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Image_Button.BackgroundImage = My.Resources.Resources.Access_Aggregate_32
        Me.History_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Image_Button.Location = New System.Drawing.Point(1, 1)
        Me.History_Image_Button.Name = "History_Image_Button"
        Me.History_Image_Button.Size = New System.Drawing.Size(35, 32)
        Me.History_Image_Button.TabIndex = 56
        Me.History_Image_Button.UseVisualStyleBackColor = False
        '
        'History_Select_Folder_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(721, 480)
        Me.Controls.Add(Me.History_Image_Button)
        Me.Controls.Add(Me.History_Select_Fome_Label)
        Me.Controls.Add(Me.History_Folder_Select_Button)
        Me.Controls.Add(Me.History_Folder_Candel_Button)
        Me.Controls.Add(Me.History_Select_Group_GroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "History_Select_Folder_Form"
        Me.Text = "History_Select_Folder_Form"
        Me.History_Select_Group_GroupBox.ResumeLayout(False)
        Me.History_Select_Group_GroupBox.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_Select_Fome_Label As Label
    Friend WithEvents History_Folder_Select_Button As Button
    Friend WithEvents History_Folder_Candel_Button As Button
    Friend WithEvents History_Select_Group_GroupBox As GroupBox
    Friend WithEvents History_Select_Sub_Folder_CheckBox As CheckBox
    Friend WithEvents History_Select_Folder_DirListBox As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents History_Select_Folder_DriveListBox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents History_Select_Folder_Msg_TextBox As TextBox
    Friend WithEvents History_Select_Folder_ListBox As ListBox
    Friend WithEvents History_Select_List_Label As Label
    Friend WithEvents History_Select_File_Label As Label
    Friend WithEvents History_Select_Folder_TextBox As TextBox
    Friend WithEvents History_Image_Button As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Panel1 As Panel
End Class
