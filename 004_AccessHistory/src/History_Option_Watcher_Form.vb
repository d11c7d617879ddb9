' Designer-side part of a Windows Forms window. It holds the form's control fields: a folder-icon
' button, a group box and six colour-named background radio buttons. It also holds date and time
' fields, and it releases its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class History_Option_Watcher_Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose call, where disposing is True,
            ' and only when at least one component created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base disposal still runs even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents History_Option_Folder_Icon_Button As Button
    Friend WithEvents GroupBox15 As GroupBox
    Friend WithEvents History_Option_Back_RadioButton_118_SlateGray As RadioButton
    Friend WithEvents History_Option_Back_RadioButton_101_Peru As RadioButton
    Friend WithEvents History_Option_Back_RadioButton_88_Navy As RadioButton
    Friend WithEvents History_Option_Back_RadioButton_49_Indigo As RadioButton
    Friend WithEvents History_Option_Back_RadioButton_40_DimGray As RadioButton
    Friend WithEvents History_Option_Back_RadioButton_7_Black As RadioButton

    '/// History_Dataタイマー Timer 1変数 /////////////////////////////////////////////////////
    Dim ptTime As Date      '経過時間格納用変数
    Dim psYYYY As String    '年
    Dim psMM As String      '月
    Dim psDD As String      '日
    Dim psTime_HH As String '時
    Dim psTime_MM As String '分
    Dim psTime_SS As String '秒

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

    End Sub

End Class
