<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form22
    Inherits Form8

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Form22
        '
        Me.Name = "Form22"
        Me.Text = "単品料理の検索"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
