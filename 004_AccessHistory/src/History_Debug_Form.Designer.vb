<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Debug_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Debug_Form))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.History_Option_122_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_121_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_120_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_119_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_118_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_117_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_116_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_115_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_114_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_113_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_112_CheckBox = New System.Windows.Forms.CheckBox()
        Me.History_Option_111_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.History_Debug_Table_Dump_Button = New System.Windows.Forms.Button()
        Me.History_Debug_Process_List_Button = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.History_Option_122_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_121_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_120_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_119_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_118_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_117_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_116_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_115_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_114_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_113_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_112_CheckBox)
        Me.GroupBox1.Controls.Add(Me.History_Option_111_CheckBox)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(3, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(329, 287)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "＜デバックモードの設定/解除＞"
        '
        'History_Option_122_CheckBox
        '
        Me.History_Option_122_CheckBox.AutoSize = True
        Me.History_Option_122_CheckBox.Location = New System.Drawing.Point(11, 262)
        Me.History_Option_122_CheckBox.Name = "History_Option_122_CheckBox"
        Me.History_Option_122_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_122_CheckBox.TabIndex = 11
        Me.History_Option_122_CheckBox.Text = "Select_122 (未設定)"
        Me.History_Option_122_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_121_CheckBox
        '
        Me.History_Option_121_CheckBox.AutoSize = True
        Me.History_Option_121_CheckBox.Location = New System.Drawing.Point(11, 240)
        Me.History_Option_121_CheckBox.Name = "History_Option_121_CheckBox"
        Me.History_Option_121_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_121_CheckBox.TabIndex = 10
        Me.History_Option_121_CheckBox.Text = "Select_121 (未設定)"
        Me.History_Option_121_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_120_CheckBox
        '
        Me.History_Option_120_CheckBox.AutoSize = True
        Me.History_Option_120_CheckBox.Location = New System.Drawing.Point(11, 218)
        Me.History_Option_120_CheckBox.Name = "History_Option_120_CheckBox"
        Me.History_Option_120_CheckBox.Size = New System.Drawing.Size(301, 17)
        Me.History_Option_120_CheckBox.TabIndex = 9
        Me.History_Option_120_CheckBox.Text = "Select_120 (アクセス履歴発生履歴、5秒間隔)"
        Me.History_Option_120_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_119_CheckBox
        '
        Me.History_Option_119_CheckBox.AutoSize = True
        Me.History_Option_119_CheckBox.Location = New System.Drawing.Point(11, 196)
        Me.History_Option_119_CheckBox.Name = "History_Option_119_CheckBox"
        Me.History_Option_119_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_119_CheckBox.TabIndex = 8
        Me.History_Option_119_CheckBox.Text = "Select_119 (未設定)"
        Me.History_Option_119_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_118_CheckBox
        '
        Me.History_Option_118_CheckBox.AutoSize = True
        Me.History_Option_118_CheckBox.Location = New System.Drawing.Point(11, 174)
        Me.History_Option_118_CheckBox.Name = "History_Option_118_CheckBox"
        Me.History_Option_118_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_118_CheckBox.TabIndex = 7
        Me.History_Option_118_CheckBox.Text = "Select_118 (未設定)"
        Me.History_Option_118_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_117_CheckBox
        '
        Me.History_Option_117_CheckBox.AutoSize = True
        Me.History_Option_117_CheckBox.Location = New System.Drawing.Point(11, 152)
        Me.History_Option_117_CheckBox.Name = "History_Option_117_CheckBox"
        Me.History_Option_117_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_117_CheckBox.TabIndex = 6
        Me.History_Option_117_CheckBox.Text = "Select_117 (未設定)"
        Me.History_Option_117_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_116_CheckBox
        '
        Me.History_Option_116_CheckBox.AutoSize = True
        Me.History_Option_116_CheckBox.Location = New System.Drawing.Point(11, 130)
        Me.History_Option_116_CheckBox.Name = "History_Option_116_CheckBox"
        Me.History_Option_116_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_116_CheckBox.TabIndex = 5
        Me.History_Option_116_CheckBox.Text = "Select_116 (未設定)"
        Me.History_Option_116_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_115_CheckBox
        '
        Me.History_Option_115_CheckBox.AutoSize = True
        Me.History_Option_115_CheckBox.Location = New System.Drawing.Point(11, 108)
        Me.History_Option_115_CheckBox.Name = "History_Option_115_CheckBox"
        Me.History_Option_115_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_115_CheckBox.TabIndex = 4
        Me.History_Option_115_CheckBox.Text = "Select_115 (未設定)"
        Me.History_Option_115_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_114_CheckBox
        '
        Me.History_Option_114_CheckBox.AutoSize = True
        Me.History_Option_114_CheckBox.Location = New System.Drawing.Point(11, 86)
        Me.History_Option_114_CheckBox.Name = "History_Option_114_CheckBox"
        Me.History_Option_114_CheckBox.Size = New System.Drawing.Size(155, 17)
        Me.History_Option_114_CheckBox.TabIndex = 3
        Me.History_Option_114_CheckBox.Text = "Select_114 (未設定)"
        Me.History_Option_114_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_113_CheckBox
        '
        Me.History_Option_113_CheckBox.AutoSize = True
        Me.History_Option_113_CheckBox.Location = New System.Drawing.Point(11, 64)
        Me.History_Option_113_CheckBox.Name = "History_Option_113_CheckBox"
        Me.History_Option_113_CheckBox.Size = New System.Drawing.Size(284, 17)
        Me.History_Option_113_CheckBox.TabIndex = 2
        Me.History_Option_113_CheckBox.Text = "Select_113 (アクセス履歴リソース状況取得)"
        Me.History_Option_113_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_112_CheckBox
        '
        Me.History_Option_112_CheckBox.AutoSize = True
        Me.History_Option_112_CheckBox.Location = New System.Drawing.Point(11, 42)
        Me.History_Option_112_CheckBox.Name = "History_Option_112_CheckBox"
        Me.History_Option_112_CheckBox.Size = New System.Drawing.Size(313, 17)
        Me.History_Option_112_CheckBox.TabIndex = 1
        Me.History_Option_112_CheckBox.Text = "Select_112 (アクセス履歴発生履歴、１０秒間隔)"
        Me.History_Option_112_CheckBox.UseVisualStyleBackColor = True
        '
        'History_Option_111_CheckBox
        '
        Me.History_Option_111_CheckBox.AutoSize = True
        Me.History_Option_111_CheckBox.Location = New System.Drawing.Point(11, 20)
        Me.History_Option_111_CheckBox.Name = "History_Option_111_CheckBox"
        Me.History_Option_111_CheckBox.Size = New System.Drawing.Size(240, 17)
        Me.History_Option_111_CheckBox.TabIndex = 0
        Me.History_Option_111_CheckBox.Text = "Select_111 (デバッグメニューの表示)"
        Me.History_Option_111_CheckBox.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(234, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'History_Debug_Table_Dump_Button
        '
        Me.History_Debug_Table_Dump_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Debug_Table_Dump_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Debug_Table_Dump_Button.Location = New System.Drawing.Point(15, 16)
        Me.History_Debug_Table_Dump_Button.Name = "History_Debug_Table_Dump_Button"
        Me.History_Debug_Table_Dump_Button.Size = New System.Drawing.Size(301, 26)
        Me.History_Debug_Table_Dump_Button.TabIndex = 12
        Me.History_Debug_Table_Dump_Button.Text = " [Debug]テーブルダンプ"
        Me.History_Debug_Table_Dump_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Debug_Table_Dump_Button.UseVisualStyleBackColor = False
        '
        'History_Debug_Process_List_Button
        '
        Me.History_Debug_Process_List_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Debug_Process_List_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Debug_Process_List_Button.Location = New System.Drawing.Point(15, 43)
        Me.History_Debug_Process_List_Button.Name = "History_Debug_Process_List_Button"
        Me.History_Debug_Process_List_Button.Size = New System.Drawing.Size(301, 26)
        Me.History_Debug_Process_List_Button.TabIndex = 13
        Me.History_Debug_Process_List_Button.Text = " [Debug]プロセス情報の取得"
        Me.History_Debug_Process_List_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Debug_Process_List_Button.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gray
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(15, 70)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(301, 26)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "未使用"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.History_Debug_Process_List_Button)
        Me.GroupBox2.Controls.Add(Me.History_Debug_Table_Dump_Button)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(3, 335)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 130)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "＜デバッグ機能＞"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "＜デバッグ機能＞"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gray
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(15, 97)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(301, 26)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "未使用"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'History_Debug_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(336, 471)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "History_Debug_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Debug_Form"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents History_Option_122_CheckBox As CheckBox
    Friend WithEvents History_Option_121_CheckBox As CheckBox
    Friend WithEvents History_Option_120_CheckBox As CheckBox
    Friend WithEvents History_Option_119_CheckBox As CheckBox
    Friend WithEvents History_Option_118_CheckBox As CheckBox
    Friend WithEvents History_Option_117_CheckBox As CheckBox
    Friend WithEvents History_Option_116_CheckBox As CheckBox
    Friend WithEvents History_Option_115_CheckBox As CheckBox
    Friend WithEvents History_Option_114_CheckBox As CheckBox
    Friend WithEvents History_Option_113_CheckBox As CheckBox
    Friend WithEvents History_Option_112_CheckBox As CheckBox
    Friend WithEvents History_Option_111_CheckBox As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents History_Debug_Table_Dump_Button As Button
    Friend WithEvents History_Debug_Process_List_Button As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Label1 As Label
End Class
