' Runs the application by showing the default My.Forms instance of this form, and disposes the
' designer components before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class History_View_Form
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Main Form IO"

    <STAThread()>
    Public Shared Sub Main()
        Call Application.Run(My.Forms.History_View_Form)
    End Sub

#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer created none, and is only released on
            ' explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block ensures the base form is disposed even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
