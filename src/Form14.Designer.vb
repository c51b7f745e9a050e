<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form14
    Inherits Form15

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Form14
        '
        Me.Name = "Form14"
        Me.Text = "原材料の検索(自家製原材料の修正・削除)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
