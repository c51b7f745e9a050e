<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits Form8

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Form4
        '
        Me.Name = "Form4"
        Me.Text = "メニューの検索"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
