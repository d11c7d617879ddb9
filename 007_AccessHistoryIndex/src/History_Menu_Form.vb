<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class History_Menu_Form
    Inherits System.Windows.Forms.Form

    '< History_Menu_Form.vb >=====================================================================

#Region "<使用資源（リソース)の定義 >"
    'プログラムの起動
    Public Sub New()

        '起動時の処理
        InitializeComponent()

    End Sub

#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose(True) comes from Close or Dispose on the form, and Dispose(False) from the
        ' finalizer, when other managed objects may already be gone.
        Try
            ' Managed objects are touched only when disposing is True. The Nothing check covers a
            ' form whose InitializeComponent never ran.
            If disposing AndAlso components IsNot Nothing Then
                ' Only the ImageLists, tray icon and timer live in this container; the panels and
                ' buttons are released by MyBase.Dispose through the Controls collection.
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose sits in Finally so the form's own handle and resources are released
            ' even if disposing the components throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(History_Menu_Form))
        Me.History_Menu_File_Panel = New System.Windows.Forms.Panel()
        Me.History_Menu_Folder_ComboBox = New System.Windows.Forms.ComboBox()
        Me.History_Prog_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Folder_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_ABC_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_Control_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.History_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.History_Image_Button = New System.Windows.Forms.Button()
        Me.History_Manu_Title_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Term_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Page_Panel = New System.Windows.Forms.Panel()
        Me.History_Menu_DOWN_Button = New System.Windows.Forms.Button()
        Me.History_Menu_UP_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Page_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Save_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Index_Button = New System.Windows.Forms.Button()
        Me.History_Menu_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.History_Menu_Msg_Button = New System.Windows.Forms.Button()
        Me.History_Menu_File_Panel.SuspendLayout()
        Me.History_Menu_Page_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'History_Menu_File_Panel
        '
        Me.History_Menu_File_Panel.Controls.Add(Me.History_Menu_Folder_ComboBox)
        Me.History_Menu_File_Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_File_Panel.Location = New System.Drawing.Point(260, 0)
        Me.History_Menu_File_Panel.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.History_Menu_File_Panel.Name = "History_Menu_File_Panel"
        Me.History_Menu_File_Panel.Padding = New System.Windows.Forms.Padding(2, 6, 0, 0)
        Me.History_Menu_File_Panel.Size = New System.Drawing.Size(195, 30)
        Me.History_Menu_File_Panel.TabIndex = 10
        '
        'History_Menu_Folder_ComboBox
        '
        Me.History_Menu_Folder_ComboBox.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Folder_ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History_Menu_Folder_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Folder_ComboBox.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Folder_ComboBox.FormattingEnabled = True
        Me.History_Menu_Folder_ComboBox.Location = New System.Drawing.Point(2, 6)
        Me.History_Menu_Folder_ComboBox.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.History_Menu_Folder_ComboBox.MaxDropDownItems = 20
        Me.History_Menu_Folder_ComboBox.Name = "History_Menu_Folder_ComboBox"
        Me.History_Menu_Folder_ComboBox.Size = New System.Drawing.Size(193, 20)
        Me.History_Menu_Folder_ComboBox.TabIndex = 0
        Me.History_Menu_Folder_ComboBox.Text = "＜アクセス履歴ファイルの選択＞"
        '
        'History_Prog_ImageList
        '
        Me.History_Prog_ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.History_Prog_ImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.History_Prog_ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'History_Folder_ImageList
        '
        Me.History_Folder_ImageList.ImageStream = CType(resources.GetObject("History_Folder_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.History_Folder_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.History_Folder_ImageList.Images.SetKeyName(0, "6.png")
        Me.History_Folder_ImageList.Images.SetKeyName(1, "7.png")
        Me.History_Folder_ImageList.Images.SetKeyName(2, "5.png")
        Me.History_Folder_ImageList.Images.SetKeyName(3, "1.png")
        Me.History_Folder_ImageList.Images.SetKeyName(4, "2.png")
        Me.History_Folder_ImageList.Images.SetKeyName(5, "3.png")
        Me.History_Folder_ImageList.Images.SetKeyName(6, "0.png")
        Me.History_Folder_ImageList.Images.SetKeyName(7, "4.png")
        '
        'History_ABC_ImageList
        '
        Me.History_ABC_ImageList.ImageStream = CType(resources.GetObject("History_ABC_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.History_ABC_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.History_ABC_ImageList.Images.SetKeyName(0, "A.png")
        Me.History_ABC_ImageList.Images.SetKeyName(1, "B.png")
        Me.History_ABC_ImageList.Images.SetKeyName(2, "C.png")
        Me.History_ABC_ImageList.Images.SetKeyName(3, "D.png")
        Me.History_ABC_ImageList.Images.SetKeyName(4, "E.png")
        Me.History_ABC_ImageList.Images.SetKeyName(5, "F.png")
        Me.History_ABC_ImageList.Images.SetKeyName(6, "G.png")
        Me.History_ABC_ImageList.Images.SetKeyName(7, "H.png")
        Me.History_ABC_ImageList.Images.SetKeyName(8, "I.png")
        Me.History_ABC_ImageList.Images.SetKeyName(9, "J.png")
        Me.History_ABC_ImageList.Images.SetKeyName(10, "K.png")
        Me.History_ABC_ImageList.Images.SetKeyName(11, "L.png")
        Me.History_ABC_ImageList.Images.SetKeyName(12, "M.png")
        Me.History_ABC_ImageList.Images.SetKeyName(13, "N.png")
        Me.History_ABC_ImageList.Images.SetKeyName(14, "O.png")
        Me.History_ABC_ImageList.Images.SetKeyName(15, "P.png")
        Me.History_ABC_ImageList.Images.SetKeyName(16, "Q.png")
        Me.History_ABC_ImageList.Images.SetKeyName(17, "R.png")
        Me.History_ABC_ImageList.Images.SetKeyName(18, "S.png")
        Me.History_ABC_ImageList.Images.SetKeyName(19, "T.png")
        Me.History_ABC_ImageList.Images.SetKeyName(20, "U.png")
        Me.History_ABC_ImageList.Images.SetKeyName(21, "V.png")
        Me.History_ABC_ImageList.Images.SetKeyName(22, "W.png")
        Me.History_ABC_ImageList.Images.SetKeyName(23, "X.png")
        Me.History_ABC_ImageList.Images.SetKeyName(24, "Y.png")
        Me.History_ABC_ImageList.Images.SetKeyName(25, "Z.png")
        Me.History_ABC_ImageList.Images.SetKeyName(26, "Hatena (1).png")
        Me.History_ABC_ImageList.Images.SetKeyName(27, "Control_04.png")
        Me.History_ABC_ImageList.Images.SetKeyName(28, "Control_03.png")
        Me.History_ABC_ImageList.Images.SetKeyName(29, "Control_02.png")
        Me.History_ABC_ImageList.Images.SetKeyName(30, "クエッション.jpg")
        Me.History_ABC_ImageList.Images.SetKeyName(31, "Hatena (2).png")
        Me.History_ABC_ImageList.Images.SetKeyName(32, "Hatena (3).png")
        '
        'History_Control_ImageList
        '
        Me.History_Control_ImageList.ImageStream = CType(resources.GetObject("History_Control_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.History_Control_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.History_Control_ImageList.Images.SetKeyName(0, "Check_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(1, "Check_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(2, "Check_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(3, "Check_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(4, "Check_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(5, "Check_A_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(6, "Check_A_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(7, "Check_A_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(8, "Check_A_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(9, "Check_A_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(10, "Check_B_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(11, "Check_B_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(12, "Check_B_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(13, "Check_B_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(14, "Check_B_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(15, "Check_B_11.png")
        Me.History_Control_ImageList.Images.SetKeyName(16, "Check_B_12.png")
        Me.History_Control_ImageList.Images.SetKeyName(17, "Check_B_13.png")
        Me.History_Control_ImageList.Images.SetKeyName(18, "Check_B_14.png")
        Me.History_Control_ImageList.Images.SetKeyName(19, "Check_B_15.png")
        Me.History_Control_ImageList.Images.SetKeyName(20, "Folder_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(21, "Folder_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(22, "Folder_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(23, "Folder_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(24, "Folder_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(25, "Gomk_a_01.png")
        Me.History_Control_ImageList.Images.SetKeyName(26, "Gomk_a_02.png")
        Me.History_Control_ImageList.Images.SetKeyName(27, "Gomk_a_03.png")
        Me.History_Control_ImageList.Images.SetKeyName(28, "Gomk_a_04.png")
        Me.History_Control_ImageList.Images.SetKeyName(29, "Gomk_a_05.png")
        Me.History_Control_ImageList.Images.SetKeyName(30, "Folder_06.png")
        Me.History_Control_ImageList.Images.SetKeyName(31, "Folder_07.png")
        Me.History_Control_ImageList.Images.SetKeyName(32, "Folder_08.png")
        Me.History_Control_ImageList.Images.SetKeyName(33, "Folder_09.png")
        Me.History_Control_ImageList.Images.SetKeyName(34, "Folder_10.png")
        '
        'History_NotifyIcon
        '
        Me.History_NotifyIcon.Icon = CType(resources.GetObject("History_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.History_NotifyIcon.Text = "＜アクセス履歴＞"
        Me.History_NotifyIcon.Visible = True
        '
        'History_Image_Button
        '
        Me.History_Image_Button.BackColor = System.Drawing.Color.Black
        Me.History_Image_Button.BackgroundImage = My.Resources.Resources.Shortcut_Form_Folder_32
        Me.History_Image_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.History_Image_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.History_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Image_Button.Name = "History_Image_Button"
        Me.History_Image_Button.Size = New System.Drawing.Size(30, 30)
        Me.History_Image_Button.TabIndex = 11
        Me.History_Image_Button.TabStop = False
        Me.History_Image_Button.UseVisualStyleBackColor = False
        '
        'History_Manu_Title_Button
        '
        Me.History_Manu_Title_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Manu_Title_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Manu_Title_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Manu_Title_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Manu_Title_Button.ForeColor = System.Drawing.Color.White
        Me.History_Manu_Title_Button.Location = New System.Drawing.Point(30, 0)
        Me.History_Manu_Title_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Manu_Title_Button.Name = "History_Manu_Title_Button"
        Me.History_Manu_Title_Button.Size = New System.Drawing.Size(90, 30)
        Me.History_Manu_Title_Button.TabIndex = 12
        Me.History_Manu_Title_Button.Text = "アクセス履歴"
        Me.History_Manu_Title_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Term_Button
        '
        Me.History_Menu_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Term_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Menu_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Term_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Term_Button.Location = New System.Drawing.Point(876, 0)
        Me.History_Menu_Term_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Term_Button.Name = "History_Menu_Term_Button"
        Me.History_Menu_Term_Button.Size = New System.Drawing.Size(58, 30)
        Me.History_Menu_Term_Button.TabIndex = 14
        Me.History_Menu_Term_Button.Text = "閉じる"
        Me.History_Menu_Term_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Page_Panel
        '
        Me.History_Menu_Page_Panel.Controls.Add(Me.History_Menu_DOWN_Button)
        Me.History_Menu_Page_Panel.Controls.Add(Me.History_Menu_UP_Button)
        Me.History_Menu_Page_Panel.Controls.Add(Me.History_Menu_Page_Button)
        Me.History_Menu_Page_Panel.Controls.Add(Me.History_Menu_Save_Button)
        Me.History_Menu_Page_Panel.Controls.Add(Me.History_Menu_Index_Button)
        Me.History_Menu_Page_Panel.Dock = System.Windows.Forms.DockStyle.Right
        Me.History_Menu_Page_Panel.Location = New System.Drawing.Point(582, 0)
        Me.History_Menu_Page_Panel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Page_Panel.Name = "History_Menu_Page_Panel"
        Me.History_Menu_Page_Panel.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.History_Menu_Page_Panel.Size = New System.Drawing.Size(294, 30)
        Me.History_Menu_Page_Panel.TabIndex = 15
        '
        'History_Menu_DOWN_Button
        '
        Me.History_Menu_DOWN_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_DOWN_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_DOWN_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_DOWN_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_DOWN_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_DOWN_Button.Location = New System.Drawing.Point(235, 0)
        Me.History_Menu_DOWN_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_DOWN_Button.Name = "History_Menu_DOWN_Button"
        Me.History_Menu_DOWN_Button.Size = New System.Drawing.Size(58, 30)
        Me.History_Menu_DOWN_Button.TabIndex = 7
        Me.History_Menu_DOWN_Button.Text = "下頁"
        Me.History_Menu_DOWN_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_UP_Button
        '
        Me.History_Menu_UP_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_UP_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_UP_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_UP_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_UP_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_UP_Button.Location = New System.Drawing.Point(177, 0)
        Me.History_Menu_UP_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_UP_Button.Name = "History_Menu_UP_Button"
        Me.History_Menu_UP_Button.Size = New System.Drawing.Size(58, 30)
        Me.History_Menu_UP_Button.TabIndex = 6
        Me.History_Menu_UP_Button.Text = "上頁"
        Me.History_Menu_UP_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Page_Button
        '
        Me.History_Menu_Page_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Page_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_Page_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Page_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Page_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Page_Button.Location = New System.Drawing.Point(119, 0)
        Me.History_Menu_Page_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Page_Button.Name = "History_Menu_Page_Button"
        Me.History_Menu_Page_Button.Size = New System.Drawing.Size(58, 30)
        Me.History_Menu_Page_Button.TabIndex = 5
        Me.History_Menu_Page_Button.Text = "ページ"
        Me.History_Menu_Page_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Save_Button
        '
        Me.History_Menu_Save_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Save_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_Save_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Save_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Save_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Save_Button.Location = New System.Drawing.Point(61, 0)
        Me.History_Menu_Save_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Save_Button.Name = "History_Menu_Save_Button"
        Me.History_Menu_Save_Button.Size = New System.Drawing.Size(58, 30)
        Me.History_Menu_Save_Button.TabIndex = 8
        Me.History_Menu_Save_Button.Text = "保存"
        Me.History_Menu_Save_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Index_Button
        '
        Me.History_Menu_Index_Button.BackColor = System.Drawing.Color.Gray
        Me.History_Menu_Index_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_Index_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Index_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.History_Menu_Index_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Index_Button.Location = New System.Drawing.Point(3, 0)
        Me.History_Menu_Index_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.History_Menu_Index_Button.Name = "History_Menu_Index_Button"
        Me.History_Menu_Index_Button.Size = New System.Drawing.Size(58, 30)
        Me.History_Menu_Index_Button.TabIndex = 10
        Me.History_Menu_Index_Button.Text = "非表示"
        Me.History_Menu_Index_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Timer
        '
        '
        'History_Menu_Msg_Button
        '
        Me.History_Menu_Msg_Button.BackColor = System.Drawing.Color.Black
        Me.History_Menu_Msg_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.History_Menu_Msg_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.History_Menu_Msg_Button.ForeColor = System.Drawing.Color.White
        Me.History_Menu_Msg_Button.Location = New System.Drawing.Point(120, 0)
        Me.History_Menu_Msg_Button.Name = "History_Menu_Msg_Button"
        Me.History_Menu_Msg_Button.Size = New System.Drawing.Size(140, 30)
        Me.History_Menu_Msg_Button.TabIndex = 16
        Me.History_Menu_Msg_Button.Text = "≪ファイルの展開中≫"
        Me.History_Menu_Msg_Button.UseVisualStyleBackColor = False
        '
        'History_Menu_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(934, 30)
        Me.Controls.Add(Me.History_Menu_File_Panel)
        Me.Controls.Add(Me.History_Menu_Msg_Button)
        Me.Controls.Add(Me.History_Menu_Page_Panel)
        Me.Controls.Add(Me.History_Manu_Title_Button)
        Me.Controls.Add(Me.History_Image_Button)
        Me.Controls.Add(Me.History_Menu_Term_Button)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "History_Menu_Form"
        Me.Text = "Access_History"
        Me.History_Menu_File_Panel.ResumeLayout(False)
        Me.History_Menu_Page_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' The ImageLists, tray icon and timer are created with Me.components, so they are released
    ''' through components.Dispose above.
    ''' </summary>
    Friend WithEvents History_Menu_File_Panel As Panel
    ''' <summary>
    ''' Has no ImageStream, so it starts empty; images added later are scaled to 32x32.
    ''' </summary>
    Public WithEvents History_Prog_ImageList As ImageList
    ''' <summary>
    ''' Keys are out of numeric order: index 0 holds "6.png" and index 6 holds "0.png", so lookup by
    ''' key and lookup by index give different images.
    ''' </summary>
    Friend WithEvents History_Folder_ImageList As ImageList
    ''' <summary>
    ''' Indices 0–25 hold A–Z in order, so a letter's index is its offset from "A", e.g. "C" gives
    ''' 2.
    ''' </summary>
    Public WithEvents History_ABC_ImageList As ImageList
    Friend WithEvents History_Control_ImageList As ImageList
    ''' <summary>
    ''' Visible is set during construction, so the tray icon appears before the form is shown.
    ''' </summary>
    Friend WithEvents History_NotifyIcon As NotifyIcon
    Friend WithEvents History_Image_Button As Button
    Friend WithEvents History_Manu_Title_Button As Button
    Friend WithEvents History_Menu_Term_Button As Button
    Friend WithEvents History_Menu_Page_Panel As Panel
    Friend WithEvents History_Menu_DOWN_Button As Button
    Friend WithEvents History_Menu_UP_Button As Button
    Friend WithEvents History_Menu_Page_Button As Button
    Friend WithEvents History_Menu_Folder_ComboBox As ComboBox
    Friend WithEvents History_Menu_Save_Button As Button
    Friend WithEvents History_Menu_Index_Button As Button
    ''' <summary>
    ''' No Interval or Enabled is set, so the timer stays stopped at the default 100 ms until code
    ''' starts it.
    ''' </summary>
    Friend WithEvents History_Menu_Timer As System.Windows.Forms.Timer
    Friend WithEvents History_Menu_Msg_Button As Button
End Class
