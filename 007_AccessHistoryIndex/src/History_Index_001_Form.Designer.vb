<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Index_001_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Index_001_Form))
        Me.History_Index_Panel = New System.Windows.Forms.Panel()
        Me.History_File_Button = New System.Windows.Forms.Button()
        Me.History_Status_Button = New System.Windows.Forms.Button()
        Me.History_History_Button = New System.Windows.Forms.Button()
        Me.History_Date_Button = New System.Windows.Forms.Button()
        Me.History_Index_Image_Button = New System.Windows.Forms.Button()
        Me.History_Index_Tool_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Index_Panel.SuspendLayout()
        Me.SuspendLayout
        '
        'History_Index_Panel
        '
        Me.History_Index_Panel.Controls.Add(Me.History_File_Button)
        Me.History_Index_Panel.Controls.Add(Me.History_Status_Button)
        Me.History_Index_Panel.Controls.Add(Me.History_History_Button)
        Me.History_Index_Panel.Controls.Add(Me.History_Date_Button)
        Me.History_Index_Panel.Controls.Add(Me.History_Index_Image_Button)
        Me.History_Index_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Index_Panel.Location = New System.Drawing.Point(0, 0)
        Me.History_Index_Panel.Name = "History_Index_Panel"
        Me.History_Index_Panel.Size = New System.Drawing.Size(770, 36)
        Me.History_Index_Panel.TabIndex = 0
        '
        'History_File_Button
        '
        Me.History_File_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_File_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_File_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.History_File_Button.ForeColor = System.Drawing.Color.White
        Me.History_File_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_File_Button.Location = New System.Drawing.Point(269, 0)
        Me.History_File_Button.Name = "History_File_Button"
        Me.History_File_Button.Size = New System.Drawing.Size(501, 36)
        Me.History_File_Button.TabIndex = 4
        Me.History_File_Button.Text = "yyyy/mm/dd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hh:mm:ss" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.History_File_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_File_Button.UseVisualStyleBackColor = true
        '
        'History_Status_Button
        '
        Me.History_Status_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Status_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Status_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.History_Status_Button.ForeColor = System.Drawing.Color.White
        Me.History_Status_Button.Location = New System.Drawing.Point(206, 0)
        Me.History_Status_Button.Name = "History_Status_Button"
        Me.History_Status_Button.Size = New System.Drawing.Size(63, 36)
        Me.History_Status_Button.TabIndex = 3
        Me.History_Status_Button.Text = "Active"
        Me.History_Status_Button.UseVisualStyleBackColor = true
        '
        'History_History_Button
        '
        Me.History_History_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_History_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_History_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.History_History_Button.ForeColor = System.Drawing.Color.White
        Me.History_History_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_History_Button.Location = New System.Drawing.Point(119, 0)
        Me.History_History_Button.Name = "History_History_Button"
        Me.History_History_Button.Size = New System.Drawing.Size(87, 36)
        Me.History_History_Button.TabIndex = 2
        Me.History_History_Button.Text = "<Changed>"
        Me.History_History_Button.UseVisualStyleBackColor = true
        '
        'History_Date_Button
        '
        Me.History_Date_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Date_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Date_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.History_Date_Button.ForeColor = System.Drawing.Color.White
        Me.History_Date_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Date_Button.Location = New System.Drawing.Point(24, 0)
        Me.History_Date_Button.Name = "History_Date_Button"
        Me.History_Date_Button.Size = New System.Drawing.Size(95, 36)
        Me.History_Date_Button.TabIndex = 1
        Me.History_Date_Button.Text = "2022/02/15" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10:21:10"
        Me.History_Date_Button.UseVisualStyleBackColor = true
        '
        'History_Index_Image_Button
        '
        Me.History_Index_Image_Button.BackColor = System.Drawing.Color.Black
        Me.History_Index_Image_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Index_Image_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Index_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Index_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Index_Image_Button.Name = "History_Index_Image_Button"
        Me.History_Index_Image_Button.Size = New System.Drawing.Size(24, 36)
        Me.History_Index_Image_Button.TabIndex = 0
        Me.History_Index_Image_Button.UseVisualStyleBackColor = false
        '
        'History_Index_Tool_Timer
        '
        Me.History_Index_Tool_Timer.Interval = 200
        '
        'History_Index_001_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(770, 36)
        Me.Controls.Add(Me.History_Index_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "History_Index_001_Form"
        Me.ShowInTaskbar = false
        Me.Text = "Friend_Filer_Index_001_Form"
        Me.History_Index_Panel.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents History_Index_Panel As Panel
    Friend WithEvents History_Date_Button As Button
    Friend WithEvents History_Index_Image_Button As Button
    Private WithEvents History_Index_Tool_Timer As Timer
    Friend WithEvents History_Status_Button As Button
    Friend WithEvents History_History_Button As Button
    Friend WithEvents History_File_Button As Button
End Class
