<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Aggregate_Left_Menu_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Aggregate_Left_Menu_Form))
        Me.History_Left_Title_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Button_001 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_002 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_003 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_004 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_005 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_006 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_007 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_008 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_009 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_010 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_011 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_012 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_013 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_014 = New System.Windows.Forms.Button()
        Me.History_Menu_Button_015 = New System.Windows.Forms.Button()
        Me.History_Left_Menu_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'History_Left_Title_Button
        '
        Me.History_Left_Title_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Left_Title_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Left_Title_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Left_Title_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.History_Left_Title_Button.ForeColor = System.Drawing.Color.White
        Me.History_Left_Title_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Left_Title_Button.Name = "History_Left_Title_Button"
        Me.History_Left_Title_Button.Size = New System.Drawing.Size(344, 23)
        Me.History_Left_Title_Button.TabIndex = 0
        Me.History_Left_Title_Button.Text = "タイトル"
        Me.History_Left_Title_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_001
        '
        Me.History_Menu_Button_001.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_001.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_001.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_001.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_001.Location = New System.Drawing.Point(3, 23)
        Me.History_Menu_Button_001.Name = "History_Menu_Button_001"
        Me.History_Menu_Button_001.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_001.TabIndex = 1
        Me.History_Menu_Button_001.Text = "Left_001"
        Me.History_Menu_Button_001.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_001.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_002
        '
        Me.History_Menu_Button_002.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_002.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_002.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_002.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_002.Location = New System.Drawing.Point(3, 49)
        Me.History_Menu_Button_002.Name = "History_Menu_Button_002"
        Me.History_Menu_Button_002.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_002.TabIndex = 2
        Me.History_Menu_Button_002.Text = "Left_002"
        Me.History_Menu_Button_002.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_002.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_003
        '
        Me.History_Menu_Button_003.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_003.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_003.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_003.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_003.Location = New System.Drawing.Point(3, 75)
        Me.History_Menu_Button_003.Name = "History_Menu_Button_003"
        Me.History_Menu_Button_003.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_003.TabIndex = 3
        Me.History_Menu_Button_003.Text = "Left_002"
        Me.History_Menu_Button_003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_003.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_004
        '
        Me.History_Menu_Button_004.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_004.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_004.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_004.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_004.Location = New System.Drawing.Point(3, 101)
        Me.History_Menu_Button_004.Name = "History_Menu_Button_004"
        Me.History_Menu_Button_004.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_004.TabIndex = 4
        Me.History_Menu_Button_004.Text = "Left_002"
        Me.History_Menu_Button_004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_004.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_005
        '
        Me.History_Menu_Button_005.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_005.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_005.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_005.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_005.Location = New System.Drawing.Point(3, 127)
        Me.History_Menu_Button_005.Name = "History_Menu_Button_005"
        Me.History_Menu_Button_005.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_005.TabIndex = 5
        Me.History_Menu_Button_005.Text = "Left_002"
        Me.History_Menu_Button_005.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_005.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_006
        '
        Me.History_Menu_Button_006.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_006.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_006.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_006.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_006.Location = New System.Drawing.Point(3, 153)
        Me.History_Menu_Button_006.Name = "History_Menu_Button_006"
        Me.History_Menu_Button_006.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_006.TabIndex = 6
        Me.History_Menu_Button_006.Text = "Left_002"
        Me.History_Menu_Button_006.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_006.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_007
        '
        Me.History_Menu_Button_007.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_007.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_007.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_007.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_007.Location = New System.Drawing.Point(3, 179)
        Me.History_Menu_Button_007.Name = "History_Menu_Button_007"
        Me.History_Menu_Button_007.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_007.TabIndex = 7
        Me.History_Menu_Button_007.Text = "Left_002"
        Me.History_Menu_Button_007.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_007.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_008
        '
        Me.History_Menu_Button_008.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_008.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_008.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_008.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_008.Location = New System.Drawing.Point(3, 205)
        Me.History_Menu_Button_008.Name = "History_Menu_Button_008"
        Me.History_Menu_Button_008.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_008.TabIndex = 8
        Me.History_Menu_Button_008.Text = "Left_002"
        Me.History_Menu_Button_008.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_008.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_009
        '
        Me.History_Menu_Button_009.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_009.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_009.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_009.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_009.Location = New System.Drawing.Point(3, 231)
        Me.History_Menu_Button_009.Name = "History_Menu_Button_009"
        Me.History_Menu_Button_009.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_009.TabIndex = 9
        Me.History_Menu_Button_009.Text = "Left_002"
        Me.History_Menu_Button_009.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_009.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_010
        '
        Me.History_Menu_Button_010.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_010.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_010.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_010.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_010.Location = New System.Drawing.Point(3, 257)
        Me.History_Menu_Button_010.Name = "History_Menu_Button_010"
        Me.History_Menu_Button_010.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_010.TabIndex = 10
        Me.History_Menu_Button_010.Text = "Left_002"
        Me.History_Menu_Button_010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_010.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_011
        '
        Me.History_Menu_Button_011.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_011.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_011.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_011.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_011.Location = New System.Drawing.Point(3, 283)
        Me.History_Menu_Button_011.Name = "History_Menu_Button_011"
        Me.History_Menu_Button_011.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_011.TabIndex = 11
        Me.History_Menu_Button_011.Text = "Left_002"
        Me.History_Menu_Button_011.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_011.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_012
        '
        Me.History_Menu_Button_012.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_012.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_012.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_012.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_012.Location = New System.Drawing.Point(3, 309)
        Me.History_Menu_Button_012.Name = "History_Menu_Button_012"
        Me.History_Menu_Button_012.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_012.TabIndex = 12
        Me.History_Menu_Button_012.Text = "Left_002"
        Me.History_Menu_Button_012.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_012.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_013
        '
        Me.History_Menu_Button_013.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_013.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_013.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_013.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_013.Location = New System.Drawing.Point(3, 335)
        Me.History_Menu_Button_013.Name = "History_Menu_Button_013"
        Me.History_Menu_Button_013.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_013.TabIndex = 13
        Me.History_Menu_Button_013.Text = "Left_002"
        Me.History_Menu_Button_013.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_013.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_014
        '
        Me.History_Menu_Button_014.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_014.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_014.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_014.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_014.Location = New System.Drawing.Point(3, 361)
        Me.History_Menu_Button_014.Name = "History_Menu_Button_014"
        Me.History_Menu_Button_014.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_014.TabIndex = 14
        Me.History_Menu_Button_014.Text = "Left_002"
        Me.History_Menu_Button_014.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_014.UseVisualStyleBackColor = False
        '
        'History_Menu_Button_015
        '
        Me.History_Menu_Button_015.BackColor = System.Drawing.Color.DimGray
        Me.History_Menu_Button_015.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Button_015.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.History_Menu_Button_015.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Button_015.Location = New System.Drawing.Point(3, 387)
        Me.History_Menu_Button_015.Name = "History_Menu_Button_015"
        Me.History_Menu_Button_015.Size = New System.Drawing.Size(369, 26)
        Me.History_Menu_Button_015.TabIndex = 15
        Me.History_Menu_Button_015.Text = "Left_002"
        Me.History_Menu_Button_015.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Menu_Button_015.UseVisualStyleBackColor = False
        '
        'History_Left_Menu_Close_Timer
        '
        '
        'History_Aggregate_Left_Menu_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(344, 421)
        Me.Controls.Add(Me.History_Menu_Button_015)
        Me.Controls.Add(Me.History_Menu_Button_014)
        Me.Controls.Add(Me.History_Menu_Button_013)
        Me.Controls.Add(Me.History_Menu_Button_012)
        Me.Controls.Add(Me.History_Menu_Button_011)
        Me.Controls.Add(Me.History_Menu_Button_010)
        Me.Controls.Add(Me.History_Menu_Button_009)
        Me.Controls.Add(Me.History_Menu_Button_008)
        Me.Controls.Add(Me.History_Menu_Button_007)
        Me.Controls.Add(Me.History_Menu_Button_006)
        Me.Controls.Add(Me.History_Menu_Button_005)
        Me.Controls.Add(Me.History_Menu_Button_004)
        Me.Controls.Add(Me.History_Menu_Button_003)
        Me.Controls.Add(Me.History_Menu_Button_002)
        Me.Controls.Add(Me.History_Menu_Button_001)
        Me.Controls.Add(Me.History_Left_Title_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "History_Aggregate_Left_Menu_Form"
        Me.ShowInTaskbar = False
        Me.Text = "History_View_Left_Menu_Form"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents History_Left_Title_Button As Button
    Friend WithEvents History_Menu_Button_001 As Button
    Friend WithEvents History_Menu_Button_002 As Button
    Friend WithEvents History_Menu_Button_003 As Button
    Friend WithEvents History_Menu_Button_004 As Button
    Friend WithEvents History_Menu_Button_005 As Button
    Friend WithEvents History_Menu_Button_006 As Button
    Friend WithEvents History_Menu_Button_007 As Button
    Friend WithEvents History_Menu_Button_008 As Button
    Friend WithEvents History_Menu_Button_009 As Button
    Friend WithEvents History_Menu_Button_010 As Button
    Friend WithEvents History_Menu_Button_011 As Button
    Friend WithEvents History_Menu_Button_012 As Button
    Friend WithEvents History_Menu_Button_013 As Button
    Friend WithEvents History_Menu_Button_014 As Button
    Friend WithEvents History_Menu_Button_015 As Button
    Friend WithEvents History_Left_Menu_Close_Timer As Timer
End Class
