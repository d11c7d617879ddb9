<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Key_Form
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Key_Form))
        Me.History_Key_001_Button = New System.Windows.Forms.Button()
        Me.History_Key_Form_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'History_Key_001_Button
        '
        Me.History_Key_001_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Key_001_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Key_001_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.History_Key_001_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Key_001_Button.ForeColor = System.Drawing.Color.White
        Me.History_Key_001_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Key_001_Button.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.History_Key_001_Button.Name = "History_Key_001_Button"
        Me.History_Key_001_Button.Size = New System.Drawing.Size(175, 30)
        Me.History_Key_001_Button.TabIndex = 0
        Me.History_Key_001_Button.Text = "Ctrl"
        Me.History_Key_001_Button.UseVisualStyleBackColor = False
        '
        'History_Key_Form_Timer
        '
        '
        'Timer1
        '
        '
        'History_Key_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(175, 30)
        Me.Controls.Add(Me.History_Key_001_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "History_Key_Form"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "History_Key_Message"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents History_Key_001_Button As Button
    Friend WithEvents History_Key_Form_Timer As Timer
    Friend WithEvents Timer1 As Timer
End Class
