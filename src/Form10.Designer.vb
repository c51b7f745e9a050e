<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form10
    Inherits Form15

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Form10
        '
        Me.Name = "Form10"
        Me.Text = "原材料・自家製原材料・単品料理の検索(メニューの修正・削除)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
