<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Menu_Message_Time_Form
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
        Me.History_Msg_Label = New System.Windows.Forms.Label()
        Me.History_Msg_Copyright_Label = New System.Windows.Forms.Label()
        Me.History_Vergion_Label = New System.Windows.Forms.Label()
        Me.History_Message_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'History_Msg_Label
        '
        Me.History_Msg_Label.AutoSize = True
        Me.History_Msg_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Msg_Label.ForeColor = System.Drawing.Color.White
        Me.History_Msg_Label.Location = New System.Drawing.Point(14, 28)
        Me.History_Msg_Label.Name = "History_Msg_Label"
        Me.History_Msg_Label.Size = New System.Drawing.Size(487, 130)
        Me.History_Msg_Label.TabIndex = 20
        Me.History_Msg_Label.Text = "123456789012345678901234567890123456789012345678901234567890" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) &
    Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10"
        '
        'History_Msg_Copyright_Label
        '
        Me.History_Msg_Copyright_Label.AutoSize = True
        Me.History_Msg_Copyright_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Msg_Copyright_Label.ForeColor = System.Drawing.Color.White
        Me.History_Msg_Copyright_Label.Location = New System.Drawing.Point(6, 317)
        Me.History_Msg_Copyright_Label.Name = "History_Msg_Copyright_Label"
        Me.History_Msg_Copyright_Label.Size = New System.Drawing.Size(55, 13)
        Me.History_Msg_Copyright_Label.TabIndex = 19
        Me.History_Msg_Copyright_Label.Text = "Label2"
        '
        'History_Vergion_Label
        '
        Me.History_Vergion_Label.AutoSize = True
        Me.History_Vergion_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Vergion_Label.ForeColor = System.Drawing.Color.White
        Me.History_Vergion_Label.Location = New System.Drawing.Point(7, 6)
        Me.History_Vergion_Label.Name = "History_Vergion_Label"
        Me.History_Vergion_Label.Size = New System.Drawing.Size(55, 13)
        Me.History_Vergion_Label.TabIndex = 18
        Me.History_Vergion_Label.Text = "Label3"
        '
        'History_Message_Timer
        '
        '
        'History_Menu_Message_Time_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(568, 336)
        Me.Controls.Add(Me.History_Msg_Label)
        Me.Controls.Add(Me.History_Msg_Copyright_Label)
        Me.Controls.Add(Me.History_Vergion_Label)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "History_Menu_Message_Time_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "History_Message_Time_Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents History_Msg_Label As Label
    Friend WithEvents History_Msg_Copyright_Label As Label
    Friend WithEvents History_Vergion_Label As Label
    Friend WithEvents History_Message_Timer As Timer
End Class
