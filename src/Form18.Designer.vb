<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form18
    Inherits Form19

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Button38
        '
        Me.Button38.Text = "登録(&S)"
        '
        'Form18
        '
        Me.Name = "Form18"
        Me.Text = "単品料理の登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
