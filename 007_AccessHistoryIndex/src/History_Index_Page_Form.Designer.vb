<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class History_Index_Page_Form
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
        Me.History_Page_Hdr_Panel = New System.Windows.Forms.Panel()
        Me.History_Page_Msg_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Page_Cancel_Button = New System.Windows.Forms.Button()
        Me.History_Page_UP_Plas_Button = New System.Windows.Forms.Button()
        Me.History_Page_DOUN_Plas_Button = New System.Windows.Forms.Button()
        Me.History_Page_Panel_001 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_001 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_001 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_004 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_004 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_004 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_003 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_003 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_003 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_008 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_008 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_008 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_007 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_007 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_007 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_006 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_006 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_006 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_005 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_005 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_005 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_015 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_015 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_015 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_014 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_014 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_014 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_013 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_013 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_013 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_012 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_012 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_012 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_011 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_011 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_011 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_010 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_010 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_010 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_009 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_009 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_009 = New System.Windows.Forms.Button()
        Me.History_Page_Panel_002 = New System.Windows.Forms.Panel()
        Me.History_Page_Name_Button_002 = New System.Windows.Forms.Button()
        Me.History_Page_HDR_Button_002 = New System.Windows.Forms.Button()
        Me.History_Page_Hdr_Panel.SuspendLayout()
        Me.History_Page_Panel_001.SuspendLayout()
        Me.History_Page_Panel_004.SuspendLayout()
        Me.History_Page_Panel_003.SuspendLayout()
        Me.History_Page_Panel_008.SuspendLayout()
        Me.History_Page_Panel_007.SuspendLayout()
        Me.History_Page_Panel_006.SuspendLayout()
        Me.History_Page_Panel_005.SuspendLayout()
        Me.History_Page_Panel_015.SuspendLayout()
        Me.History_Page_Panel_014.SuspendLayout()
        Me.History_Page_Panel_013.SuspendLayout()
        Me.History_Page_Panel_012.SuspendLayout()
        Me.History_Page_Panel_011.SuspendLayout()
        Me.History_Page_Panel_010.SuspendLayout()
        Me.History_Page_Panel_009.SuspendLayout()
        Me.History_Page_Panel_002.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Page_Hdr_Panel
        '
        Me.History_Page_Hdr_Panel.Controls.Add(Me.History_Page_Msg_Button)
        Me.History_Page_Hdr_Panel.Controls.Add(Me.History_Menu_Page_Cancel_Button)
        Me.History_Page_Hdr_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Hdr_Panel.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_Hdr_Panel.Name = "History_Page_Hdr_Panel"
        Me.History_Page_Hdr_Panel.Size = New System.Drawing.Size(313, 32)
        Me.History_Page_Hdr_Panel.TabIndex = 0
        '
        'History_Page_Msg_Button
        '
        Me.History_Page_Msg_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Msg_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Msg_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Msg_Button.ForeColor = System.Drawing.Color.White
        Me.History_Page_Msg_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_Msg_Button.Name = "History_Page_Msg_Button"
        Me.History_Page_Msg_Button.Size = New System.Drawing.Size(238, 32)
        Me.History_Page_Msg_Button.TabIndex = 0
        Me.History_Page_Msg_Button.Text = "メッセージ"
        Me.History_Page_Msg_Button.UseVisualStyleBackColor = True
        '
        'History_Menu_Page_Cancel_Button
        '
        Me.History_Menu_Page_Cancel_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Menu_Page_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Page_Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Page_Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Page_Cancel_Button.Location = New System.Drawing.Point(238, 0)
        Me.History_Menu_Page_Cancel_Button.Name = "History_Menu_Page_Cancel_Button"
        Me.History_Menu_Page_Cancel_Button.Size = New System.Drawing.Size(75, 32)
        Me.History_Menu_Page_Cancel_Button.TabIndex = 1
        Me.History_Menu_Page_Cancel_Button.Text = "Cancel"
        Me.History_Menu_Page_Cancel_Button.UseVisualStyleBackColor = True
        '
        'History_Page_UP_Plas_Button
        '
        Me.History_Page_UP_Plas_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_UP_Plas_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_UP_Plas_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_UP_Plas_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_UP_Plas_Button.ForeColor = System.Drawing.Color.White
        Me.History_Page_UP_Plas_Button.Location = New System.Drawing.Point(0, 32)
        Me.History_Page_UP_Plas_Button.Name = "History_Page_UP_Plas_Button"
        Me.History_Page_UP_Plas_Button.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_UP_Plas_Button.TabIndex = 1
        Me.History_Page_UP_Plas_Button.Text = "Λ"
        Me.History_Page_UP_Plas_Button.UseVisualStyleBackColor = False
        '
        'History_Page_DOUN_Plas_Button
        '
        Me.History_Page_DOUN_Plas_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_DOUN_Plas_Button.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.History_Page_DOUN_Plas_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_DOUN_Plas_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_DOUN_Plas_Button.ForeColor = System.Drawing.Color.White
        Me.History_Page_DOUN_Plas_Button.Location = New System.Drawing.Point(0, 417)
        Me.History_Page_DOUN_Plas_Button.Name = "History_Page_DOUN_Plas_Button"
        Me.History_Page_DOUN_Plas_Button.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_DOUN_Plas_Button.TabIndex = 17
        Me.History_Page_DOUN_Plas_Button.Text = "∨"
        Me.History_Page_DOUN_Plas_Button.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_001
        '
        Me.History_Page_Panel_001.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_001.Controls.Add(Me.History_Page_Name_Button_001)
        Me.History_Page_Panel_001.Controls.Add(Me.History_Page_HDR_Button_001)
        Me.History_Page_Panel_001.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_001.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_001.Location = New System.Drawing.Point(0, 56)
        Me.History_Page_Panel_001.Name = "History_Page_Panel_001"
        Me.History_Page_Panel_001.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_001.TabIndex = 2
        '
        'History_Page_Name_Button_001
        '
        Me.History_Page_Name_Button_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_001.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_001.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_001.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_001.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_001.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_001.Name = "History_Page_Name_Button_001"
        Me.History_Page_Name_Button_001.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_001.TabIndex = 1
        Me.History_Page_Name_Button_001.TabStop = False
        Me.History_Page_Name_Button_001.Text = "Button1"
        Me.History_Page_Name_Button_001.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_001.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_001
        '
        Me.History_Page_HDR_Button_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_001.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_001.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_001.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_001.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_001.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_001.Name = "History_Page_HDR_Button_001"
        Me.History_Page_HDR_Button_001.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_001.TabIndex = 0
        Me.History_Page_HDR_Button_001.TabStop = False
        Me.History_Page_HDR_Button_001.Text = " 1  285-300"
        Me.History_Page_HDR_Button_001.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_001.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_004
        '
        Me.History_Page_Panel_004.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_004.Controls.Add(Me.History_Page_Name_Button_004)
        Me.History_Page_Panel_004.Controls.Add(Me.History_Page_HDR_Button_004)
        Me.History_Page_Panel_004.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_004.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_004.Location = New System.Drawing.Point(0, 128)
        Me.History_Page_Panel_004.Name = "History_Page_Panel_004"
        Me.History_Page_Panel_004.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_004.TabIndex = 5
        '
        'History_Page_Name_Button_004
        '
        Me.History_Page_Name_Button_004.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_004.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_004.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_004.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_004.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_004.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_004.Name = "History_Page_Name_Button_004"
        Me.History_Page_Name_Button_004.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_004.TabIndex = 1
        Me.History_Page_Name_Button_004.TabStop = False
        Me.History_Page_Name_Button_004.Text = "Button3"
        Me.History_Page_Name_Button_004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_004.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_004
        '
        Me.History_Page_HDR_Button_004.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_004.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_004.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_004.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_004.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_004.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_004.Name = "History_Page_HDR_Button_004"
        Me.History_Page_HDR_Button_004.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_004.TabIndex = 0
        Me.History_Page_HDR_Button_004.TabStop = False
        Me.History_Page_HDR_Button_004.Text = " 4  285-300"
        Me.History_Page_HDR_Button_004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_004.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_003
        '
        Me.History_Page_Panel_003.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_003.Controls.Add(Me.History_Page_Name_Button_003)
        Me.History_Page_Panel_003.Controls.Add(Me.History_Page_HDR_Button_003)
        Me.History_Page_Panel_003.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_003.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_003.Location = New System.Drawing.Point(0, 104)
        Me.History_Page_Panel_003.Name = "History_Page_Panel_003"
        Me.History_Page_Panel_003.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_003.TabIndex = 4
        '
        'History_Page_Name_Button_003
        '
        Me.History_Page_Name_Button_003.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_003.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_003.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_003.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_003.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_003.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_003.Name = "History_Page_Name_Button_003"
        Me.History_Page_Name_Button_003.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_003.TabIndex = 1
        Me.History_Page_Name_Button_003.TabStop = False
        Me.History_Page_Name_Button_003.Text = "Button3"
        Me.History_Page_Name_Button_003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_003.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_003
        '
        Me.History_Page_HDR_Button_003.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_003.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_003.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_003.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_003.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_003.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_003.Name = "History_Page_HDR_Button_003"
        Me.History_Page_HDR_Button_003.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_003.TabIndex = 0
        Me.History_Page_HDR_Button_003.TabStop = False
        Me.History_Page_HDR_Button_003.Text = " 3  285-300"
        Me.History_Page_HDR_Button_003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_003.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_008
        '
        Me.History_Page_Panel_008.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_008.Controls.Add(Me.History_Page_Name_Button_008)
        Me.History_Page_Panel_008.Controls.Add(Me.History_Page_HDR_Button_008)
        Me.History_Page_Panel_008.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_008.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_008.Location = New System.Drawing.Point(0, 224)
        Me.History_Page_Panel_008.Name = "History_Page_Panel_008"
        Me.History_Page_Panel_008.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_008.TabIndex = 9
        '
        'History_Page_Name_Button_008
        '
        Me.History_Page_Name_Button_008.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_008.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_008.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_008.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_008.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_008.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_008.Name = "History_Page_Name_Button_008"
        Me.History_Page_Name_Button_008.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_008.TabIndex = 1
        Me.History_Page_Name_Button_008.TabStop = False
        Me.History_Page_Name_Button_008.Text = "Button7"
        Me.History_Page_Name_Button_008.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_008.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_008
        '
        Me.History_Page_HDR_Button_008.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_008.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_008.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_008.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_008.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_008.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_008.Name = "History_Page_HDR_Button_008"
        Me.History_Page_HDR_Button_008.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_008.TabIndex = 0
        Me.History_Page_HDR_Button_008.TabStop = False
        Me.History_Page_HDR_Button_008.Text = " 8  285-300"
        Me.History_Page_HDR_Button_008.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_008.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_007
        '
        Me.History_Page_Panel_007.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_007.Controls.Add(Me.History_Page_Name_Button_007)
        Me.History_Page_Panel_007.Controls.Add(Me.History_Page_HDR_Button_007)
        Me.History_Page_Panel_007.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_007.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_007.Location = New System.Drawing.Point(0, 200)
        Me.History_Page_Panel_007.Name = "History_Page_Panel_007"
        Me.History_Page_Panel_007.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_007.TabIndex = 8
        '
        'History_Page_Name_Button_007
        '
        Me.History_Page_Name_Button_007.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_007.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_007.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_007.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_007.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_007.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_007.Name = "History_Page_Name_Button_007"
        Me.History_Page_Name_Button_007.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_007.TabIndex = 1
        Me.History_Page_Name_Button_007.TabStop = False
        Me.History_Page_Name_Button_007.Text = "Button1"
        Me.History_Page_Name_Button_007.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_007.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_007
        '
        Me.History_Page_HDR_Button_007.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_007.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_007.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_007.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_007.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_007.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_007.Name = "History_Page_HDR_Button_007"
        Me.History_Page_HDR_Button_007.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_007.TabIndex = 0
        Me.History_Page_HDR_Button_007.TabStop = False
        Me.History_Page_HDR_Button_007.Text = " 7  285-300"
        Me.History_Page_HDR_Button_007.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_007.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_006
        '
        Me.History_Page_Panel_006.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_006.Controls.Add(Me.History_Page_Name_Button_006)
        Me.History_Page_Panel_006.Controls.Add(Me.History_Page_HDR_Button_006)
        Me.History_Page_Panel_006.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_006.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_006.Location = New System.Drawing.Point(0, 176)
        Me.History_Page_Panel_006.Name = "History_Page_Panel_006"
        Me.History_Page_Panel_006.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_006.TabIndex = 7
        '
        'History_Page_Name_Button_006
        '
        Me.History_Page_Name_Button_006.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_006.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_006.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_006.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_006.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_006.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_006.Name = "History_Page_Name_Button_006"
        Me.History_Page_Name_Button_006.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_006.TabIndex = 1
        Me.History_Page_Name_Button_006.TabStop = False
        Me.History_Page_Name_Button_006.Text = "Button11"
        Me.History_Page_Name_Button_006.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_006.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_006
        '
        Me.History_Page_HDR_Button_006.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_006.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_006.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_006.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_006.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_006.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_006.Name = "History_Page_HDR_Button_006"
        Me.History_Page_HDR_Button_006.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_006.TabIndex = 0
        Me.History_Page_HDR_Button_006.TabStop = False
        Me.History_Page_HDR_Button_006.Text = " 6  285-300"
        Me.History_Page_HDR_Button_006.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_006.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_005
        '
        Me.History_Page_Panel_005.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_005.Controls.Add(Me.History_Page_Name_Button_005)
        Me.History_Page_Panel_005.Controls.Add(Me.History_Page_HDR_Button_005)
        Me.History_Page_Panel_005.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_005.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_005.Location = New System.Drawing.Point(0, 152)
        Me.History_Page_Panel_005.Name = "History_Page_Panel_005"
        Me.History_Page_Panel_005.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_005.TabIndex = 6
        '
        'History_Page_Name_Button_005
        '
        Me.History_Page_Name_Button_005.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_005.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_005.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_005.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_005.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_005.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_005.Name = "History_Page_Name_Button_005"
        Me.History_Page_Name_Button_005.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_005.TabIndex = 1
        Me.History_Page_Name_Button_005.TabStop = False
        Me.History_Page_Name_Button_005.Text = "Button1"
        Me.History_Page_Name_Button_005.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_005.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_005
        '
        Me.History_Page_HDR_Button_005.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_005.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_005.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_005.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_005.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_005.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_005.Name = "History_Page_HDR_Button_005"
        Me.History_Page_HDR_Button_005.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_005.TabIndex = 0
        Me.History_Page_HDR_Button_005.TabStop = False
        Me.History_Page_HDR_Button_005.Text = " 5  285-300"
        Me.History_Page_HDR_Button_005.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_005.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_015
        '
        Me.History_Page_Panel_015.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_015.Controls.Add(Me.History_Page_Name_Button_015)
        Me.History_Page_Panel_015.Controls.Add(Me.History_Page_HDR_Button_015)
        Me.History_Page_Panel_015.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_015.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_015.Location = New System.Drawing.Point(0, 392)
        Me.History_Page_Panel_015.Name = "History_Page_Panel_015"
        Me.History_Page_Panel_015.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_015.TabIndex = 16
        '
        'History_Page_Name_Button_015
        '
        Me.History_Page_Name_Button_015.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_015.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_015.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_015.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_015.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_015.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_015.Name = "History_Page_Name_Button_015"
        Me.History_Page_Name_Button_015.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_015.TabIndex = 1
        Me.History_Page_Name_Button_015.TabStop = False
        Me.History_Page_Name_Button_015.Text = "Button1"
        Me.History_Page_Name_Button_015.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_015.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_015
        '
        Me.History_Page_HDR_Button_015.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_015.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_015.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_015.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_015.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_015.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_015.Name = "History_Page_HDR_Button_015"
        Me.History_Page_HDR_Button_015.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_015.TabIndex = 0
        Me.History_Page_HDR_Button_015.TabStop = False
        Me.History_Page_HDR_Button_015.Text = "15  285-300"
        Me.History_Page_HDR_Button_015.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_015.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_014
        '
        Me.History_Page_Panel_014.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_014.Controls.Add(Me.History_Page_Name_Button_014)
        Me.History_Page_Panel_014.Controls.Add(Me.History_Page_HDR_Button_014)
        Me.History_Page_Panel_014.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_014.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_014.Location = New System.Drawing.Point(0, 368)
        Me.History_Page_Panel_014.Name = "History_Page_Panel_014"
        Me.History_Page_Panel_014.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_014.TabIndex = 15
        '
        'History_Page_Name_Button_014
        '
        Me.History_Page_Name_Button_014.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_014.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_014.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_014.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_014.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_014.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_014.Name = "History_Page_Name_Button_014"
        Me.History_Page_Name_Button_014.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_014.TabIndex = 1
        Me.History_Page_Name_Button_014.TabStop = False
        Me.History_Page_Name_Button_014.Text = "Button19"
        Me.History_Page_Name_Button_014.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_014.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_014
        '
        Me.History_Page_HDR_Button_014.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_014.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_014.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_014.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_014.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_014.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_014.Name = "History_Page_HDR_Button_014"
        Me.History_Page_HDR_Button_014.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_014.TabIndex = 0
        Me.History_Page_HDR_Button_014.TabStop = False
        Me.History_Page_HDR_Button_014.Text = "14  285-300"
        Me.History_Page_HDR_Button_014.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_014.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_013
        '
        Me.History_Page_Panel_013.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_013.Controls.Add(Me.History_Page_Name_Button_013)
        Me.History_Page_Panel_013.Controls.Add(Me.History_Page_HDR_Button_013)
        Me.History_Page_Panel_013.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_013.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_013.Location = New System.Drawing.Point(0, 344)
        Me.History_Page_Panel_013.Name = "History_Page_Panel_013"
        Me.History_Page_Panel_013.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_013.TabIndex = 14
        '
        'History_Page_Name_Button_013
        '
        Me.History_Page_Name_Button_013.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_013.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_013.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_013.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_013.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_013.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_013.Name = "History_Page_Name_Button_013"
        Me.History_Page_Name_Button_013.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_013.TabIndex = 1
        Me.History_Page_Name_Button_013.TabStop = False
        Me.History_Page_Name_Button_013.Text = "Button1"
        Me.History_Page_Name_Button_013.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_013.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_013
        '
        Me.History_Page_HDR_Button_013.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_013.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_013.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_013.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_013.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_013.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_013.Name = "History_Page_HDR_Button_013"
        Me.History_Page_HDR_Button_013.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_013.TabIndex = 0
        Me.History_Page_HDR_Button_013.TabStop = False
        Me.History_Page_HDR_Button_013.Text = "13  285-300"
        Me.History_Page_HDR_Button_013.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_013.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_012
        '
        Me.History_Page_Panel_012.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_012.Controls.Add(Me.History_Page_Name_Button_012)
        Me.History_Page_Panel_012.Controls.Add(Me.History_Page_HDR_Button_012)
        Me.History_Page_Panel_012.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_012.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_012.Location = New System.Drawing.Point(0, 320)
        Me.History_Page_Panel_012.Name = "History_Page_Panel_012"
        Me.History_Page_Panel_012.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_012.TabIndex = 13
        '
        'History_Page_Name_Button_012
        '
        Me.History_Page_Name_Button_012.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_012.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_012.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_012.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_012.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_012.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_012.Name = "History_Page_Name_Button_012"
        Me.History_Page_Name_Button_012.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_012.TabIndex = 1
        Me.History_Page_Name_Button_012.TabStop = False
        Me.History_Page_Name_Button_012.Text = "Button23"
        Me.History_Page_Name_Button_012.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_012.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_012
        '
        Me.History_Page_HDR_Button_012.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_012.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_012.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_012.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_012.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_012.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_012.Name = "History_Page_HDR_Button_012"
        Me.History_Page_HDR_Button_012.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_012.TabIndex = 0
        Me.History_Page_HDR_Button_012.TabStop = False
        Me.History_Page_HDR_Button_012.Text = "12  285-300"
        Me.History_Page_HDR_Button_012.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_012.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_011
        '
        Me.History_Page_Panel_011.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_011.Controls.Add(Me.History_Page_Name_Button_011)
        Me.History_Page_Panel_011.Controls.Add(Me.History_Page_HDR_Button_011)
        Me.History_Page_Panel_011.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_011.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_011.Location = New System.Drawing.Point(0, 296)
        Me.History_Page_Panel_011.Name = "History_Page_Panel_011"
        Me.History_Page_Panel_011.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_011.TabIndex = 12
        '
        'History_Page_Name_Button_011
        '
        Me.History_Page_Name_Button_011.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_011.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_011.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_011.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_011.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_011.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_011.Name = "History_Page_Name_Button_011"
        Me.History_Page_Name_Button_011.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_011.TabIndex = 1
        Me.History_Page_Name_Button_011.TabStop = False
        Me.History_Page_Name_Button_011.Text = "Button1"
        Me.History_Page_Name_Button_011.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_011.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_011
        '
        Me.History_Page_HDR_Button_011.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_011.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_011.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_011.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_011.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_011.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_011.Name = "History_Page_HDR_Button_011"
        Me.History_Page_HDR_Button_011.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_011.TabIndex = 0
        Me.History_Page_HDR_Button_011.TabStop = False
        Me.History_Page_HDR_Button_011.Text = "11  285-300"
        Me.History_Page_HDR_Button_011.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_011.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_010
        '
        Me.History_Page_Panel_010.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_010.Controls.Add(Me.History_Page_Name_Button_010)
        Me.History_Page_Panel_010.Controls.Add(Me.History_Page_HDR_Button_010)
        Me.History_Page_Panel_010.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_010.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_010.Location = New System.Drawing.Point(0, 272)
        Me.History_Page_Panel_010.Name = "History_Page_Panel_010"
        Me.History_Page_Panel_010.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_010.TabIndex = 11
        '
        'History_Page_Name_Button_010
        '
        Me.History_Page_Name_Button_010.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_010.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_010.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_010.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_010.Name = "History_Page_Name_Button_010"
        Me.History_Page_Name_Button_010.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_010.TabIndex = 1
        Me.History_Page_Name_Button_010.TabStop = False
        Me.History_Page_Name_Button_010.Text = "Button27"
        Me.History_Page_Name_Button_010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_010.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_010
        '
        Me.History_Page_HDR_Button_010.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_010.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_010.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_010.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_010.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_010.Name = "History_Page_HDR_Button_010"
        Me.History_Page_HDR_Button_010.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_010.TabIndex = 0
        Me.History_Page_HDR_Button_010.TabStop = False
        Me.History_Page_HDR_Button_010.Text = "10  285-300"
        Me.History_Page_HDR_Button_010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_010.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_009
        '
        Me.History_Page_Panel_009.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_009.Controls.Add(Me.History_Page_Name_Button_009)
        Me.History_Page_Panel_009.Controls.Add(Me.History_Page_HDR_Button_009)
        Me.History_Page_Panel_009.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_009.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_009.Location = New System.Drawing.Point(0, 248)
        Me.History_Page_Panel_009.Name = "History_Page_Panel_009"
        Me.History_Page_Panel_009.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_009.TabIndex = 10
        '
        'History_Page_Name_Button_009
        '
        Me.History_Page_Name_Button_009.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_009.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_009.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_009.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_009.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_009.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_009.Name = "History_Page_Name_Button_009"
        Me.History_Page_Name_Button_009.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_009.TabIndex = 1
        Me.History_Page_Name_Button_009.TabStop = False
        Me.History_Page_Name_Button_009.Text = "Button1"
        Me.History_Page_Name_Button_009.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_009.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_009
        '
        Me.History_Page_HDR_Button_009.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_009.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_009.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_009.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_009.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_009.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_009.Name = "History_Page_HDR_Button_009"
        Me.History_Page_HDR_Button_009.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_009.TabIndex = 0
        Me.History_Page_HDR_Button_009.TabStop = False
        Me.History_Page_HDR_Button_009.Text = " 9  285-300"
        Me.History_Page_HDR_Button_009.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_009.UseVisualStyleBackColor = False
        '
        'History_Page_Panel_002
        '
        Me.History_Page_Panel_002.BackColor = System.Drawing.Color.Gray
        Me.History_Page_Panel_002.Controls.Add(Me.History_Page_Name_Button_002)
        Me.History_Page_Panel_002.Controls.Add(Me.History_Page_HDR_Button_002)
        Me.History_Page_Panel_002.Dock = System.Windows.Forms.DockStyle.Top
        Me.History_Page_Panel_002.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Panel_002.Location = New System.Drawing.Point(0, 80)
        Me.History_Page_Panel_002.Name = "History_Page_Panel_002"
        Me.History_Page_Panel_002.Size = New System.Drawing.Size(313, 24)
        Me.History_Page_Panel_002.TabIndex = 3
        '
        'History_Page_Name_Button_002
        '
        Me.History_Page_Name_Button_002.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_Name_Button_002.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Page_Name_Button_002.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_Name_Button_002.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_Name_Button_002.ForeColor = System.Drawing.Color.White
        Me.History_Page_Name_Button_002.Location = New System.Drawing.Point(136, 0)
        Me.History_Page_Name_Button_002.Name = "History_Page_Name_Button_002"
        Me.History_Page_Name_Button_002.Size = New System.Drawing.Size(177, 24)
        Me.History_Page_Name_Button_002.TabIndex = 1
        Me.History_Page_Name_Button_002.TabStop = False
        Me.History_Page_Name_Button_002.Text = "Button2"
        Me.History_Page_Name_Button_002.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_Name_Button_002.UseVisualStyleBackColor = False
        '
        'History_Page_HDR_Button_002
        '
        Me.History_Page_HDR_Button_002.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.History_Page_HDR_Button_002.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Page_HDR_Button_002.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Page_HDR_Button_002.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Page_HDR_Button_002.ForeColor = System.Drawing.Color.White
        Me.History_Page_HDR_Button_002.Location = New System.Drawing.Point(0, 0)
        Me.History_Page_HDR_Button_002.Name = "History_Page_HDR_Button_002"
        Me.History_Page_HDR_Button_002.Size = New System.Drawing.Size(136, 24)
        Me.History_Page_HDR_Button_002.TabIndex = 0
        Me.History_Page_HDR_Button_002.TabStop = False
        Me.History_Page_HDR_Button_002.Text = " 2  285-300"
        Me.History_Page_HDR_Button_002.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.History_Page_HDR_Button_002.UseVisualStyleBackColor = False
        '
        'History_Index_Page_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(313, 441)
        Me.ControlBox = False
        Me.Controls.Add(Me.History_Page_Panel_015)
        Me.Controls.Add(Me.History_Page_Panel_014)
        Me.Controls.Add(Me.History_Page_Panel_013)
        Me.Controls.Add(Me.History_Page_Panel_012)
        Me.Controls.Add(Me.History_Page_Panel_011)
        Me.Controls.Add(Me.History_Page_Panel_010)
        Me.Controls.Add(Me.History_Page_Panel_009)
        Me.Controls.Add(Me.History_Page_Panel_008)
        Me.Controls.Add(Me.History_Page_Panel_007)
        Me.Controls.Add(Me.History_Page_Panel_006)
        Me.Controls.Add(Me.History_Page_Panel_005)
        Me.Controls.Add(Me.History_Page_Panel_004)
        Me.Controls.Add(Me.History_Page_Panel_003)
        Me.Controls.Add(Me.History_Page_Panel_002)
        Me.Controls.Add(Me.History_Page_Panel_001)
        Me.Controls.Add(Me.History_Page_DOUN_Plas_Button)
        Me.Controls.Add(Me.History_Page_UP_Plas_Button)
        Me.Controls.Add(Me.History_Page_Hdr_Panel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "History_Index_Page_Form"
        Me.ShowInTaskbar = False
        Me.Text = "0"
        Me.History_Page_Hdr_Panel.ResumeLayout(False)
        Me.History_Page_Panel_001.ResumeLayout(False)
        Me.History_Page_Panel_004.ResumeLayout(False)
        Me.History_Page_Panel_003.ResumeLayout(False)
        Me.History_Page_Panel_008.ResumeLayout(False)
        Me.History_Page_Panel_007.ResumeLayout(False)
        Me.History_Page_Panel_006.ResumeLayout(False)
        Me.History_Page_Panel_005.ResumeLayout(False)
        Me.History_Page_Panel_015.ResumeLayout(False)
        Me.History_Page_Panel_014.ResumeLayout(False)
        Me.History_Page_Panel_013.ResumeLayout(False)
        Me.History_Page_Panel_012.ResumeLayout(False)
        Me.History_Page_Panel_011.ResumeLayout(False)
        Me.History_Page_Panel_010.ResumeLayout(False)
        Me.History_Page_Panel_009.ResumeLayout(False)
        Me.History_Page_Panel_002.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents History_Page_Hdr_Panel As Panel
    Friend WithEvents History_Page_Msg_Button As Button
    Friend WithEvents History_Menu_Page_Cancel_Button As Button
    Friend WithEvents History_Page_UP_Plas_Button As Button
    Friend WithEvents History_Page_DOUN_Plas_Button As Button
    Friend WithEvents History_Page_Panel_001 As Panel
    Friend WithEvents History_Page_Name_Button_001 As Button
    Friend WithEvents History_Page_HDR_Button_001 As Button
    Friend WithEvents History_Page_Panel_004 As Panel
    Friend WithEvents History_Page_Name_Button_004 As Button
    Friend WithEvents History_Page_HDR_Button_004 As Button
    Friend WithEvents History_Page_Panel_003 As Panel
    Friend WithEvents History_Page_Name_Button_003 As Button
    Friend WithEvents History_Page_HDR_Button_003 As Button
    Friend WithEvents History_Page_Panel_008 As Panel
    Friend WithEvents History_Page_Name_Button_008 As Button
    Friend WithEvents History_Page_HDR_Button_008 As Button
    Friend WithEvents History_Page_Panel_007 As Panel
    Friend WithEvents History_Page_Name_Button_007 As Button
    Friend WithEvents History_Page_HDR_Button_007 As Button
    Friend WithEvents History_Page_Panel_006 As Panel
    Friend WithEvents History_Page_Name_Button_006 As Button
    Friend WithEvents History_Page_HDR_Button_006 As Button
    Friend WithEvents History_Page_Panel_005 As Panel
    Friend WithEvents History_Page_Name_Button_005 As Button
    Friend WithEvents History_Page_HDR_Button_005 As Button
    Friend WithEvents History_Page_Panel_015 As Panel
    Friend WithEvents History_Page_Name_Button_015 As Button
    Friend WithEvents History_Page_HDR_Button_015 As Button
    Friend WithEvents History_Page_Panel_014 As Panel
    Friend WithEvents History_Page_Name_Button_014 As Button
    Friend WithEvents History_Page_HDR_Button_014 As Button
    Friend WithEvents History_Page_Panel_013 As Panel
    Friend WithEvents History_Page_Name_Button_013 As Button
    Friend WithEvents History_Page_HDR_Button_013 As Button
    Friend WithEvents History_Page_Panel_012 As Panel
    Friend WithEvents History_Page_Name_Button_012 As Button
    Friend WithEvents History_Page_HDR_Button_012 As Button
    Friend WithEvents History_Page_Panel_011 As Panel
    Friend WithEvents History_Page_Name_Button_011 As Button
    Friend WithEvents History_Page_HDR_Button_011 As Button
    Friend WithEvents History_Page_Panel_010 As Panel
    Friend WithEvents History_Page_Name_Button_010 As Button
    Friend WithEvents History_Page_HDR_Button_010 As Button
    Friend WithEvents History_Page_Panel_009 As Panel
    Friend WithEvents History_Page_Name_Button_009 As Button
    Friend WithEvents History_Page_HDR_Button_009 As Button
    Friend WithEvents History_Page_Panel_002 As Panel
    Friend WithEvents History_Page_Name_Button_002 As Button
    Friend WithEvents History_Page_HDR_Button_002 As Button
End Class
