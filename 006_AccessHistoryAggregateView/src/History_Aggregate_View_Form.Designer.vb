<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Aggregate_View_Form))
        Me.History_Aggregate_DataGridView = New System.Windows.Forms.DataGridView()
        Me.History_Aggregate_HDR_Panel = New System.Windows.Forms.Panel()
        Me.History_Aggregate_Right_Panel = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.History_Aggregate_Save_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_Task_Ber_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_Windows_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_Term_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_ComboBox_Panel = New System.Windows.Forms.Panel()
        Me.History_Aggregate_ComboBox_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_ComboBox_GroupBox = New System.Windows.Forms.GroupBox()
        Me.History_Aggregate_ComboBox = New System.Windows.Forms.ComboBox()
        Me.History_Aggregate_Left_Panel = New System.Windows.Forms.Panel()
        Me.History_Aggregate_Message_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_Menu_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_Image_Button = New System.Windows.Forms.Button()
        Me.History_Aggregate_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.History_Aggregate_Menu_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Aggregate_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.History_Aggregate_DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.History_Aggregate_HDR_Panel.SuspendLayout()
        Me.History_Aggregate_Right_Panel.SuspendLayout()
        Me.History_Aggregate_ComboBox_Panel.SuspendLayout()
        Me.History_Aggregate_ComboBox_GroupBox.SuspendLayout()
        Me.History_Aggregate_Left_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Aggregate_DataGridView
        '
        Me.History_Aggregate_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.History_Aggregate_DataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Aggregate_DataGridView.Location = New System.Drawing.Point(2, 37)
        Me.History_Aggregate_DataGridView.Name = "History_Aggregate_DataGridView"
        Me.History_Aggregate_DataGridView.RowTemplate.Height = 21
        Me.History_Aggregate_DataGridView.Size = New System.Drawing.Size(1457, 50)
        Me.History_Aggregate_DataGridView.TabIndex = 0
        '
        'History_Aggregate_HDR_Panel
        '
        Me.History_Aggregate_HDR_Panel.BackColor = System.Drawing.Color.Black
        Me.History_Aggregate_HDR_Panel.Controls.Add(Me.History_Aggregate_Right_Panel)
        Me.History_Aggregate_HDR_Panel.Controls.Add(Me.History_Aggregate_ComboBox_Panel)
        Me.History_Aggregate_HDR_Panel.Controls.Add(Me.History_Aggregate_Left_Panel)
        Me.History_Aggregate_HDR_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Aggregate_HDR_Panel.Location = New System.Drawing.Point(2, 0)
        Me.History_Aggregate_HDR_Panel.Name = "History_Aggregate_HDR_Panel"
        Me.History_Aggregate_HDR_Panel.Size = New System.Drawing.Size(1457, 37)
        Me.History_Aggregate_HDR_Panel.TabIndex = 1
        '
        'History_Aggregate_Right_Panel
        '
        Me.History_Aggregate_Right_Panel.BackColor = System.Drawing.Color.Black
        Me.History_Aggregate_Right_Panel.Controls.Add(Me.Button1)
        Me.History_Aggregate_Right_Panel.Controls.Add(Me.History_Aggregate_Save_Button)
        Me.History_Aggregate_Right_Panel.Controls.Add(Me.History_Aggregate_Task_Ber_Button)
        Me.History_Aggregate_Right_Panel.Controls.Add(Me.History_Aggregate_Windows_Button)
        Me.History_Aggregate_Right_Panel.Controls.Add(Me.History_Aggregate_Term_Button)
        Me.History_Aggregate_Right_Panel.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Aggregate_Right_Panel.Location = New System.Drawing.Point(1157, 0)
        Me.History_Aggregate_Right_Panel.Name = "History_Aggregate_Right_Panel"
        Me.History_Aggregate_Right_Panel.Size = New System.Drawing.Size(300, 37)
        Me.History_Aggregate_Right_Panel.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Black
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(66, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 37)
        Me.Button1.TabIndex = 5
        Me.Button1.UseVisualStyleBackColor = False
        '
        'History_Aggregate_Save_Button
        '
        Me.History_Aggregate_Save_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Aggregate_Save_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Aggregate_Save_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_Save_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_Save_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_Save_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Aggregate_Save_Button.Name = "History_Aggregate_Save_Button"
        Me.History_Aggregate_Save_Button.Size = New System.Drawing.Size(66, 37)
        Me.History_Aggregate_Save_Button.TabIndex = 6
        Me.History_Aggregate_Save_Button.Text = "保存"
        Me.History_Aggregate_Save_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_Task_Ber_Button
        '
        Me.History_Aggregate_Task_Ber_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Aggregate_Task_Ber_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Aggregate_Task_Ber_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_Task_Ber_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_Task_Ber_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_Task_Ber_Button.Location = New System.Drawing.Point(102, 0)
        Me.History_Aggregate_Task_Ber_Button.Name = "History_Aggregate_Task_Ber_Button"
        Me.History_Aggregate_Task_Ber_Button.Size = New System.Drawing.Size(66, 37)
        Me.History_Aggregate_Task_Ber_Button.TabIndex = 2
        Me.History_Aggregate_Task_Ber_Button.Text = "最小化"
        Me.History_Aggregate_Task_Ber_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_Windows_Button
        '
        Me.History_Aggregate_Windows_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Aggregate_Windows_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Aggregate_Windows_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_Windows_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_Windows_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_Windows_Button.Location = New System.Drawing.Point(168, 0)
        Me.History_Aggregate_Windows_Button.Name = "History_Aggregate_Windows_Button"
        Me.History_Aggregate_Windows_Button.Size = New System.Drawing.Size(66, 37)
        Me.History_Aggregate_Windows_Button.TabIndex = 1
        Me.History_Aggregate_Windows_Button.Text = "最大"
        Me.History_Aggregate_Windows_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_Term_Button
        '
        Me.History_Aggregate_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Aggregate_Term_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Aggregate_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_Term_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_Term_Button.Location = New System.Drawing.Point(234, 0)
        Me.History_Aggregate_Term_Button.Name = "History_Aggregate_Term_Button"
        Me.History_Aggregate_Term_Button.Size = New System.Drawing.Size(66, 37)
        Me.History_Aggregate_Term_Button.TabIndex = 0
        Me.History_Aggregate_Term_Button.Text = "閉じる"
        Me.History_Aggregate_Term_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_ComboBox_Panel
        '
        Me.History_Aggregate_ComboBox_Panel.Controls.Add(Me.History_Aggregate_ComboBox_Button)
        Me.History_Aggregate_ComboBox_Panel.Controls.Add(Me.History_Aggregate_ComboBox_GroupBox)
        Me.History_Aggregate_ComboBox_Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Aggregate_ComboBox_Panel.Location = New System.Drawing.Point(340, 0)
        Me.History_Aggregate_ComboBox_Panel.Margin = New System.Windows.Forms.Padding(4, 2, 2, 1)
        Me.History_Aggregate_ComboBox_Panel.Name = "History_Aggregate_ComboBox_Panel"
        Me.History_Aggregate_ComboBox_Panel.Size = New System.Drawing.Size(712, 37)
        Me.History_Aggregate_ComboBox_Panel.TabIndex = 2
        '
        'History_Aggregate_ComboBox_Button
        '
        Me.History_Aggregate_ComboBox_Button.BackColor = System.Drawing.Color.Black
        Me.History_Aggregate_ComboBox_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Aggregate_ComboBox_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_ComboBox_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_ComboBox_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_ComboBox_Button.Location = New System.Drawing.Point(571, 0)
        Me.History_Aggregate_ComboBox_Button.Name = "History_Aggregate_ComboBox_Button"
        Me.History_Aggregate_ComboBox_Button.Size = New System.Drawing.Size(141, 37)
        Me.History_Aggregate_ComboBox_Button.TabIndex = 6
        Me.History_Aggregate_ComboBox_Button.Text = "アクセス履歴月次集計情報の展開中"
        Me.History_Aggregate_ComboBox_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Aggregate_ComboBox_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_ComboBox_GroupBox
        '
        Me.History_Aggregate_ComboBox_GroupBox.Controls.Add(Me.History_Aggregate_ComboBox)
        Me.History_Aggregate_ComboBox_GroupBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Aggregate_ComboBox_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_ComboBox_GroupBox.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_ComboBox_GroupBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Aggregate_ComboBox_GroupBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.History_Aggregate_ComboBox_GroupBox.Name = "History_Aggregate_ComboBox_GroupBox"
        Me.History_Aggregate_ComboBox_GroupBox.Padding = New System.Windows.Forms.Padding(4, 0, 4, 3)
        Me.History_Aggregate_ComboBox_GroupBox.Size = New System.Drawing.Size(445, 37)
        Me.History_Aggregate_ComboBox_GroupBox.TabIndex = 0
        Me.History_Aggregate_ComboBox_GroupBox.TabStop = False
        Me.History_Aggregate_ComboBox_GroupBox.Text = "＜集計ファイルの選択＞"
        '
        'History_Aggregate_ComboBox
        '
        Me.History_Aggregate_ComboBox.BackColor = System.Drawing.Color.Gray
        Me.History_Aggregate_ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Aggregate_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_ComboBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_ComboBox.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_ComboBox.FormattingEnabled = True
        Me.History_Aggregate_ComboBox.Location = New System.Drawing.Point(4, 11)
        Me.History_Aggregate_ComboBox.Name = "History_Aggregate_ComboBox"
        Me.History_Aggregate_ComboBox.Size = New System.Drawing.Size(437, 21)
        Me.History_Aggregate_ComboBox.TabIndex = 0
        Me.History_Aggregate_ToolTip.SetToolTip(Me.History_Aggregate_ComboBox, "[標示するアクセス履歴集計ファイルを選択します。")
        '
        'History_Aggregate_Left_Panel
        '
        Me.History_Aggregate_Left_Panel.BackColor = System.Drawing.Color.DimGray
        Me.History_Aggregate_Left_Panel.Controls.Add(Me.History_Aggregate_Message_Button)
        Me.History_Aggregate_Left_Panel.Controls.Add(Me.History_Aggregate_Menu_Button)
        Me.History_Aggregate_Left_Panel.Controls.Add(Me.History_Aggregate_Image_Button)
        Me.History_Aggregate_Left_Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Aggregate_Left_Panel.Location = New System.Drawing.Point(0, 0)
        Me.History_Aggregate_Left_Panel.Name = "History_Aggregate_Left_Panel"
        Me.History_Aggregate_Left_Panel.Size = New System.Drawing.Size(340, 37)
        Me.History_Aggregate_Left_Panel.TabIndex = 0
        '
        'History_Aggregate_Message_Button
        '
        Me.History_Aggregate_Message_Button.BackColor = System.Drawing.Color.Black
        Me.History_Aggregate_Message_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Aggregate_Message_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_Message_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_Message_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_Message_Button.Location = New System.Drawing.Point(116, 0)
        Me.History_Aggregate_Message_Button.Name = "History_Aggregate_Message_Button"
        Me.History_Aggregate_Message_Button.Size = New System.Drawing.Size(224, 37)
        Me.History_Aggregate_Message_Button.TabIndex = 4
        Me.History_Aggregate_Message_Button.Text = "【アクセス履歴月次集計】"
        Me.History_Aggregate_ToolTip.SetToolTip(Me.History_Aggregate_Message_Button, "[アクセス履歴の集計情報]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "マウスを翳すとファイル情報を標示します。")
        Me.History_Aggregate_Message_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_Menu_Button
        '
        Me.History_Aggregate_Menu_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Aggregate_Menu_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Aggregate_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_Menu_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_Menu_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Aggregate_Menu_Button.Name = "History_Aggregate_Menu_Button"
        Me.History_Aggregate_Menu_Button.Size = New System.Drawing.Size(84, 37)
        Me.History_Aggregate_Menu_Button.TabIndex = 5
        Me.History_Aggregate_Menu_Button.Text = "メニュー"
        Me.History_Aggregate_ToolTip.SetToolTip(Me.History_Aggregate_Menu_Button, "[メニューの表示]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "左クリック：選択メニューを表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：操作メニューを" &
        "表示します。")
        Me.History_Aggregate_Menu_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_Image_Button
        '
        Me.History_Aggregate_Image_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Aggregate_Image_Button.BackgroundImage = My.Resources.Resources.Access_Aggregate_32
        Me.History_Aggregate_Image_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Aggregate_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Aggregate_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Aggregate_Image_Button.ForeColor = System.Drawing.Color.White
        Me.History_Aggregate_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Aggregate_Image_Button.Name = "History_Aggregate_Image_Button"
        Me.History_Aggregate_Image_Button.Size = New System.Drawing.Size(32, 37)
        Me.History_Aggregate_Image_Button.TabIndex = 3
        Me.History_Aggregate_ToolTip.SetToolTip(Me.History_Aggregate_Image_Button, "[フォームの移動]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "アイコンをクリックして動かすとフォームが移動します。")
        Me.History_Aggregate_Image_Button.UseVisualStyleBackColor = False
        '
        'History_Aggregate_NotifyIcon
        '
        Me.History_Aggregate_NotifyIcon.Icon = CType(resources.GetObject("History_Aggregate_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.History_Aggregate_NotifyIcon.Text = "＜アクセス履歴月次集計＞"
        Me.History_Aggregate_NotifyIcon.Visible = True
        '
        'History_Aggregate_Menu_Timer
        '
        '
        'History_Aggregate_View_Form
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1461, 90)
        Me.Controls.Add(Me.History_Aggregate_DataGridView)
        Me.Controls.Add(Me.History_Aggregate_HDR_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "History_Aggregate_View_Form"
        Me.Padding = New System.Windows.Forms.Padding(2, 0, 2, 3)
        CType(Me.History_Aggregate_DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.History_Aggregate_HDR_Panel.ResumeLayout(False)
        Me.History_Aggregate_Right_Panel.ResumeLayout(False)
        Me.History_Aggregate_ComboBox_Panel.ResumeLayout(False)
        Me.History_Aggregate_ComboBox_GroupBox.ResumeLayout(False)
        Me.History_Aggregate_Left_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents History_Aggregate_DataGridView As DataGridView
    Friend WithEvents History_Aggregate_HDR_Panel As Panel
    Friend WithEvents History_Aggregate_Right_Panel As Panel
    Friend WithEvents History_Aggregate_Task_Ber_Button As Button
    Friend WithEvents History_Aggregate_Windows_Button As Button
    Friend WithEvents History_Aggregate_Term_Button As Button
    Friend WithEvents History_Aggregate_Left_Panel As Panel
    Friend WithEvents History_Aggregate_Message_Button As Button
    Friend WithEvents History_Aggregate_Image_Button As Button
    Friend WithEvents History_Aggregate_NotifyIcon As NotifyIcon
    Friend WithEvents History_Aggregate_ComboBox_Panel As Panel
    Friend WithEvents History_Aggregate_ComboBox As ComboBox
    Friend WithEvents History_Aggregate_ComboBox_GroupBox As GroupBox
    Friend WithEvents History_Aggregate_Menu_Timer As Timer
    Friend WithEvents History_Aggregate_Menu_Button As Button
    Friend WithEvents History_Aggregate_ComboBox_Button As Button
    Friend WithEvents History_Aggregate_ToolTip As ToolTip
    Friend WithEvents Button1 As Button
    Friend WithEvents History_Aggregate_Save_Button As Button
End Class
