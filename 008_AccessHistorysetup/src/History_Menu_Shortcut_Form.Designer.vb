<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Menu_Shortcut_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Menu_Shortcut_Form))
        Me.Myu_Launcher_Start_Msg_Label_001 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Friend_Shortcut_DesktopBackground_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Menu_Shortcut_Setup_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Shortcut_Cancel_Button = New System.Windows.Forms.Button()
        Me.Setup_Copyright_Label = New System.Windows.Forms.Label()
        Me.Setup_Vergion_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Myu_Launcher_Start_Msg_Label_001
        '
        Me.Myu_Launcher_Start_Msg_Label_001.AutoSize = True
        Me.Myu_Launcher_Start_Msg_Label_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Myu_Launcher_Start_Msg_Label_001.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Myu_Launcher_Start_Msg_Label_001.ForeColor = System.Drawing.Color.White
        Me.Myu_Launcher_Start_Msg_Label_001.Location = New System.Drawing.Point(23, 28)
        Me.Myu_Launcher_Start_Msg_Label_001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Myu_Launcher_Start_Msg_Label_001.Name = "Myu_Launcher_Start_Msg_Label_001"
        Me.Myu_Launcher_Start_Msg_Label_001.Size = New System.Drawing.Size(560, 68)
        Me.Myu_Launcher_Start_Msg_Label_001.TabIndex = 11
        Me.Myu_Launcher_Start_Msg_Label_001.Text = resources.GetString("Myu_Launcher_Start_Msg_Label_001.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "＜コンテキストメニューの設定＞"
        '
        'Friend_Shortcut_DesktopBackground_CheckBox
        '
        Me.Friend_Shortcut_DesktopBackground_CheckBox.AutoSize = True
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Checked = True
        Me.Friend_Shortcut_DesktopBackground_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Location = New System.Drawing.Point(53, 134)
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Name = "Friend_Shortcut_DesktopBackground_CheckBox"
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Size = New System.Drawing.Size(488, 16)
        Me.Friend_Shortcut_DesktopBackground_CheckBox.TabIndex = 13
        Me.Friend_Shortcut_DesktopBackground_CheckBox.Text = "ディスクトップ（何もない所）の右クリックメニューに「[Access History]の起動」を追加する。"
        Me.Friend_Shortcut_DesktopBackground_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Shortcut_Setup_Button
        '
        Me.Friend_Menu_Shortcut_Setup_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Shortcut_Setup_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Shortcut_Setup_Button.ForeColor = System.Drawing.Color.Snow
        Me.Friend_Menu_Shortcut_Setup_Button.Location = New System.Drawing.Point(199, 270)
        Me.Friend_Menu_Shortcut_Setup_Button.Name = "Friend_Menu_Shortcut_Setup_Button"
        Me.Friend_Menu_Shortcut_Setup_Button.Size = New System.Drawing.Size(89, 28)
        Me.Friend_Menu_Shortcut_Setup_Button.TabIndex = 18
        Me.Friend_Menu_Shortcut_Setup_Button.Text = "設定"
        Me.Friend_Menu_Shortcut_Setup_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Shortcut_Cancel_Button
        '
        Me.Friend_Menu_Shortcut_Cancel_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Shortcut_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Shortcut_Cancel_Button.ForeColor = System.Drawing.Color.Snow
        Me.Friend_Menu_Shortcut_Cancel_Button.Location = New System.Drawing.Point(294, 270)
        Me.Friend_Menu_Shortcut_Cancel_Button.Name = "Friend_Menu_Shortcut_Cancel_Button"
        Me.Friend_Menu_Shortcut_Cancel_Button.Size = New System.Drawing.Size(89, 28)
        Me.Friend_Menu_Shortcut_Cancel_Button.TabIndex = 19
        Me.Friend_Menu_Shortcut_Cancel_Button.Text = "Cancel"
        Me.Friend_Menu_Shortcut_Cancel_Button.UseVisualStyleBackColor = False
        '
        'Setup_Copyright_Label
        '
        Me.Setup_Copyright_Label.AutoSize = True
        Me.Setup_Copyright_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Setup_Copyright_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Setup_Copyright_Label.Location = New System.Drawing.Point(12, 312)
        Me.Setup_Copyright_Label.Name = "Setup_Copyright_Label"
        Me.Setup_Copyright_Label.Size = New System.Drawing.Size(49, 15)
        Me.Setup_Copyright_Label.TabIndex = 20
        Me.Setup_Copyright_Label.Text = "Label2"
        '
        'Setup_Vergion_Label
        '
        Me.Setup_Vergion_Label.AutoSize = True
        Me.Setup_Vergion_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Setup_Vergion_Label.ForeColor = System.Drawing.Color.White
        Me.Setup_Vergion_Label.Location = New System.Drawing.Point(12, 11)
        Me.Setup_Vergion_Label.Name = "Setup_Vergion_Label"
        Me.Setup_Vergion_Label.Size = New System.Drawing.Size(54, 17)
        Me.Setup_Vergion_Label.TabIndex = 21
        Me.Setup_Vergion_Label.Text = "Label3"
        '
        'History_Menu_Shortcut_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(619, 332)
        Me.Controls.Add(Me.Setup_Vergion_Label)
        Me.Controls.Add(Me.Setup_Copyright_Label)
        Me.Controls.Add(Me.Friend_Menu_Shortcut_Cancel_Button)
        Me.Controls.Add(Me.Friend_Menu_Shortcut_Setup_Button)
        Me.Controls.Add(Me.Friend_Shortcut_DesktopBackground_CheckBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Myu_Launcher_Start_Msg_Label_001)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "History_Menu_Shortcut_Form"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Access History Menu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Myu_Launcher_Start_Msg_Label_001 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Friend_Shortcut_DesktopBackground_CheckBox As CheckBox
    Friend WithEvents Friend_Menu_Shortcut_Setup_Button As Button
    Friend WithEvents Friend_Menu_Shortcut_Cancel_Button As Button
    Friend WithEvents Setup_Copyright_Label As Label
    Friend WithEvents Setup_Vergion_Label As Label
End Class
