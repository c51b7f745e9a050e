<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form21
    Inherits Form15

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Form21
        '
        Me.Name = "Form21"
        Me.Text = "原材料・自家製原材料の検索(単品料理の修正・削除)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
