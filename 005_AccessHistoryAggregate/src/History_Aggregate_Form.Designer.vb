<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class History_Aggregate_Form
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(History_Aggregate_Form))
        History_Aggregate_Left_Panel = New Panel()
        History_Aggregate_Message_Button = New Button()
        History_Aggregate_Image_Button = New Button()
        History_Aggregate_NotifyIcon = New NotifyIcon(components)
        History_Aggregate_Menu_Timer = New Timer(components)
        History_Aggregate_Left_Panel.SuspendLayout()
        SuspendLayout()
        ' 
        ' History_Aggregate_Left_Panel
        ' 
        History_Aggregate_Left_Panel.BackColor = Color.DimGray
        History_Aggregate_Left_Panel.Controls.Add(History_Aggregate_Message_Button)
        History_Aggregate_Left_Panel.Controls.Add(History_Aggregate_Image_Button)
        History_Aggregate_Left_Panel.Dock = DockStyle.Fill
        History_Aggregate_Left_Panel.Location = New Point(0, 0)
        History_Aggregate_Left_Panel.Name = "History_Aggregate_Left_Panel"
        History_Aggregate_Left_Panel.Size = New Size(346, 34)
        History_Aggregate_Left_Panel.TabIndex = 0
        ' 
        ' History_Aggregate_Message_Button
        ' 
        History_Aggregate_Message_Button.BackColor = Color.Black
        History_Aggregate_Message_Button.Dock = DockStyle.Fill
        History_Aggregate_Message_Button.FlatStyle = FlatStyle.Popup
        History_Aggregate_Message_Button.Font = New Font("MS UI Gothic", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        History_Aggregate_Message_Button.ForeColor = Color.White
        History_Aggregate_Message_Button.Location = New Point(32, 0)
        History_Aggregate_Message_Button.Name = "History_Aggregate_Message_Button"
        History_Aggregate_Message_Button.Size = New Size(314, 34)
        History_Aggregate_Message_Button.TabIndex = 4
        History_Aggregate_Message_Button.Text = "【アクセス履歴月次集計】"
        History_Aggregate_Message_Button.TextAlign = ContentAlignment.MiddleLeft
        History_Aggregate_Message_Button.UseVisualStyleBackColor = False
        ' 
        ' History_Aggregate_Image_Button
        ' 
        History_Aggregate_Image_Button.BackColor = Color.Gray
        History_Aggregate_Image_Button.BackgroundImage = My.Resources.Resources.Access_Aggregate_32
        History_Aggregate_Image_Button.BackgroundImageLayout = ImageLayout.Zoom
        History_Aggregate_Image_Button.Dock = DockStyle.Left
        History_Aggregate_Image_Button.FlatStyle = FlatStyle.Popup
        History_Aggregate_Image_Button.Font = New Font("MS UI Gothic", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        History_Aggregate_Image_Button.ForeColor = Color.White
        History_Aggregate_Image_Button.Location = New Point(0, 0)
        History_Aggregate_Image_Button.Name = "History_Aggregate_Image_Button"
        History_Aggregate_Image_Button.Size = New Size(32, 34)
        History_Aggregate_Image_Button.TabIndex = 3
        History_Aggregate_Image_Button.UseVisualStyleBackColor = False
        ' 
        ' History_Aggregate_NotifyIcon
        ' 
        History_Aggregate_NotifyIcon.Icon = CType(resources.GetObject("History_Aggregate_NotifyIcon.Icon"), Icon)
        History_Aggregate_NotifyIcon.Text = "Access_History 月次集計"
        History_Aggregate_NotifyIcon.Visible = True
        ' 
        ' History_Aggregate_Form
        ' 
        BackColor = Color.Black
        ClientSize = New Size(346, 34)
        Controls.Add(History_Aggregate_Left_Panel)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        MinimizeBox = False
        Name = "History_Aggregate_Form"
        History_Aggregate_Left_Panel.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents History_Aggregate_Left_Panel As Panel
    Friend WithEvents History_Aggregate_Message_Button As Button
    Friend WithEvents History_Aggregate_Image_Button As Button
    Friend WithEvents History_Aggregate_NotifyIcon As NotifyIcon
    Friend WithEvents History_Aggregate_Menu_Timer As Timer
End Class
