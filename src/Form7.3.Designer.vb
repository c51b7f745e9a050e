Partial Class Form7
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents TextBox62 As TextBox
    Friend WithEvents TextBox59 As TextBox
    Friend WithEvents TextBox60 As TextBox
    Friend WithEvents TextBox61 As TextBox
    Friend WithEvents TextBox58 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents TextBox63 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents TextBox64 As TextBox
    Friend WithEvents ListBox12 As ListBox
    Friend WithEvents ListBox11 As ListBox
    Friend WithEvents ListBox10 As ListBox
    Friend WithEvents ListBox9 As ListBox
    Friend WithEvents ListBox8 As ListBox
    Friend WithEvents ListBox7 As ListBox
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents Label12 As Label
End Class
