<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Merge_Form
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Merge_Form))
        Me.History_Merge_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Merge_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.History_Merge_Menu_Button = New System.Windows.Forms.Button()
        Me.History_Icon_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'History_Merge_Timer
        '
        Me.History_Merge_Timer.Interval = 200
        '
        'History_Merge_NotifyIcon
        '
        Me.History_Merge_NotifyIcon.Icon = CType(resources.GetObject("History_Merge_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.History_Merge_NotifyIcon.Text = "＜アクセス履歴＞"
        Me.History_Merge_NotifyIcon.Visible = True
        '
        'History_Merge_Menu_Button
        '
        Me.History_Merge_Menu_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Merge_Menu_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Merge_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Merge_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Merge_Menu_Button.ForeColor = System.Drawing.Color.White
        Me.History_Merge_Menu_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Merge_Menu_Button.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.History_Merge_Menu_Button.Name = "History_Merge_Menu_Button"
        Me.History_Merge_Menu_Button.Size = New System.Drawing.Size(382, 30)
        Me.History_Merge_Menu_Button.TabIndex = 1
        Me.History_Merge_Menu_Button.Text = "＜アクセス履歴＞"
        Me.History_Merge_Menu_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Merge_Menu_Button.UseVisualStyleBackColor = False
        '
        'History_Icon_Button
        '
        Me.History_Icon_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Icon_Button.BackgroundImage = My.Resources.Resources.Access_History_24
        Me.History_Icon_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Icon_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Icon_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Icon_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Icon_Button.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.History_Icon_Button.Name = "History_Icon_Button"
        Me.History_Icon_Button.Size = New System.Drawing.Size(32, 30)
        Me.History_Icon_Button.TabIndex = 0
        Me.History_Icon_Button.TabStop = False
        Me.History_Icon_Button.UseVisualStyleBackColor = False
        '
        'History_Merge_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(414, 30)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_Merge_Menu_Button)
        Me.Controls.Add(Me.History_Icon_Button)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "History_Merge_Form"
        Me.Text = "Access_History"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents History_Merge_Timer As System.Windows.Forms.Timer
    Friend WithEvents History_Merge_NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents History_Icon_Button As System.Windows.Forms.Button
    Friend WithEvents History_Merge_Menu_Button As System.Windows.Forms.Button

End Class
