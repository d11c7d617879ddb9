<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Index_Property_Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Index_Property_Form))
        Me.History_Property_Title_Label = New System.Windows.Forms.Label()
        Me.History_Property_Label = New System.Windows.Forms.Label()
        Me.History_Property_Button = New System.Windows.Forms.Button()
        Me.History_Message_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'History_Property_Title_Label
        '
        Me.History_Property_Title_Label.AutoEllipsis = True
        Me.History_Property_Title_Label.AutoSize = True
        Me.History_Property_Title_Label.Location = New System.Drawing.Point(16, 10)
        Me.History_Property_Title_Label.Name = "History_Property_Title_Label"
        Me.History_Property_Title_Label.Size = New System.Drawing.Size(217, 13)
        Me.History_Property_Title_Label.TabIndex = 2
        Me.History_Property_Title_Label.Text = "＜アクセス履歴のプロパティ＞"
        '
        'History_Property_Label
        '
        Me.History_Property_Label.AutoEllipsis = True
        Me.History_Property_Label.Location = New System.Drawing.Point(16, 27)
        Me.History_Property_Label.Name = "History_Property_Label"
        Me.History_Property_Label.Size = New System.Drawing.Size(686, 116)
        Me.History_Property_Label.TabIndex = 3
        Me.History_Property_Label.Text = "Label"
        '
        'History_Property_Button
        '
        Me.History_Property_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_Property_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Property_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Property_Button.ForeColor = System.Drawing.Color.White
        Me.History_Property_Button.Location = New System.Drawing.Point(318, 151)
        Me.History_Property_Button.Name = "History_Property_Button"
        Me.History_Property_Button.Size = New System.Drawing.Size(80, 24)
        Me.History_Property_Button.TabIndex = 0
        Me.History_Property_Button.Text = "確認"
        Me.History_Property_Button.UseVisualStyleBackColor = False
        '
        'History_Message_Timer
        '
        '
        'History_Index_Property_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(714, 180)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_Property_Button)
        Me.Controls.Add(Me.History_Property_Label)
        Me.Controls.Add(Me.History_Property_Title_Label)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Index_Property_Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "History_Property_Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents History_Property_Title_Label As Label
    Friend WithEvents History_Property_Label As Label
    Friend WithEvents History_Property_Button As Button
    Friend WithEvents History_Message_Timer As Timer
End Class
