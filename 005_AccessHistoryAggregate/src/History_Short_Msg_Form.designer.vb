<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Short_Msg_Form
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Short_Msg_Form))
        Me.History_Msg_Button = New System.Windows.Forms.Button()
        Me.History_Short_Msg_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Short_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'History_Msg_Button
        '
        Me.History_Msg_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Msg_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Msg_Button.ForeColor = System.Drawing.Color.White
        Me.History_Msg_Button.Location = New System.Drawing.Point(32, 0)
        Me.History_Msg_Button.Name = "History_Msg_Button"
        Me.History_Msg_Button.Size = New System.Drawing.Size(252, 36)
        Me.History_Msg_Button.TabIndex = 1
        Me.History_Msg_Button.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gray
        Me.Button1.BackgroundImage = My.Resources.Resources.Access_Aggregate_32
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 36)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = False
        '
        'History_Short_Msg_Form
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(284, 36)
        Me.Controls.Add(Me.History_Msg_Button)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Short_Msg_Form"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents History_Msg_Button As Button
    Friend WithEvents History_Short_Msg_Close_Timer As Timer
    Friend WithEvents History_Short_Msg_Timer As Timer
End Class
