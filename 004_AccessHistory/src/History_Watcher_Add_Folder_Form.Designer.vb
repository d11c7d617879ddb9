<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Watcher_Add_Folder_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Watcher_Add_Folder_Form))
        Me.History_Watcher_GroupBox = New System.Windows.Forms.GroupBox()
        Me.History_Folder_SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.History_Watcher_Folder_Add_DirListBox = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.History_Watcher_Folder_Add_DriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.History_Watcher_Folder_Add_ListBox = New System.Windows.Forms.ListBox()
        Me.History_Watcher_Folder_Add_File_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Wotcher_Folder_Add_Msg_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Watcher_Folder_Add_Sub_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.History_Watcher_Add_Folder_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Watcher_Folder_Add_Label = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.History_Watcher_Folder_Add_Close_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_Folder_Add_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_GroupBox.SuspendLayout()
        CType(Me.History_Folder_SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.History_Folder_SplitContainer.Panel1.SuspendLayout()
        Me.History_Folder_SplitContainer.Panel2.SuspendLayout()
        Me.History_Folder_SplitContainer.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Watcher_GroupBox
        '
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Folder_SplitContainer)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_Add_File_CheckBox)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Wotcher_Folder_Add_Msg_TextBox)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Folder_Add_Sub_CheckBox)
        Me.History_Watcher_GroupBox.Controls.Add(Me.Label2)
        Me.History_Watcher_GroupBox.Controls.Add(Me.Label1)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Add_Folder_TextBox)
        Me.History_Watcher_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_GroupBox.Location = New System.Drawing.Point(4, 28)
        Me.History_Watcher_GroupBox.Name = "History_Watcher_GroupBox"
        Me.History_Watcher_GroupBox.Size = New System.Drawing.Size(714, 448)
        Me.History_Watcher_GroupBox.TabIndex = 0
        Me.History_Watcher_GroupBox.TabStop = False
        Me.History_Watcher_GroupBox.Text = "＜アクセス履歴監視フォルダの登録＞"
        '
        'History_Folder_SplitContainer
        '
        Me.History_Folder_SplitContainer.Location = New System.Drawing.Point(5, 56)
        Me.History_Folder_SplitContainer.Name = "History_Folder_SplitContainer"
        '
        'History_Folder_SplitContainer.Panel1
        '
        Me.History_Folder_SplitContainer.Panel1.Controls.Add(Me.History_Watcher_Folder_Add_DirListBox)
        Me.History_Folder_SplitContainer.Panel1.Controls.Add(Me.Panel1)
        Me.History_Folder_SplitContainer.Panel1MinSize = 150
        '
        'History_Folder_SplitContainer.Panel2
        '
        Me.History_Folder_SplitContainer.Panel2.Controls.Add(Me.History_Watcher_Folder_Add_ListBox)
        Me.History_Folder_SplitContainer.Panel2MinSize = 120
        Me.History_Folder_SplitContainer.Size = New System.Drawing.Size(704, 369)
        Me.History_Folder_SplitContainer.SplitterDistance = 234
        Me.History_Folder_SplitContainer.TabIndex = 45
        '
        'History_Watcher_Folder_Add_DirListBox
        '
        Me.History_Watcher_Folder_Add_DirListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Add_DirListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Watcher_Folder_Add_DirListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Watcher_Folder_Add_DirListBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_DirListBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Add_DirListBox.FormattingEnabled = True
        Me.History_Watcher_Folder_Add_DirListBox.IntegralHeight = False
        Me.History_Watcher_Folder_Add_DirListBox.Location = New System.Drawing.Point(0, 21)
        Me.History_Watcher_Folder_Add_DirListBox.Margin = New System.Windows.Forms.Padding(3, 21, 3, 3)
        Me.History_Watcher_Folder_Add_DirListBox.Name = "History_Watcher_Folder_Add_DirListBox"
        Me.History_Watcher_Folder_Add_DirListBox.Size = New System.Drawing.Size(234, 348)
        Me.History_Watcher_Folder_Add_DirListBox.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.History_Watcher_Folder_Add_DriveListBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 21)
        Me.Panel1.TabIndex = 2
        '
        'History_Watcher_Folder_Add_DriveListBox
        '
        Me.History_Watcher_Folder_Add_DriveListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Add_DriveListBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Watcher_Folder_Add_DriveListBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.History_Watcher_Folder_Add_DriveListBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_DriveListBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Add_DriveListBox.FormattingEnabled = True
        Me.History_Watcher_Folder_Add_DriveListBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Watcher_Folder_Add_DriveListBox.Name = "History_Watcher_Folder_Add_DriveListBox"
        Me.History_Watcher_Folder_Add_DriveListBox.Size = New System.Drawing.Size(150, 21)
        Me.History_Watcher_Folder_Add_DriveListBox.TabIndex = 45
        '
        'History_Watcher_Folder_Add_ListBox
        '
        Me.History_Watcher_Folder_Add_ListBox.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Add_ListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Watcher_Folder_Add_ListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Watcher_Folder_Add_ListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Watcher_Folder_Add_ListBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Add_ListBox.FormattingEnabled = True
        Me.History_Watcher_Folder_Add_ListBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Watcher_Folder_Add_ListBox.Name = "History_Watcher_Folder_Add_ListBox"
        Me.History_Watcher_Folder_Add_ListBox.Size = New System.Drawing.Size(466, 369)
        Me.History_Watcher_Folder_Add_ListBox.TabIndex = 5
        '
        'History_Watcher_Folder_Add_File_CheckBox
        '
        Me.History_Watcher_Folder_Add_File_CheckBox.AutoSize = True
        Me.History_Watcher_Folder_Add_File_CheckBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_File_CheckBox.Location = New System.Drawing.Point(547, 39)
        Me.History_Watcher_Folder_Add_File_CheckBox.Name = "History_Watcher_Folder_Add_File_CheckBox"
        Me.History_Watcher_Folder_Add_File_CheckBox.Size = New System.Drawing.Size(160, 17)
        Me.History_Watcher_Folder_Add_File_CheckBox.TabIndex = 35
        Me.History_Watcher_Folder_Add_File_CheckBox.Text = "全ファイルの履歴を取得"
        Me.History_Watcher_Folder_Add_File_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Wotcher_Folder_Add_Msg_TextBox
        '
        Me.History_Wotcher_Folder_Add_Msg_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Wotcher_Folder_Add_Msg_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Wotcher_Folder_Add_Msg_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Wotcher_Folder_Add_Msg_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Wotcher_Folder_Add_Msg_TextBox.Location = New System.Drawing.Point(6, 429)
        Me.History_Wotcher_Folder_Add_Msg_TextBox.Name = "History_Wotcher_Folder_Add_Msg_TextBox"
        Me.History_Wotcher_Folder_Add_Msg_TextBox.ReadOnly = True
        Me.History_Wotcher_Folder_Add_Msg_TextBox.Size = New System.Drawing.Size(702, 13)
        Me.History_Wotcher_Folder_Add_Msg_TextBox.TabIndex = 34
        '
        'History_Watcher_Folder_Add_Sub_CheckBox
        '
        Me.History_Watcher_Folder_Add_Sub_CheckBox.AutoSize = True
        Me.History_Watcher_Folder_Add_Sub_CheckBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_Sub_CheckBox.Location = New System.Drawing.Point(351, 39)
        Me.History_Watcher_Folder_Add_Sub_CheckBox.Name = "History_Watcher_Folder_Add_Sub_CheckBox"
        Me.History_Watcher_Folder_Add_Sub_CheckBox.Size = New System.Drawing.Size(167, 17)
        Me.History_Watcher_Folder_Add_Sub_CheckBox.TabIndex = 2
        Me.History_Watcher_Folder_Add_Sub_CheckBox.Text = "サブフォルダを含めて監視"
        Me.History_Watcher_Folder_Add_Sub_CheckBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(79, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "＜アクセス履歴対象フォルダとファイル＞"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "アクセス履歴フォルダ："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Watcher_Add_Folder_TextBox
        '
        Me.History_Watcher_Add_Folder_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Add_Folder_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Watcher_Add_Folder_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.History_Watcher_Add_Folder_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Add_Folder_TextBox.Location = New System.Drawing.Point(145, 19)
        Me.History_Watcher_Add_Folder_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Watcher_Add_Folder_TextBox.Name = "History_Watcher_Add_Folder_TextBox"
        Me.History_Watcher_Add_Folder_TextBox.Size = New System.Drawing.Size(555, 13)
        Me.History_Watcher_Add_Folder_TextBox.TabIndex = 22
        Me.History_Watcher_Add_Folder_TextBox.Text = "*"
        '
        'History_Watcher_Folder_Add_Label
        '
        Me.History_Watcher_Folder_Add_Label.AutoSize = True
        Me.History_Watcher_Folder_Add_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_Label.Location = New System.Drawing.Point(426, 10)
        Me.History_Watcher_Folder_Add_Label.Name = "History_Watcher_Folder_Add_Label"
        Me.History_Watcher_Folder_Add_Label.Size = New System.Drawing.Size(42, 13)
        Me.History_Watcher_Folder_Add_Label.TabIndex = 44
        Me.History_Watcher_Folder_Add_Label.Text = "Entry"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(177, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(217, 13)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "＜アクセス履歴監視フォルダの選択＞"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Watcher_Folder_Add_Close_Button
        '
        Me.History_Watcher_Folder_Add_Close_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Add_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Folder_Add_Close_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_Close_Button.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Add_Close_Button.Location = New System.Drawing.Point(625, 4)
        Me.History_Watcher_Folder_Add_Close_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Watcher_Folder_Add_Close_Button.Name = "History_Watcher_Folder_Add_Close_Button"
        Me.History_Watcher_Folder_Add_Close_Button.Size = New System.Drawing.Size(89, 25)
        Me.History_Watcher_Folder_Add_Close_Button.TabIndex = 2
        Me.History_Watcher_Folder_Add_Close_Button.Text = "閉じる"
        Me.History_Watcher_Folder_Add_Close_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Folder_Add_Button
        '
        Me.History_Watcher_Folder_Add_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Folder_Add_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Folder_Add_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Folder_Add_Button.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Folder_Add_Button.Location = New System.Drawing.Point(534, 4)
        Me.History_Watcher_Folder_Add_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Watcher_Folder_Add_Button.Name = "History_Watcher_Folder_Add_Button"
        Me.History_Watcher_Folder_Add_Button.Size = New System.Drawing.Size(89, 25)
        Me.History_Watcher_Folder_Add_Button.TabIndex = 1
        Me.History_Watcher_Folder_Add_Button.Text = "登録"
        Me.History_Watcher_Folder_Add_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Add_Folder_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(722, 480)
        Me.Controls.Add(Me.History_Watcher_Folder_Add_Label)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.History_Watcher_Folder_Add_Close_Button)
        Me.Controls.Add(Me.History_Watcher_Folder_Add_Button)
        Me.Controls.Add(Me.History_Watcher_GroupBox)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Watcher_Add_Folder_Form"
        Me.Text = "History_Watcher_Folder_Form"
        Me.History_Watcher_GroupBox.ResumeLayout(False)
        Me.History_Watcher_GroupBox.PerformLayout()
        Me.History_Folder_SplitContainer.Panel1.ResumeLayout(False)
        Me.History_Folder_SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.History_Folder_SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.History_Folder_SplitContainer.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_Watcher_GroupBox As GroupBox
    Friend WithEvents History_Wotcher_Folder_Add_Msg_TextBox As TextBox
    Friend WithEvents History_Watcher_Folder_Add_ListBox As ListBox
    Friend WithEvents History_Watcher_Folder_Add_Sub_CheckBox As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents History_Watcher_Add_Folder_TextBox As TextBox
    Friend WithEvents History_Watcher_Folder_Add_DirListBox As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents History_Watcher_Folder_Add_Label As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents History_Watcher_Folder_Add_Close_Button As Button
    Friend WithEvents History_Watcher_Folder_Add_Button As Button
    Friend WithEvents History_Watcher_Folder_Add_File_CheckBox As CheckBox
    Friend WithEvents History_Folder_SplitContainer As SplitContainer
    Friend WithEvents History_Watcher_Folder_Add_DriveListBox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents Panel1 As Panel
End Class
