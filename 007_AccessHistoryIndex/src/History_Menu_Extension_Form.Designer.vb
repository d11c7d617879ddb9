<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Menu_Extension_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Menu_Extension_Form))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.History_Select_Extension_Cancel_Button = New System.Windows.Forms.Button()
        Me.History_Select_Extension_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.History_Select_Extension_Add_Button = New System.Windows.Forms.Button()
        Me.History_Select_Extension_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.History_Extension_Entry_Label = New System.Windows.Forms.Label()
        Me.History_Select_Extension_Clear_Button = New System.Windows.Forms.Button()
        Me.History_Select_Extension_4_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Select_Extension_1_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Select_Extension_3_TextBox = New System.Windows.Forms.TextBox()
        Me.History_Select_Extension_2_TextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.History_Select_Extension_ListBox = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.History_Select_Extension_Msg_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(51, 9)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(252, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "＜アクセス履歴Filer 検索拡張子の選択＞"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Select_Extension_Cancel_Button
        '
        Me.History_Select_Extension_Cancel_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Select_Extension_Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.History_Select_Extension_Cancel_Button.Location = New System.Drawing.Point(534, 4)
        Me.History_Select_Extension_Cancel_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_Cancel_Button.Name = "History_Select_Extension_Cancel_Button"
        Me.History_Select_Extension_Cancel_Button.Size = New System.Drawing.Size(89, 25)
        Me.History_Select_Extension_Cancel_Button.TabIndex = 46
        Me.History_Select_Extension_Cancel_Button.Text = "キャンセル"
        Me.History_Select_Extension_Cancel_Button.UseVisualStyleBackColor = False
        '
        'History_Select_Extension_Button
        '
        Me.History_Select_Extension_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Select_Extension_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_Button.ForeColor = System.Drawing.Color.White
        Me.History_Select_Extension_Button.Location = New System.Drawing.Point(625, 4)
        Me.History_Select_Extension_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_Button.Name = "History_Select_Extension_Button"
        Me.History_Select_Extension_Button.Size = New System.Drawing.Size(89, 25)
        Me.History_Select_Extension_Button.TabIndex = 45
        Me.History_Select_Extension_Button.Text = "選択"
        Me.History_Select_Extension_Button.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.History_Select_Extension_Add_Button)
        Me.GroupBox1.Controls.Add(Me.History_Select_Extension_TextBox)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.History_Select_Extension_ListBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.History_Select_Extension_Msg_TextBox)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(5, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(724, 504)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "＜アクセス履歴検索拡張子の選択＞"
        '
        'History_Select_Extension_Add_Button
        '
        Me.History_Select_Extension_Add_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_Add_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Select_Extension_Add_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_Add_Button.ForeColor = System.Drawing.Color.White
        Me.History_Select_Extension_Add_Button.Location = New System.Drawing.Point(306, 14)
        Me.History_Select_Extension_Add_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_Add_Button.Name = "History_Select_Extension_Add_Button"
        Me.History_Select_Extension_Add_Button.Size = New System.Drawing.Size(70, 22)
        Me.History_Select_Extension_Add_Button.TabIndex = 51
        Me.History_Select_Extension_Add_Button.Text = "反映"
        Me.History_Select_Extension_Add_Button.UseVisualStyleBackColor = False
        '
        'History_Select_Extension_TextBox
        '
        Me.History_Select_Extension_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Extension_TextBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.History_Select_Extension_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_TextBox.ForeColor = System.Drawing.Color.MistyRose
        Me.History_Select_Extension_TextBox.Location = New System.Drawing.Point(169, 19)
        Me.History_Select_Extension_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_TextBox.Name = "History_Select_Extension_TextBox"
        Me.History_Select_Extension_TextBox.Size = New System.Drawing.Size(133, 15)
        Me.History_Select_Extension_TextBox.TabIndex = 50
        Me.History_Select_Extension_TextBox.Text = "*."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.History_Extension_Entry_Label)
        Me.GroupBox2.Controls.Add(Me.History_Select_Extension_Clear_Button)
        Me.GroupBox2.Controls.Add(Me.History_Select_Extension_4_TextBox)
        Me.GroupBox2.Controls.Add(Me.History_Select_Extension_1_TextBox)
        Me.GroupBox2.Controls.Add(Me.History_Select_Extension_3_TextBox)
        Me.GroupBox2.Controls.Add(Me.History_Select_Extension_2_TextBox)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(35, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(684, 38)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "＜検索する拡張子＞"
        '
        'History_Extension_Entry_Label
        '
        Me.History_Extension_Entry_Label.AutoSize = True
        Me.History_Extension_Entry_Label.Location = New System.Drawing.Point(14, 17)
        Me.History_Extension_Entry_Label.Name = "History_Extension_Entry_Label"
        Me.History_Extension_Entry_Label.Size = New System.Drawing.Size(15, 13)
        Me.History_Extension_Entry_Label.TabIndex = 50
        Me.History_Extension_Entry_Label.Text = "0"
        '
        'History_Select_Extension_Clear_Button
        '
        Me.History_Select_Extension_Clear_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_Clear_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Select_Extension_Clear_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_Clear_Button.ForeColor = System.Drawing.Color.White
        Me.History_Select_Extension_Clear_Button.Location = New System.Drawing.Point(595, 12)
        Me.History_Select_Extension_Clear_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_Clear_Button.Name = "History_Select_Extension_Clear_Button"
        Me.History_Select_Extension_Clear_Button.Size = New System.Drawing.Size(70, 22)
        Me.History_Select_Extension_Clear_Button.TabIndex = 49
        Me.History_Select_Extension_Clear_Button.Text = "クリア"
        Me.History_Select_Extension_Clear_Button.UseVisualStyleBackColor = False
        '
        'History_Select_Extension_4_TextBox
        '
        Me.History_Select_Extension_4_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_4_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Extension_4_TextBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.History_Select_Extension_4_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_4_TextBox.ForeColor = System.Drawing.Color.MistyRose
        Me.History_Select_Extension_4_TextBox.Location = New System.Drawing.Point(455, 15)
        Me.History_Select_Extension_4_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_4_TextBox.Name = "History_Select_Extension_4_TextBox"
        Me.History_Select_Extension_4_TextBox.ReadOnly = True
        Me.History_Select_Extension_4_TextBox.Size = New System.Drawing.Size(133, 15)
        Me.History_Select_Extension_4_TextBox.TabIndex = 48
        '
        'History_Select_Extension_1_TextBox
        '
        Me.History_Select_Extension_1_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_1_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Extension_1_TextBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.History_Select_Extension_1_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_1_TextBox.ForeColor = System.Drawing.Color.MistyRose
        Me.History_Select_Extension_1_TextBox.Location = New System.Drawing.Point(38, 15)
        Me.History_Select_Extension_1_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_1_TextBox.Name = "History_Select_Extension_1_TextBox"
        Me.History_Select_Extension_1_TextBox.ReadOnly = True
        Me.History_Select_Extension_1_TextBox.Size = New System.Drawing.Size(133, 15)
        Me.History_Select_Extension_1_TextBox.TabIndex = 37
        '
        'History_Select_Extension_3_TextBox
        '
        Me.History_Select_Extension_3_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_3_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Extension_3_TextBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.History_Select_Extension_3_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_3_TextBox.ForeColor = System.Drawing.Color.MistyRose
        Me.History_Select_Extension_3_TextBox.Location = New System.Drawing.Point(316, 15)
        Me.History_Select_Extension_3_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_3_TextBox.Name = "History_Select_Extension_3_TextBox"
        Me.History_Select_Extension_3_TextBox.ReadOnly = True
        Me.History_Select_Extension_3_TextBox.Size = New System.Drawing.Size(133, 15)
        Me.History_Select_Extension_3_TextBox.TabIndex = 47
        '
        'History_Select_Extension_2_TextBox
        '
        Me.History_Select_Extension_2_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_2_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Extension_2_TextBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.History_Select_Extension_2_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_2_TextBox.ForeColor = System.Drawing.Color.MistyRose
        Me.History_Select_Extension_2_TextBox.Location = New System.Drawing.Point(177, 15)
        Me.History_Select_Extension_2_TextBox.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Select_Extension_2_TextBox.Name = "History_Select_Extension_2_TextBox"
        Me.History_Select_Extension_2_TextBox.ReadOnly = True
        Me.History_Select_Extension_2_TextBox.Size = New System.Drawing.Size(133, 15)
        Me.History_Select_Extension_2_TextBox.TabIndex = 46
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(248, 101)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(229, 13)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "＜アクセス履歴の検索拡張子の選択＞"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Select_Extension_ListBox
        '
        Me.History_Select_Extension_ListBox.BackColor = System.Drawing.Color.Black
        Me.History_Select_Extension_ListBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Extension_ListBox.FormattingEnabled = True
        Me.History_Select_Extension_ListBox.Location = New System.Drawing.Point(5, 116)
        Me.History_Select_Extension_ListBox.Name = "History_Select_Extension_ListBox"
        Me.History_Select_Extension_ListBox.Size = New System.Drawing.Size(714, 381)
        Me.History_Select_Extension_ListBox.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "検索する履歴の拡張子 ："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'History_Select_Extension_Msg_TextBox
        '
        Me.History_Select_Extension_Msg_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Select_Extension_Msg_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Select_Extension_Msg_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Select_Extension_Msg_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Select_Extension_Msg_TextBox.Location = New System.Drawing.Point(35, 39)
        Me.History_Select_Extension_Msg_TextBox.Name = "History_Select_Extension_Msg_TextBox"
        Me.History_Select_Extension_Msg_TextBox.ReadOnly = True
        Me.History_Select_Extension_Msg_TextBox.Size = New System.Drawing.Size(683, 13)
        Me.History_Select_Extension_Msg_TextBox.TabIndex = 35
        '
        'History_Menu_Extension_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(733, 544)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.History_Select_Extension_Cancel_Button)
        Me.Controls.Add(Me.History_Select_Extension_Button)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.5!)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Menu_Extension_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Menu_Extension_Form"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As Label
    Friend WithEvents History_Select_Extension_Cancel_Button As Button
    Friend WithEvents History_Select_Extension_Button As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents History_Select_Extension_Msg_TextBox As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents History_Select_Extension_1_TextBox As TextBox
    Friend WithEvents History_Select_Extension_ListBox As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents History_Select_Extension_3_TextBox As TextBox
    Friend WithEvents History_Select_Extension_2_TextBox As TextBox
    Friend WithEvents History_Select_Extension_4_TextBox As TextBox
    Friend WithEvents History_Select_Extension_Add_Button As Button
    Friend WithEvents History_Select_Extension_TextBox As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents History_Select_Extension_Clear_Button As Button
    Friend WithEvents History_Extension_Entry_Label As Label
End Class
