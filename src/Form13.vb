' Declares a Windows Forms window class marked with the attribute the Visual Basic designer uses
' for its generated code. The class holds its controls and some private per-form values as fields.
' Each control is declared WithEvents, so any method that names one in a Handles clause is wired
' to that control's events automatically.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This container field is never assigned here, so it stays Nothing until code elsewhere in the
    ''' class sets it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Assigning a new control to a WithEvents field moves any Handles-bound handlers from the old
    ''' instance to the new one, so replacing a control keeps its event wiring.
    ''' </summary>
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents TextBox56 As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox20 As TextBox
    ''' <summary>
    ''' Each group, numbered 16 to 20, has two buttons, a HaigoKind text box, another text box and a
    ''' combo box. Renumbering one member without the others breaks that pattern.
    ''' </summary>
    Friend WithEvents Button21 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents HaigoKind16 As TextBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents Button23 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents HaigoKind17 As TextBox
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents ComboBox17 As ComboBox
    Friend WithEvents Button25 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents HaigoKind18 As TextBox
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents ComboBox18 As ComboBox
    Friend WithEvents Button27 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents HaigoKind19 As TextBox
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents ComboBox19 As ComboBox
    Friend WithEvents Button29 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents HaigoKind20 As TextBox
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents ComboBox20 As ComboBox
    ''' <summary>
    ''' These five tree views use the same 16 to 20 numbering as the control groups above.
    ''' </summary>
    Friend WithEvents TreeView16 As TreeView
    Friend WithEvents TreeView17 As TreeView
    Friend WithEvents TreeView18 As TreeView
    Friend WithEvents TreeView19 As TreeView
    Friend WithEvents TreeView20 As TreeView
    Friend WithEvents Label19 As Label

    ''' <summary>
    ''' A class-level Dim is Private, and its value persists for the life of each form instance. The
    ''' strings start as Nothing, and the numeric fields start at zero.
    ''' </summary>
    Dim StrBuff As String
    Dim StrBuff2 As String
    Dim IncaseDelledButSomething As Integer
    Dim IncaseDelledButSomething2 As Integer
    Dim PreIngCheck As Integer
    Dim IngStrBuff As String
    Dim Genka1 As Double
    Dim Write_ID2 As String
    Dim PreStrBuff As String
    Dim ID As String
    Dim ID2 As String
    Dim GGG As String
    Dim Atta As String
    Dim Haigo As String
    Dim Haigo2 As String
    Dim PERORG As String
End Class
