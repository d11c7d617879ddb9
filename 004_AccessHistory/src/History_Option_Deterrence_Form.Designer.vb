<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Option_Deterrence_Form
    Inherits Form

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Option_Deterrence_Form))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.History_Menu_Term_Button = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.History_Deterrence_Msg_TextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.History_Deterrence_Up_Button = New System.Windows.Forms.Button()
        Me.History_Deterrence_Down_Button = New System.Windows.Forms.Button()
        Me.History_Deterrence_Delete_Button = New System.Windows.Forms.Button()
        Me.History_Deterrence_Entry_Label = New System.Windows.Forms.Label()
        Me.History_Deterrence_Add_Button = New System.Windows.Forms.Button()
        Me.History_Deterrence_Monthly_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.History_Deterrence_Week_ComboBox = New System.Windows.Forms.ComboBox()
        Me.History_Deterrence_Monthly_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Deterrence_Week_RadioButton = New System.Windows.Forms.RadioButton()
        Me.History_Deterrence_Day_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.History_Deterrence_ListView = New System.Windows.Forms.ListView()
        Me.Column_Status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Column_Week = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Column_Form = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Column_To = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Column_etc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.History_Deterrence_Form_DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.History_Deterrence_To_DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox12.SuspendLayout()
        CType(Me.History_Deterrence_Monthly_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(125, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "＜アクセス監視の抑止時間帯の設定＞"
        '
        'History_Menu_Term_Button
        '
        Me.History_Menu_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Term_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Term_Button.Location = New System.Drawing.Point(409, 4)
        Me.History_Menu_Term_Button.Name = "History_Menu_Term_Button"
        Me.History_Menu_Term_Button.Size = New System.Drawing.Size(85, 26)
        Me.History_Menu_Term_Button.TabIndex = 17
        Me.History_Menu_Term_Button.Text = "閉じる"
        Me.History_Menu_Term_Button.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Msg_TextBox)
        Me.GroupBox12.Controls.Add(Me.Label6)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Up_Button)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Down_Button)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Delete_Button)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Entry_Label)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Add_Button)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Monthly_NumericUpDown)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Week_ComboBox)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Monthly_RadioButton)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Week_RadioButton)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Day_RadioButton)
        Me.GroupBox12.Controls.Add(Me.Label7)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_ListView)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_Form_DateTimePicker)
        Me.GroupBox12.Controls.Add(Me.History_Deterrence_To_DateTimePicker)
        Me.GroupBox12.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Location = New System.Drawing.Point(4, 32)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(490, 364)
        Me.GroupBox12.TabIndex = 18
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "＜アクセス監視抑止時間帯リスト＞"
        '
        'History_Deterrence_Msg_TextBox
        '
        Me.History_Deterrence_Msg_TextBox.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_Msg_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.History_Deterrence_Msg_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_Msg_TextBox.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Msg_TextBox.Location = New System.Drawing.Point(7, 342)
        Me.History_Deterrence_Msg_TextBox.Name = "History_Deterrence_Msg_TextBox"
        Me.History_Deterrence_Msg_TextBox.ReadOnly = True
        Me.History_Deterrence_Msg_TextBox.Size = New System.Drawing.Size(477, 13)
        Me.History_Deterrence_Msg_TextBox.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(218, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "～"
        '
        'History_Deterrence_Up_Button
        '
        Me.History_Deterrence_Up_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_Up_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Deterrence_Up_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_Up_Button.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Up_Button.Location = New System.Drawing.Point(428, 70)
        Me.History_Deterrence_Up_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Deterrence_Up_Button.Name = "History_Deterrence_Up_Button"
        Me.History_Deterrence_Up_Button.Size = New System.Drawing.Size(48, 23)
        Me.History_Deterrence_Up_Button.TabIndex = 11
        Me.History_Deterrence_Up_Button.Text = "↑"
        Me.History_Deterrence_Up_Button.UseVisualStyleBackColor = False
        '
        'History_Deterrence_Down_Button
        '
        Me.History_Deterrence_Down_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_Down_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Deterrence_Down_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_Down_Button.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Down_Button.Location = New System.Drawing.Point(379, 70)
        Me.History_Deterrence_Down_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Deterrence_Down_Button.Name = "History_Deterrence_Down_Button"
        Me.History_Deterrence_Down_Button.Size = New System.Drawing.Size(48, 23)
        Me.History_Deterrence_Down_Button.TabIndex = 10
        Me.History_Deterrence_Down_Button.Text = "↓"
        Me.History_Deterrence_Down_Button.UseVisualStyleBackColor = False
        '
        'History_Deterrence_Delete_Button
        '
        Me.History_Deterrence_Delete_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_Delete_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Deterrence_Delete_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_Delete_Button.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Delete_Button.Location = New System.Drawing.Point(309, 70)
        Me.History_Deterrence_Delete_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Deterrence_Delete_Button.Name = "History_Deterrence_Delete_Button"
        Me.History_Deterrence_Delete_Button.Size = New System.Drawing.Size(70, 23)
        Me.History_Deterrence_Delete_Button.TabIndex = 9
        Me.History_Deterrence_Delete_Button.Text = "削除"
        Me.History_Deterrence_Delete_Button.UseVisualStyleBackColor = False
        '
        'History_Deterrence_Entry_Label
        '
        Me.History_Deterrence_Entry_Label.AutoSize = True
        Me.History_Deterrence_Entry_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_Entry_Label.Location = New System.Drawing.Point(401, 20)
        Me.History_Deterrence_Entry_Label.Name = "History_Deterrence_Entry_Label"
        Me.History_Deterrence_Entry_Label.Size = New System.Drawing.Size(42, 13)
        Me.History_Deterrence_Entry_Label.TabIndex = 36
        Me.History_Deterrence_Entry_Label.Text = "Entry"
        '
        'History_Deterrence_Add_Button
        '
        Me.History_Deterrence_Add_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_Add_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Deterrence_Add_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_Add_Button.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Add_Button.Location = New System.Drawing.Point(239, 70)
        Me.History_Deterrence_Add_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Deterrence_Add_Button.Name = "History_Deterrence_Add_Button"
        Me.History_Deterrence_Add_Button.Size = New System.Drawing.Size(70, 23)
        Me.History_Deterrence_Add_Button.TabIndex = 8
        Me.History_Deterrence_Add_Button.Text = "追加"
        Me.History_Deterrence_Add_Button.UseVisualStyleBackColor = False
        '
        'History_Deterrence_Monthly_NumericUpDown
        '
        Me.History_Deterrence_Monthly_NumericUpDown.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_Monthly_NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Deterrence_Monthly_NumericUpDown.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Monthly_NumericUpDown.Location = New System.Drawing.Point(295, 16)
        Me.History_Deterrence_Monthly_NumericUpDown.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.History_Deterrence_Monthly_NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.History_Deterrence_Monthly_NumericUpDown.Name = "History_Deterrence_Monthly_NumericUpDown"
        Me.History_Deterrence_Monthly_NumericUpDown.Size = New System.Drawing.Size(69, 20)
        Me.History_Deterrence_Monthly_NumericUpDown.TabIndex = 4
        Me.History_Deterrence_Monthly_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.History_Deterrence_Monthly_NumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'History_Deterrence_Week_ComboBox
        '
        Me.History_Deterrence_Week_ComboBox.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_Week_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Deterrence_Week_ComboBox.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Week_ComboBox.FormattingEnabled = True
        Me.History_Deterrence_Week_ComboBox.Location = New System.Drawing.Point(132, 17)
        Me.History_Deterrence_Week_ComboBox.Name = "History_Deterrence_Week_ComboBox"
        Me.History_Deterrence_Week_ComboBox.Size = New System.Drawing.Size(86, 21)
        Me.History_Deterrence_Week_ComboBox.TabIndex = 2
        '
        'History_Deterrence_Monthly_RadioButton
        '
        Me.History_Deterrence_Monthly_RadioButton.AutoSize = True
        Me.History_Deterrence_Monthly_RadioButton.Location = New System.Drawing.Point(236, 18)
        Me.History_Deterrence_Monthly_RadioButton.Name = "History_Deterrence_Monthly_RadioButton"
        Me.History_Deterrence_Monthly_RadioButton.Size = New System.Drawing.Size(53, 17)
        Me.History_Deterrence_Monthly_RadioButton.TabIndex = 3
        Me.History_Deterrence_Monthly_RadioButton.TabStop = True
        Me.History_Deterrence_Monthly_RadioButton.Text = "毎月"
        Me.History_Deterrence_Monthly_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Deterrence_Week_RadioButton
        '
        Me.History_Deterrence_Week_RadioButton.AutoSize = True
        Me.History_Deterrence_Week_RadioButton.Location = New System.Drawing.Point(73, 20)
        Me.History_Deterrence_Week_RadioButton.Name = "History_Deterrence_Week_RadioButton"
        Me.History_Deterrence_Week_RadioButton.Size = New System.Drawing.Size(53, 17)
        Me.History_Deterrence_Week_RadioButton.TabIndex = 1
        Me.History_Deterrence_Week_RadioButton.TabStop = True
        Me.History_Deterrence_Week_RadioButton.Text = "毎週"
        Me.History_Deterrence_Week_RadioButton.UseVisualStyleBackColor = True
        '
        'History_Deterrence_Day_RadioButton
        '
        Me.History_Deterrence_Day_RadioButton.AutoSize = True
        Me.History_Deterrence_Day_RadioButton.Location = New System.Drawing.Point(7, 20)
        Me.History_Deterrence_Day_RadioButton.Name = "History_Deterrence_Day_RadioButton"
        Me.History_Deterrence_Day_RadioButton.Size = New System.Drawing.Size(53, 17)
        Me.History_Deterrence_Day_RadioButton.TabIndex = 0
        Me.History_Deterrence_Day_RadioButton.TabStop = True
        Me.History_Deterrence_Day_RadioButton.Text = "毎日"
        Me.History_Deterrence_Day_RadioButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(55, 49)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "抑止時間"
        '
        'History_Deterrence_ListView
        '
        Me.History_Deterrence_ListView.BackColor = System.Drawing.Color.Gray
        Me.History_Deterrence_ListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.History_Deterrence_ListView.CheckBoxes = True
        Me.History_Deterrence_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column_Status, Me.Column_Week, Me.Column_Form, Me.Column_To, Me.Column_etc})
        Me.History_Deterrence_ListView.ForeColor = System.Drawing.Color.White
        Me.History_Deterrence_ListView.HideSelection = False
        Me.History_Deterrence_ListView.Location = New System.Drawing.Point(7, 96)
        Me.History_Deterrence_ListView.Name = "History_Deterrence_ListView"
        Me.History_Deterrence_ListView.Size = New System.Drawing.Size(477, 240)
        Me.History_Deterrence_ListView.TabIndex = 7
        Me.History_Deterrence_ListView.UseCompatibleStateImageBehavior = False
        '
        'Column_Status
        '
        Me.Column_Status.Text = "  抑止"
        '
        'Column_Week
        '
        Me.Column_Week.Text = "曜日・日"
        Me.Column_Week.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Column_Week.Width = 90
        '
        'Column_Form
        '
        Me.Column_Form.Text = " From "
        Me.Column_Form.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Column_Form.Width = 90
        '
        'Column_To
        '
        Me.Column_To.Text = "To"
        Me.Column_To.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Column_To.Width = 90
        '
        'Column_etc
        '
        Me.Column_etc.Text = "備考"
        Me.Column_etc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Column_etc.Width = 100
        '
        'History_Deterrence_Form_DateTimePicker
        '
        Me.History_Deterrence_Form_DateTimePicker.CalendarFont = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_Form_DateTimePicker.CalendarForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Form_DateTimePicker.CalendarMonthBackground = System.Drawing.Color.Gray
        Me.History_Deterrence_Form_DateTimePicker.CalendarTitleForeColor = System.Drawing.Color.White
        Me.History_Deterrence_Form_DateTimePicker.CustomFormat = "HH:MM:SS"
        Me.History_Deterrence_Form_DateTimePicker.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.History_Deterrence_Form_DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.History_Deterrence_Form_DateTimePicker.Location = New System.Drawing.Point(120, 44)
        Me.History_Deterrence_Form_DateTimePicker.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Deterrence_Form_DateTimePicker.Name = "History_Deterrence_Form_DateTimePicker"
        Me.History_Deterrence_Form_DateTimePicker.ShowUpDown = True
        Me.History_Deterrence_Form_DateTimePicker.Size = New System.Drawing.Size(96, 20)
        Me.History_Deterrence_Form_DateTimePicker.TabIndex = 5
        '
        'History_Deterrence_To_DateTimePicker
        '
        Me.History_Deterrence_To_DateTimePicker.CalendarFont = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Deterrence_To_DateTimePicker.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.History_Deterrence_To_DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.History_Deterrence_To_DateTimePicker.Location = New System.Drawing.Point(242, 44)
        Me.History_Deterrence_To_DateTimePicker.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Deterrence_To_DateTimePicker.Name = "History_Deterrence_To_DateTimePicker"
        Me.History_Deterrence_To_DateTimePicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.History_Deterrence_To_DateTimePicker.ShowUpDown = True
        Me.History_Deterrence_To_DateTimePicker.Size = New System.Drawing.Size(96, 20)
        Me.History_Deterrence_To_DateTimePicker.TabIndex = 6
        '
        'History_Option_Deterrence_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(498, 404)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.History_Menu_Term_Button)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Option_Deterrence_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Option_Deterrence"
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.History_Deterrence_Monthly_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents History_Menu_Term_Button As Button
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents History_Deterrence_Msg_TextBox As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents History_Deterrence_Up_Button As Button
    Friend WithEvents History_Deterrence_Down_Button As Button
    Friend WithEvents History_Deterrence_Delete_Button As Button
    Friend WithEvents History_Deterrence_Entry_Label As Label
    Friend WithEvents History_Deterrence_Add_Button As Button
    Friend WithEvents History_Deterrence_Monthly_NumericUpDown As NumericUpDown
    Friend WithEvents History_Deterrence_Week_ComboBox As ComboBox
    Friend WithEvents History_Deterrence_Monthly_RadioButton As RadioButton
    Friend WithEvents History_Deterrence_Week_RadioButton As RadioButton
    Friend WithEvents History_Deterrence_Day_RadioButton As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents History_Deterrence_ListView As ListView
    Friend WithEvents Column_Status As ColumnHeader
    Friend WithEvents Column_Week As ColumnHeader
    Friend WithEvents Column_Form As ColumnHeader
    Friend WithEvents Column_To As ColumnHeader
    Friend WithEvents Column_etc As ColumnHeader
    Friend WithEvents History_Deterrence_Form_DateTimePicker As DateTimePicker
    Friend WithEvents History_Deterrence_To_DateTimePicker As DateTimePicker
End Class
