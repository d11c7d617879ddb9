<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Short_Msg_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Short_Msg_Form))
        Me.Friend_Msg_Panel = New System.Windows.Forms.Panel()
        Me.History_Msg_Button = New System.Windows.Forms.Button()
        Me.History_Msg_PictureBox = New System.Windows.Forms.PictureBox()
        Me.History_Short_Msg_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Short_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Msg_Panel.SuspendLayout()
        CType(Me.History_Msg_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Friend_Msg_Panel
        '
        Me.Friend_Msg_Panel.Controls.Add(Me.History_Msg_Button)
        Me.Friend_Msg_Panel.Controls.Add(Me.History_Msg_PictureBox)
        Me.Friend_Msg_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Msg_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Msg_Panel.Name = "Friend_Msg_Panel"
        Me.Friend_Msg_Panel.Size = New System.Drawing.Size(278, 35)
        Me.Friend_Msg_Panel.TabIndex = 0
        '
        'History_Msg_Button
        '
        Me.History_Msg_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Msg_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Msg_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Msg_Button.ForeColor = System.Drawing.Color.White
        Me.History_Msg_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Msg_Button.Location = New System.Drawing.Point(30, 0)
        Me.History_Msg_Button.Name = "History_Msg_Button"
        Me.History_Msg_Button.Size = New System.Drawing.Size(248, 35)
        Me.History_Msg_Button.TabIndex = 1
        Me.History_Msg_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Msg_Button.UseVisualStyleBackColor = True
        '
        'History_Msg_PictureBox
        '
        Me.History_Msg_PictureBox.BackgroundImage = My.Resources.Resources.Access_History_24
        Me.History_Msg_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Msg_PictureBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Msg_PictureBox.Location = New System.Drawing.Point(0, 0)
        Me.History_Msg_PictureBox.Name = "History_Msg_PictureBox"
        Me.History_Msg_PictureBox.Size = New System.Drawing.Size(30, 35)
        Me.History_Msg_PictureBox.TabIndex = 2
        Me.History_Msg_PictureBox.TabStop = False
        '
        'History_Short_Msg_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(278, 35)
        Me.Controls.Add(Me.Friend_Msg_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "History_Short_Msg_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Short_Msg"
        Me.Friend_Msg_Panel.ResumeLayout(False)
        CType(Me.History_Msg_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Msg_Panel As Panel
    Friend WithEvents History_Msg_PictureBox As PictureBox
    Friend WithEvents History_Short_Msg_Close_Timer As Timer
    Friend WithEvents History_Msg_Button As Button
    Friend WithEvents History_Short_Msg_Timer As Timer
End Class
