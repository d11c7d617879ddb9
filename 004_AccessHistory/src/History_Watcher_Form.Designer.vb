<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Watcher_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Watcher_Form))
        Me.History_Watcher_Button = New System.Windows.Forms.Button()
        Me.History_Watcher_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'History_Watcher_Button
        '
        Me.History_Watcher_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Watcher_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Watcher_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Watcher_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Watcher_Button.Name = "History_Watcher_Button"
        Me.History_Watcher_Button.Size = New System.Drawing.Size(800, 10)
        Me.History_Watcher_Button.TabIndex = 0
        Me.History_Watcher_Button.UseVisualStyleBackColor = False
        '
        'History_Watcher_Timer
        '
        Me.History_Watcher_Timer.Interval = 200
        '
        'History_Watcher_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(800, 10)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_Watcher_Button)
        Me.ForeColor = System.Drawing.Color.Gray
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "History_Watcher_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_Menu"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Gray
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents History_Watcher_Button As Button
    Private WithEvents History_Watcher_Timer As Timer
End Class
