<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_File_Error_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_File_Error_Form))
        Me.History_File_Title_Label = New System.Windows.Forms.Label()
        Me.History_File_File_Label = New System.Windows.Forms.Label()
        Me.History_File_Error_Label = New System.Windows.Forms.Label()
        Me.History_File_Retry_Button = New System.Windows.Forms.Button()
        Me.History_File_Skip_Button = New System.Windows.Forms.Button()
        Me.History_File_Copyright_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'History_File_Title_Label
        '
        Me.History_File_Title_Label.AutoEllipsis = True
        Me.History_File_Title_Label.AutoSize = True
        Me.History_File_Title_Label.Location = New System.Drawing.Point(12, 11)
        Me.History_File_Title_Label.Name = "History_File_Title_Label"
        Me.History_File_Title_Label.Size = New System.Drawing.Size(55, 13)
        Me.History_File_Title_Label.TabIndex = 3
        Me.History_File_Title_Label.Text = "Label1"
        '
        'History_File_File_Label
        '
        Me.History_File_File_Label.AutoEllipsis = True
        Me.History_File_File_Label.Location = New System.Drawing.Point(12, 32)
        Me.History_File_File_Label.Name = "History_File_File_Label"
        Me.History_File_File_Label.Size = New System.Drawing.Size(582, 51)
        Me.History_File_File_Label.TabIndex = 4
        Me.History_File_File_Label.Text = "Label1"
        '
        'History_File_Error_Label
        '
        Me.History_File_Error_Label.AutoEllipsis = True
        Me.History_File_Error_Label.Location = New System.Drawing.Point(12, 95)
        Me.History_File_Error_Label.Name = "History_File_Error_Label"
        Me.History_File_Error_Label.Size = New System.Drawing.Size(582, 53)
        Me.History_File_Error_Label.TabIndex = 5
        Me.History_File_Error_Label.Text = "Label1"
        '
        'History_File_Retry_Button
        '
        Me.History_File_Retry_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_File_Retry_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_File_Retry_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_File_Retry_Button.ForeColor = System.Drawing.Color.White
        Me.History_File_Retry_Button.Location = New System.Drawing.Point(222, 154)
        Me.History_File_Retry_Button.Name = "History_File_Retry_Button"
        Me.History_File_Retry_Button.Size = New System.Drawing.Size(75, 24)
        Me.History_File_Retry_Button.TabIndex = 0
        Me.History_File_Retry_Button.Text = "再実行"
        Me.History_File_Retry_Button.UseVisualStyleBackColor = False
        '
        'History_File_Skip_Button
        '
        Me.History_File_Skip_Button.BackColor = System.Drawing.Color.DimGray
        Me.History_File_Skip_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_File_Skip_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_File_Skip_Button.ForeColor = System.Drawing.Color.White
        Me.History_File_Skip_Button.Location = New System.Drawing.Point(303, 154)
        Me.History_File_Skip_Button.Name = "History_File_Skip_Button"
        Me.History_File_Skip_Button.Size = New System.Drawing.Size(75, 24)
        Me.History_File_Skip_Button.TabIndex = 1
        Me.History_File_Skip_Button.Text = "無視"
        Me.History_File_Skip_Button.UseVisualStyleBackColor = False
        '
        'History_File_Copyright_Label
        '
        Me.History_File_Copyright_Label.AutoSize = True
        Me.History_File_Copyright_Label.Location = New System.Drawing.Point(18, 179)
        Me.History_File_Copyright_Label.Name = "History_File_Copyright_Label"
        Me.History_File_Copyright_Label.Size = New System.Drawing.Size(55, 13)
        Me.History_File_Copyright_Label.TabIndex = 6
        Me.History_File_Copyright_Label.Text = "Label1"
        '
        'History_File_Error_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(601, 194)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_File_Copyright_Label)
        Me.Controls.Add(Me.History_File_Skip_Button)
        Me.Controls.Add(Me.History_File_Retry_Button)
        Me.Controls.Add(Me.History_File_Error_Label)
        Me.Controls.Add(Me.History_File_File_Label)
        Me.Controls.Add(Me.History_File_Title_Label)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "History_File_Error_Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "History_File_Error_Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_File_Title_Label As Label
    Friend WithEvents History_File_File_Label As Label
    Friend WithEvents History_File_Error_Label As Label
    Friend WithEvents History_File_Retry_Button As Button
    Friend WithEvents History_File_Skip_Button As Button
    Friend WithEvents History_File_Copyright_Label As Label
End Class
