<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Setup_Main_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Setup_Main_Form))
        Me.History_Main_Version_Label = New System.Windows.Forms.Label()
        Me.Access_History_Start_Msg_Label_001 = New System.Windows.Forms.Label()
        Me.Access_History_Start_Msg_Label_003 = New System.Windows.Forms.Label()
        Me.Myu_Launcher_Main_Button = New System.Windows.Forms.Button()
        Me.Myu_Launcher_Start_Msg_Label_002 = New System.Windows.Forms.Label()
        Me.History_Main_Copyright_Label = New System.Windows.Forms.Label()
        Me.History_Cancel_Button = New System.Windows.Forms.Button()
        Me.History_Un_Install_Button = New System.Windows.Forms.Button()
        Me.History_Install_Button = New System.Windows.Forms.Button()
        Me.Access_History_Start_Msg_Label_004 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'History_Main_Version_Label
        '
        Me.History_Main_Version_Label.AutoSize = True
        Me.History_Main_Version_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Main_Version_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Main_Version_Label.ForeColor = System.Drawing.Color.White
        Me.History_Main_Version_Label.Location = New System.Drawing.Point(22, 9)
        Me.History_Main_Version_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.History_Main_Version_Label.Name = "History_Main_Version_Label"
        Me.History_Main_Version_Label.Size = New System.Drawing.Size(158, 17)
        Me.History_Main_Version_Label.TabIndex = 7
        Me.History_Main_Version_Label.Text = "Access_History_Label"
        '
        'Access_History_Start_Msg_Label_001
        '
        Me.Access_History_Start_Msg_Label_001.AutoSize = True
        Me.Access_History_Start_Msg_Label_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Access_History_Start_Msg_Label_001.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Access_History_Start_Msg_Label_001.ForeColor = System.Drawing.Color.White
        Me.Access_History_Start_Msg_Label_001.Location = New System.Drawing.Point(16, 26)
        Me.Access_History_Start_Msg_Label_001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Access_History_Start_Msg_Label_001.Name = "Access_History_Start_Msg_Label_001"
        Me.Access_History_Start_Msg_Label_001.Size = New System.Drawing.Size(560, 68)
        Me.Access_History_Start_Msg_Label_001.TabIndex = 10
        Me.Access_History_Start_Msg_Label_001.Text = resources.GetString("Access_History_Start_Msg_Label_001.Text")
        '
        'Access_History_Start_Msg_Label_003
        '
        Me.Access_History_Start_Msg_Label_003.AutoSize = True
        Me.Access_History_Start_Msg_Label_003.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Access_History_Start_Msg_Label_003.ForeColor = System.Drawing.Color.Snow
        Me.Access_History_Start_Msg_Label_003.Location = New System.Drawing.Point(21, 106)
        Me.Access_History_Start_Msg_Label_003.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Access_History_Start_Msg_Label_003.Name = "Access_History_Start_Msg_Label_003"
        Me.Access_History_Start_Msg_Label_003.Size = New System.Drawing.Size(466, 68)
        Me.Access_History_Start_Msg_Label_003.TabIndex = 12
        Me.Access_History_Start_Msg_Label_003.Text = "フォルダやファイルのアクセスを監視してアクセス履歴を作成するユーティリティソフトです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "作成したアクセス履歴はファイルに出力し、インデックス型のリストに表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "表示しますインデックス型リストのクリックでフォルダやファイルにアクセスします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "ネットワークドライブ上のフォルダやファイルについてもアクセス履歴を作成できます。"
        '
        'Myu_Launcher_Main_Button
        '
        Me.Myu_Launcher_Main_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Myu_Launcher_Main_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Myu_Launcher_Main_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Myu_Launcher_Main_Button.ForeColor = System.Drawing.Color.Blue
        Me.Myu_Launcher_Main_Button.Location = New System.Drawing.Point(-191, 160)
        Me.Myu_Launcher_Main_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Myu_Launcher_Main_Button.Name = "Myu_Launcher_Main_Button"
        Me.Myu_Launcher_Main_Button.Size = New System.Drawing.Size(85, 75)
        Me.Myu_Launcher_Main_Button.TabIndex = 13
        Me.Myu_Launcher_Main_Button.Text = "Menu"
        Me.Myu_Launcher_Main_Button.UseVisualStyleBackColor = True
        '
        'Myu_Launcher_Start_Msg_Label_002
        '
        Me.Myu_Launcher_Start_Msg_Label_002.AutoSize = True
        Me.Myu_Launcher_Start_Msg_Label_002.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Myu_Launcher_Start_Msg_Label_002.ForeColor = System.Drawing.Color.Snow
        Me.Myu_Launcher_Start_Msg_Label_002.Location = New System.Drawing.Point(15, 257)
        Me.Myu_Launcher_Start_Msg_Label_002.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Myu_Launcher_Start_Msg_Label_002.Name = "Myu_Launcher_Start_Msg_Label_002"
        Me.Myu_Launcher_Start_Msg_Label_002.Size = New System.Drawing.Size(560, 17)
        Me.Myu_Launcher_Start_Msg_Label_002.TabIndex = 14
        Me.Myu_Launcher_Start_Msg_Label_002.Text = "--------------------------------------------------------------------------------" & _
    "------------"
        '
        'History_Main_Copyright_Label
        '
        Me.History_Main_Copyright_Label.AutoSize = True
        Me.History_Main_Copyright_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Main_Copyright_Label.ForeColor = System.Drawing.Color.Snow
        Me.History_Main_Copyright_Label.Location = New System.Drawing.Point(13, 311)
        Me.History_Main_Copyright_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.History_Main_Copyright_Label.Name = "History_Main_Copyright_Label"
        Me.History_Main_Copyright_Label.Size = New System.Drawing.Size(72, 12)
        Me.History_Main_Copyright_Label.TabIndex = 15
        Me.History_Main_Copyright_Label.Text = "Copy_Label"
        '
        'History_Cancel_Button
        '
        Me.History_Cancel_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.History_Cancel_Button.Location = New System.Drawing.Point(362, 274)
        Me.History_Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.History_Cancel_Button.Name = "History_Cancel_Button"
        Me.History_Cancel_Button.Size = New System.Drawing.Size(120, 30)
        Me.History_Cancel_Button.TabIndex = 18
        Me.History_Cancel_Button.Text = "Cancel"
        Me.History_Cancel_Button.UseVisualStyleBackColor = False
        '
        'History_Un_Install_Button
        '
        Me.History_Un_Install_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Un_Install_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Un_Install_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Un_Install_Button.ForeColor = System.Drawing.Color.White
        Me.History_Un_Install_Button.Location = New System.Drawing.Point(235, 274)
        Me.History_Un_Install_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.History_Un_Install_Button.Name = "History_Un_Install_Button"
        Me.History_Un_Install_Button.Size = New System.Drawing.Size(120, 30)
        Me.History_Un_Install_Button.TabIndex = 17
        Me.History_Un_Install_Button.Text = "アンインストール"
        Me.History_Un_Install_Button.UseVisualStyleBackColor = False
        '
        'History_Install_Button
        '
        Me.History_Install_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Install_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Install_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Install_Button.ForeColor = System.Drawing.Color.White
        Me.History_Install_Button.Location = New System.Drawing.Point(109, 274)
        Me.History_Install_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.History_Install_Button.Name = "History_Install_Button"
        Me.History_Install_Button.Size = New System.Drawing.Size(120, 30)
        Me.History_Install_Button.TabIndex = 16
        Me.History_Install_Button.Text = "インストール"
        Me.History_Install_Button.UseVisualStyleBackColor = False
        '
        'Access_History_Start_Msg_Label_004
        '
        Me.Access_History_Start_Msg_Label_004.AutoSize = True
        Me.Access_History_Start_Msg_Label_004.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Access_History_Start_Msg_Label_004.ForeColor = System.Drawing.Color.Snow
        Me.Access_History_Start_Msg_Label_004.Location = New System.Drawing.Point(21, 188)
        Me.Access_History_Start_Msg_Label_004.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Access_History_Start_Msg_Label_004.Name = "Access_History_Start_Msg_Label_004"
        Me.Access_History_Start_Msg_Label_004.Size = New System.Drawing.Size(306, 17)
        Me.Access_History_Start_Msg_Label_004.TabIndex = 19
        Me.Access_History_Start_Msg_Label_004.Text = "・下のメニューから実行するメニューをクリックしてください。"
        '
        'History_Setup_Main_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(598, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.Access_History_Start_Msg_Label_004)
        Me.Controls.Add(Me.History_Cancel_Button)
        Me.Controls.Add(Me.History_Un_Install_Button)
        Me.Controls.Add(Me.History_Install_Button)
        Me.Controls.Add(Me.History_Main_Copyright_Label)
        Me.Controls.Add(Me.Myu_Launcher_Start_Msg_Label_002)
        Me.Controls.Add(Me.Myu_Launcher_Main_Button)
        Me.Controls.Add(Me.Access_History_Start_Msg_Label_003)
        Me.Controls.Add(Me.Access_History_Start_Msg_Label_001)
        Me.Controls.Add(Me.History_Main_Version_Label)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "History_Setup_Main_Form"
        Me.Text = "Access History Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_Main_Version_Label As System.Windows.Forms.Label
    Friend WithEvents Access_History_Start_Msg_Label_001 As System.Windows.Forms.Label
    Friend WithEvents Access_History_Start_Msg_Label_003 As Label
    Friend WithEvents Myu_Launcher_Main_Button As Button
    Friend WithEvents Myu_Launcher_Start_Msg_Label_002 As Label
    Friend WithEvents History_Main_Copyright_Label As Label
    Friend WithEvents History_Cancel_Button As Button
    Friend WithEvents History_Un_Install_Button As Button
    Friend WithEvents History_Install_Button As Button
    Friend WithEvents Access_History_Start_Msg_Label_004 As Label
End Class
