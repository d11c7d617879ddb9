<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Aggregate_Menu_Form
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Aggregate_Menu_Form))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtHistory_Aggregate_ComboBox = New System.Windows.Forms.ComboBox()
        Me.dtHistory_Aggregate_Path_Button = New System.Windows.Forms.Button()
        Me.dtHistory_Aggregate_TextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtHistory_Aggregate_Term_Button = New System.Windows.Forms.Button()
        Me.dtHistory_Aggregate_Proc_Button = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.dtHistory_Aggregate_TextBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(3, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(636, 71)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "＜アクセス履歴月次集計の選択＞"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Controls.Add(Me.dtHistory_Aggregate_ComboBox)
        Me.Panel1.Controls.Add(Me.dtHistory_Aggregate_Path_Button)
        Me.Panel1.Location = New System.Drawing.Point(72, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(558, 23)
        Me.Panel1.TabIndex = 10
        '
        'dtHistory_Aggregate_ComboBox
        '
        Me.dtHistory_Aggregate_ComboBox.BackColor = System.Drawing.Color.DimGray
        Me.dtHistory_Aggregate_ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtHistory_Aggregate_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.dtHistory_Aggregate_ComboBox.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtHistory_Aggregate_ComboBox.ForeColor = System.Drawing.Color.White
        Me.dtHistory_Aggregate_ComboBox.FormattingEnabled = True
        Me.dtHistory_Aggregate_ComboBox.Location = New System.Drawing.Point(75, 0)
        Me.dtHistory_Aggregate_ComboBox.Name = "dtHistory_Aggregate_ComboBox"
        Me.dtHistory_Aggregate_ComboBox.Size = New System.Drawing.Size(483, 21)
        Me.dtHistory_Aggregate_ComboBox.TabIndex = 0
        '
        'dtHistory_Aggregate_Path_Button
        '
        Me.dtHistory_Aggregate_Path_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtHistory_Aggregate_Path_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.dtHistory_Aggregate_Path_Button.Location = New System.Drawing.Point(0, 0)
        Me.dtHistory_Aggregate_Path_Button.Name = "dtHistory_Aggregate_Path_Button"
        Me.dtHistory_Aggregate_Path_Button.Size = New System.Drawing.Size(75, 23)
        Me.dtHistory_Aggregate_Path_Button.TabIndex = 1
        Me.dtHistory_Aggregate_Path_Button.Text = "Button1"
        Me.dtHistory_Aggregate_Path_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.dtHistory_Aggregate_Path_Button.UseVisualStyleBackColor = True
        '
        'dtHistory_Aggregate_TextBox
        '
        Me.dtHistory_Aggregate_TextBox.BackColor = System.Drawing.Color.Black
        Me.dtHistory_Aggregate_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtHistory_Aggregate_TextBox.ForeColor = System.Drawing.Color.White
        Me.dtHistory_Aggregate_TextBox.Location = New System.Drawing.Point(33, 51)
        Me.dtHistory_Aggregate_TextBox.Name = "dtHistory_Aggregate_TextBox"
        Me.dtHistory_Aggregate_TextBox.Size = New System.Drawing.Size(601, 13)
        Me.dtHistory_Aggregate_TextBox.TabIndex = 9
        Me.dtHistory_Aggregate_TextBox.Text = "＊検索情報なしで月次集計を表示"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "月次集計"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(168, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "＜アクセス履歴月次集計の表示＞"
        '
        'dtHistory_Aggregate_Term_Button
        '
        Me.dtHistory_Aggregate_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.dtHistory_Aggregate_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.dtHistory_Aggregate_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtHistory_Aggregate_Term_Button.ForeColor = System.Drawing.Color.White
        Me.dtHistory_Aggregate_Term_Button.Location = New System.Drawing.Point(561, 7)
        Me.dtHistory_Aggregate_Term_Button.Name = "dtHistory_Aggregate_Term_Button"
        Me.dtHistory_Aggregate_Term_Button.Size = New System.Drawing.Size(75, 23)
        Me.dtHistory_Aggregate_Term_Button.TabIndex = 2
        Me.dtHistory_Aggregate_Term_Button.Text = "閉じる"
        Me.dtHistory_Aggregate_Term_Button.UseVisualStyleBackColor = False
        '
        'dtHistory_Aggregate_Proc_Button
        '
        Me.dtHistory_Aggregate_Proc_Button.BackColor = System.Drawing.Color.Gray
        Me.dtHistory_Aggregate_Proc_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.dtHistory_Aggregate_Proc_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtHistory_Aggregate_Proc_Button.ForeColor = System.Drawing.Color.White
        Me.dtHistory_Aggregate_Proc_Button.Location = New System.Drawing.Point(483, 7)
        Me.dtHistory_Aggregate_Proc_Button.Name = "dtHistory_Aggregate_Proc_Button"
        Me.dtHistory_Aggregate_Proc_Button.Size = New System.Drawing.Size(75, 23)
        Me.dtHistory_Aggregate_Proc_Button.TabIndex = 3
        Me.dtHistory_Aggregate_Proc_Button.Text = "表示"
        Me.dtHistory_Aggregate_Proc_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_Menu_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(642, 109)
        Me.Controls.Add(Me.dtHistory_Aggregate_Proc_Button)
        Me.Controls.Add(Me.dtHistory_Aggregate_Term_Button)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Aggregate_Menu_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Aggregate_View_Form"
        Me.TransparencyKey = System.Drawing.Color.LightCoral
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dtHistory_Aggregate_ComboBox As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dtHistory_Aggregate_Term_Button As Button
    Friend WithEvents dtHistory_Aggregate_Proc_Button As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dtHistory_Aggregate_TextBox As TextBox
    Friend WithEvents dtHistory_Aggregate_Path_Button As Button
End Class
