<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_End_Contract_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_End_Contract_Form))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.History_End_Contract_Cancel_Button = New System.Windows.Forms.Button()
        Me.History_End_Contract_OK_Button = New System.Windows.Forms.Button()
        Me.History_End_Copyright_Label = New System.Windows.Forms.Label()
        Me.History_End_Vergion_Label = New System.Windows.Forms.Label()
        Me.History_End_Msg_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(19, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(596, 68)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(21, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(584, 85)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "[Access History]をご利用頂きありがとうございました。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "アンイン" &
    "ストールを実行いたします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "本アプリがインストールされたフォルダに、アクセスされていないことをご" &
    "確認いただき「OK」をクリックして下さい。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 234)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(596, 17)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "--------------------------------------------------------------------------------------------------"
        '
        'History_End_Contract_Cancel_Button
        '
        Me.History_End_Contract_Cancel_Button.BackColor = System.Drawing.Color.Gray
        Me.History_End_Contract_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_End_Contract_Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_End_Contract_Cancel_Button.ForeColor = System.Drawing.Color.Snow
        Me.History_End_Contract_Cancel_Button.Location = New System.Drawing.Point(317, 254)
        Me.History_End_Contract_Cancel_Button.Name = "History_End_Contract_Cancel_Button"
        Me.History_End_Contract_Cancel_Button.Size = New System.Drawing.Size(89, 28)
        Me.History_End_Contract_Cancel_Button.TabIndex = 20
        Me.History_End_Contract_Cancel_Button.Text = "Cancel"
        Me.History_End_Contract_Cancel_Button.UseVisualStyleBackColor = False
        '
        'History_End_Contract_OK_Button
        '
        Me.History_End_Contract_OK_Button.BackColor = System.Drawing.Color.Gray
        Me.History_End_Contract_OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_End_Contract_OK_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_End_Contract_OK_Button.ForeColor = System.Drawing.Color.Snow
        Me.History_End_Contract_OK_Button.Location = New System.Drawing.Point(222, 254)
        Me.History_End_Contract_OK_Button.Name = "History_End_Contract_OK_Button"
        Me.History_End_Contract_OK_Button.Size = New System.Drawing.Size(89, 28)
        Me.History_End_Contract_OK_Button.TabIndex = 19
        Me.History_End_Contract_OK_Button.Text = "ＯＫ"
        Me.History_End_Contract_OK_Button.UseVisualStyleBackColor = False
        '
        'History_End_Copyright_Label
        '
        Me.History_End_Copyright_Label.AutoSize = True
        Me.History_End_Copyright_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_End_Copyright_Label.ForeColor = System.Drawing.Color.White
        Me.History_End_Copyright_Label.Location = New System.Drawing.Point(19, 290)
        Me.History_End_Copyright_Label.Name = "History_End_Copyright_Label"
        Me.History_End_Copyright_Label.Size = New System.Drawing.Size(49, 15)
        Me.History_End_Copyright_Label.TabIndex = 21
        Me.History_End_Copyright_Label.Text = "Label2"
        '
        'History_End_Vergion_Label
        '
        Me.History_End_Vergion_Label.AutoSize = True
        Me.History_End_Vergion_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_End_Vergion_Label.ForeColor = System.Drawing.Color.White
        Me.History_End_Vergion_Label.Location = New System.Drawing.Point(12, 12)
        Me.History_End_Vergion_Label.Name = "History_End_Vergion_Label"
        Me.History_End_Vergion_Label.Size = New System.Drawing.Size(54, 17)
        Me.History_End_Vergion_Label.TabIndex = 22
        Me.History_End_Vergion_Label.Text = "Label3"
        '
        'History_End_Msg_Label
        '
        Me.History_End_Msg_Label.AutoSize = True
        Me.History_End_Msg_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_End_Msg_Label.ForeColor = System.Drawing.Color.White
        Me.History_End_Msg_Label.Location = New System.Drawing.Point(39, 213)
        Me.History_End_Msg_Label.Name = "History_End_Msg_Label"
        Me.History_End_Msg_Label.Size = New System.Drawing.Size(54, 17)
        Me.History_End_Msg_Label.TabIndex = 23
        Me.History_End_Msg_Label.Text = "Label5"
        '
        'History_End_Contract_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(633, 309)
        Me.Controls.Add(Me.History_End_Msg_Label)
        Me.Controls.Add(Me.History_End_Vergion_Label)
        Me.Controls.Add(Me.History_End_Copyright_Label)
        Me.Controls.Add(Me.History_End_Contract_Cancel_Button)
        Me.Controls.Add(Me.History_End_Contract_OK_Button)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_End_Contract_Form"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Access History Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents History_End_Contract_Cancel_Button As Button
    Friend WithEvents History_End_Contract_OK_Button As Button
    Friend WithEvents History_End_Copyright_Label As Label
    Friend WithEvents History_End_Vergion_Label As Label
    Friend WithEvents History_End_Msg_Label As Label
End Class
