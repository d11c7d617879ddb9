<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Access_History_Key_Form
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Access_History_Key_Form))
        Me.History_Help_Key_Form_Close_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.History_Help_Key_Form_Non_Button = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.History_Help_Key_Form_Max_Button = New System.Windows.Forms.Button()
        Me.History_Help_Key_Form_Mini_Button = New System.Windows.Forms.Button()
        Me.History_Help_Key_Form_Taskber_Button = New System.Windows.Forms.Button()
        Me.Friend_of_Shortcut_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.History_Help_Key_HDR_Button = New System.Windows.Forms.Button()
        Me.Friend_Help_Key_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Help_Key_Form_Close_Button
        '
        Me.History_Help_Key_Form_Close_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Help_Key_Form_Close_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Help_Key_Form_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Help_Key_Form_Close_Button.Location = New System.Drawing.Point(370, 0)
        Me.History_Help_Key_Form_Close_Button.Name = "History_Help_Key_Form_Close_Button"
        Me.History_Help_Key_Form_Close_Button.Size = New System.Drawing.Size(60, 24)
        Me.History_Help_Key_Form_Close_Button.TabIndex = 5
        Me.History_Help_Key_Form_Close_Button.Text = "閉じる"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.History_Help_Key_Form_Close_Button, "ショーカットキーのヘルプを閉じます。")
        Me.History_Help_Key_Form_Close_Button.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(3, 48)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(430, 596)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Black
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 49)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(422, 543)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "       アクセス履歴       "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(280, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 308)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(277, 308)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Black
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 49)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(422, 543)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "  簡易ファイラ型アクセス履歴  "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(306, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 532)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(306, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 14)
        Me.Label6.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(303, 532)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Black
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 49)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(422, 543)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "  DataGridView型アクセス履歴  "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(282, 368)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 98)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "(ショートカット)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [↑(Up)]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [↓(Down)]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl＋PageUp]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl＋PageDown]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl＋Up]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl+Down]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(320, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 364)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(314, 462)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Black
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 49)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(422, 543)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "DataGridViewアクセス履歴月次集計"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(285, 370)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 98)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "(ショートカット)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Up]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Down]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl＋PageUp]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl＋PageDown]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl＋Up]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " [Ctrl+Down]"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(313, 462)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = resources.GetString("Label11.Text")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(310, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 364)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'History_Help_Key_Form_Non_Button
        '
        Me.History_Help_Key_Form_Non_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Help_Key_Form_Non_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Help_Key_Form_Non_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Help_Key_Form_Non_Button.Location = New System.Drawing.Point(120, 0)
        Me.History_Help_Key_Form_Non_Button.Name = "History_Help_Key_Form_Non_Button"
        Me.History_Help_Key_Form_Non_Button.Size = New System.Drawing.Size(250, 24)
        Me.History_Help_Key_Form_Non_Button.TabIndex = 4
        Me.History_Help_Key_Form_Non_Button.TabStop = False
        Me.History_Help_Key_Form_Non_Button.Text = "フォーム移動"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.History_Help_Key_Form_Non_Button, "クリックしてマウスを移動するとフォームが移動します。")
        Me.History_Help_Key_Form_Non_Button.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.History_Help_Key_Form_Non_Button)
        Me.Panel1.Controls.Add(Me.History_Help_Key_Form_Max_Button)
        Me.Panel1.Controls.Add(Me.History_Help_Key_Form_Mini_Button)
        Me.Panel1.Controls.Add(Me.History_Help_Key_Form_Taskber_Button)
        Me.Panel1.Controls.Add(Me.History_Help_Key_Form_Close_Button)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(430, 24)
        Me.Panel1.TabIndex = 4
        '
        'History_Help_Key_Form_Max_Button
        '
        Me.History_Help_Key_Form_Max_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Help_Key_Form_Max_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Help_Key_Form_Max_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Help_Key_Form_Max_Button.Location = New System.Drawing.Point(80, 0)
        Me.History_Help_Key_Form_Max_Button.Name = "History_Help_Key_Form_Max_Button"
        Me.History_Help_Key_Form_Max_Button.Size = New System.Drawing.Size(40, 24)
        Me.History_Help_Key_Form_Max_Button.TabIndex = 3
        Me.History_Help_Key_Form_Max_Button.Text = "□"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.History_Help_Key_Form_Max_Button, "通常表示します。")
        Me.History_Help_Key_Form_Max_Button.UseVisualStyleBackColor = False
        '
        'History_Help_Key_Form_Mini_Button
        '
        Me.History_Help_Key_Form_Mini_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Help_Key_Form_Mini_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Help_Key_Form_Mini_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Help_Key_Form_Mini_Button.Location = New System.Drawing.Point(40, 0)
        Me.History_Help_Key_Form_Mini_Button.Name = "History_Help_Key_Form_Mini_Button"
        Me.History_Help_Key_Form_Mini_Button.Size = New System.Drawing.Size(40, 24)
        Me.History_Help_Key_Form_Mini_Button.TabIndex = 2
        Me.History_Help_Key_Form_Mini_Button.Text = "＝"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.History_Help_Key_Form_Mini_Button, "縮小表示します。")
        Me.History_Help_Key_Form_Mini_Button.UseVisualStyleBackColor = False
        '
        'History_Help_Key_Form_Taskber_Button
        '
        Me.History_Help_Key_Form_Taskber_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Help_Key_Form_Taskber_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Help_Key_Form_Taskber_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Help_Key_Form_Taskber_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Help_Key_Form_Taskber_Button.Name = "History_Help_Key_Form_Taskber_Button"
        Me.History_Help_Key_Form_Taskber_Button.Size = New System.Drawing.Size(40, 24)
        Me.History_Help_Key_Form_Taskber_Button.TabIndex = 1
        Me.History_Help_Key_Form_Taskber_Button.Text = "－"
        Me.Friend_of_Shortcut_ToolTip.SetToolTip(Me.History_Help_Key_Form_Taskber_Button, "タスクバーに格納します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タスクバーのアイコンをクリックすると元に戻ります。")
        Me.History_Help_Key_Form_Taskber_Button.UseVisualStyleBackColor = False
        '
        'Friend_of_Shortcut_ToolTip
        '
        Me.Friend_of_Shortcut_ToolTip.AutoPopDelay = 5000
        Me.Friend_of_Shortcut_ToolTip.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Friend_of_Shortcut_ToolTip.ForeColor = System.Drawing.SystemColors.Info
        Me.Friend_of_Shortcut_ToolTip.InitialDelay = 700
        Me.Friend_of_Shortcut_ToolTip.ReshowDelay = 100
        Me.Friend_of_Shortcut_ToolTip.ToolTipTitle = "Friend_of_Shortcut Key Help"
        '
        'History_Help_Key_HDR_Button
        '
        Me.History_Help_Key_HDR_Button.BackColor = System.Drawing.Color.Black
        Me.History_Help_Key_HDR_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Help_Key_HDR_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Help_Key_HDR_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Help_Key_HDR_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Help_Key_HDR_Button.ForeColor = System.Drawing.Color.White
        Me.History_Help_Key_HDR_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Help_Key_HDR_Button.Location = New System.Drawing.Point(3, 0)
        Me.History_Help_Key_HDR_Button.Name = "History_Help_Key_HDR_Button"
        Me.History_Help_Key_HDR_Button.Size = New System.Drawing.Size(430, 24)
        Me.History_Help_Key_HDR_Button.TabIndex = 0
        Me.History_Help_Key_HDR_Button.TabStop = False
        Me.History_Help_Key_HDR_Button.Text = "＜Access_History xx-xx キーヘルプ＞"
        Me.History_Help_Key_HDR_Button.UseVisualStyleBackColor = False
        '
        'Friend_Help_Key_NotifyIcon
        '
        Me.Friend_Help_Key_NotifyIcon.BalloonTipTitle = "Friend_of_Shortcut_Help_Key"
        Me.Friend_Help_Key_NotifyIcon.Icon = CType(resources.GetObject("Friend_Help_Key_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.Friend_Help_Key_NotifyIcon.Text = "Access Sistory キーヘルプ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリックでタスクトレイから展開します。"
        Me.Friend_Help_Key_NotifyIcon.Visible = True
        '
        'Access_History_Key_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(436, 647)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.History_Help_Key_HDR_Button)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Access_History_Key_Form"
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Text = "Access History Key Help"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents History_Help_Key_Form_Close_Button As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents History_Help_Key_Form_Non_Button As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents History_Help_Key_Form_Taskber_Button As Button
    Friend WithEvents History_Help_Key_Form_Mini_Button As Button
    Friend WithEvents History_Help_Key_HDR_Button As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Friend_of_Shortcut_ToolTip As ToolTip
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label5 As Label
    Friend WithEvents History_Help_Key_Form_Max_Button As Button
    Friend WithEvents Friend_Help_Key_NotifyIcon As NotifyIcon
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
End Class
