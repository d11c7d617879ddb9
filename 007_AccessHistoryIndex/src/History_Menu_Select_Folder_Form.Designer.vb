<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Menu_Select_Folder_Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Menu_Select_Folder_Form))
        Me.History_Watcher_GroupBox = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.History_Select_Folder_DirListBox = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.History_Select_Folder_DriveListBox = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.History_Select_Folder_ListBox = New System.Windows.Forms.ListBox()
        Me.History_Watcher_Sub_Folder_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Select_Folder_Msg_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Watcher_List_Label = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.History_Select_Folder_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Watcher_Form_Label = New System.Windows.Forms.Label()
        Me.History_Select_Folder_Cancel_Button = New System.Windows.Forms.Button()
        Me.History_Select_Folder_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_GroupBox.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Watcher_GroupBox
        '
        Me.History_Watcher_GroupBox.Controls.Add(Me.SplitContainer1)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_Sub_Folder_CheckBox)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Select_Folder_Msg_TextBox)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Watcher_List_Label)
        Me.History_Watcher_GroupBox.Controls.Add(Me.Label1)
        Me.History_Watcher_GroupBox.Controls.Add(Me.History_Select_Folder_TextBox)
        Me.History_Watcher_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_GroupBox.Location = New System.Drawing.Point(5, 28)
        Me.History_Watcher_GroupBox.Name = "History_Watcher_GroupBox"
        Me.History_Watcher_GroupBox.Size = New System.Drawing.Size(716, 401)
        Me.History_Watcher_GroupBox.TabIndex = 0
        Me.History_Watcher_GroupBox.TabStop = False
        Me.History_Watcher_GroupBox.Text = "＜アクセス履歴検索フォルダ・ファイルの選択＞"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 80)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(704, 315)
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
        Me.History_Select_Folder_DirListBox.Size = New System.Drawing.Size(234, 294)
        Me.History_Select_Folder_DirListBox.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.History_Select_Folder_DriveListBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 21)
        Me.Panel1.TabIndex = 2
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
        Me.History_Select_Folder_ListBox.Size = New System.Drawing.Size(466, 315)
        Me.History_Select_Folder_ListBox.TabIndex = 5
        '
        'History_Watcher_Sub_Folder_CheckBox
        '
        Me.History_Watcher_Sub_Folder_CheckBox.AutoSize = True
        Me.History_Watcher_Sub_Folder_CheckBox.Location = New System.Drawing.Point(368, 62)
        Me.History_Watcher_Sub_Folder_CheckBox.Name = "History_Watcher_Sub_Folder_CheckBox"
        Me.History_Watcher_Sub_Folder_CheckBox.Size = New System.Drawing.Size(288, 17)
        Me.History_Watcher_Sub_Folder_CheckBox.TabIndex = 35
        Me.History_Watcher_Sub_Folder_CheckBox.Text = "配下の全サブフォルダ内のファイルを含めて検索"
        Me.History_Watcher_Sub_Folder_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Select_Folder_Msg_TextBox
        '
        Me.History_Select_Folder_Msg_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_Msg_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Folder_Msg_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Folder_Msg_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_Msg_TextBox.Location = New System.Drawing.Point(72, 41)
        Me.History_Select_Folder_Msg_TextBox.Name = "History_Select_Folder_Msg_TextBox"
        Me.History_Select_Folder_Msg_TextBox.ReadOnly = True
        Me.History_Select_Folder_Msg_TextBox.Size = New System.Drawing.Size(638, 13)
        Me.History_Select_Folder_Msg_TextBox.TabIndex = 34
        '
        'History_Watcher_List_Label
        '
        Me.History_Watcher_List_Label.AutoSize = True
        Me.History_Watcher_List_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_List_Label.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_List_Label.Location = New System.Drawing.Point(66, 62)
        Me.History_Watcher_List_Label.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.History_Watcher_List_Label.Name = "History_Watcher_List_Label"
        Me.History_Watcher_List_Label.Size = New System.Drawing.Size(255, 13)
        Me.History_Watcher_List_Label.TabIndex = 24
        Me.History_Watcher_List_Label.Text = "＜アクセス履歴検索対象フォルダとファイル＞"
        Me.History_Watcher_List_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "アクセス履歴検索 ："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Select_Folder_TextBox
        '
        Me.History_Select_Folder_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Folder_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold)
        Me.History_Select_Folder_TextBox.ForeColor = System.Drawing.Color.MistyRose
        Me.History_Select_Folder_TextBox.Location = New System.Drawing.Point(134, 21)
        Me.History_Select_Folder_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Folder_TextBox.Name = "History_Select_Folder_TextBox"
        Me.History_Select_Folder_TextBox.Size = New System.Drawing.Size(576, 14)
        Me.History_Select_Folder_TextBox.TabIndex = 22
        '
        'History_Watcher_Form_Label
        '
        Me.History_Watcher_Form_Label.AutoSize = True
        Me.History_Watcher_Form_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Watcher_Form_Label.ForeColor = System.Drawing.Color.White
        Me.History_Watcher_Form_Label.Location = New System.Drawing.Point(74, 10)
        Me.History_Watcher_Form_Label.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.History_Watcher_Form_Label.Name = "History_Watcher_Form_Label"
        Me.History_Watcher_Form_Label.Size = New System.Drawing.Size(301, 13)
        Me.History_Watcher_Form_Label.TabIndex = 43
        Me.History_Watcher_Form_Label.Text = "＜アクセス履歴Filer 検索フォルダ・ファイルの選択＞"
        Me.History_Watcher_Form_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Select_Folder_Cancel_Button
        '
        Me.History_Select_Folder_Cancel_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Select_Folder_Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Folder_Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_Cancel_Button.Location = New System.Drawing.Point(535, 4)
        Me.History_Select_Folder_Cancel_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Folder_Cancel_Button.Name = "History_Select_Folder_Cancel_Button"
        Me.History_Select_Folder_Cancel_Button.Size = New System.Drawing.Size(89, 25)
        Me.History_Select_Folder_Cancel_Button.TabIndex = 2
        Me.History_Select_Folder_Cancel_Button.Text = "キャンセル"
        Me.History_Select_Folder_Cancel_Button.UseVisualStyleBackColor = False
        '
        'History_Select_Folder_Button
        '
        Me.History_Select_Folder_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Folder_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Select_Folder_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Folder_Button.ForeColor = System.Drawing.Color.White
        Me.History_Select_Folder_Button.Location = New System.Drawing.Point(626, 4)
        Me.History_Select_Folder_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Folder_Button.Name = "History_Select_Folder_Button"
        Me.History_Select_Folder_Button.Size = New System.Drawing.Size(89, 25)
        Me.History_Select_Folder_Button.TabIndex = 1
        Me.History_Select_Folder_Button.Text = "選択"
        Me.History_Select_Folder_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Select_Folder_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(724, 432)
        Me.Controls.Add(Me.History_Watcher_Form_Label)
        Me.Controls.Add(Me.History_Select_Folder_Cancel_Button)
        Me.Controls.Add(Me.History_Select_Folder_Button)
        Me.Controls.Add(Me.History_Watcher_GroupBox)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Menu_Select_Folder_Form"
        Me.Text = "History_Watcher_Folder_Form"
        Me.History_Watcher_GroupBox.ResumeLayout(False)
        Me.History_Watcher_GroupBox.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_Watcher_GroupBox As GroupBox
    Friend WithEvents History_Select_Folder_Msg_TextBox As TextBox
    Friend WithEvents History_Select_Folder_ListBox As ListBox
    Friend WithEvents History_Watcher_List_Label As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents History_Select_Folder_TextBox As TextBox
    Friend WithEvents History_Select_Folder_DirListBox As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents History_Select_Folder_DriveListBox As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents History_Watcher_Form_Label As Label
    Friend WithEvents History_Select_Folder_Cancel_Button As Button
    Friend WithEvents History_Select_Folder_Button As Button
    Friend WithEvents History_Watcher_Sub_Folder_CheckBox As CheckBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Panel1 As Panel
End Class
