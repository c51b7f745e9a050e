' Declares Form12's fields: the controls laid out by the Windows Forms designer and the private
' working values that the form's methods share. Each control is declared WithEvents, so any Form12
' method with a Handles clause naming one is attached to its events, and assigning a new control
' to a field moves those handlers to it. Controls are Friend, so other code in the same assembly
' can reach them directly. The working values are class-level Dim, which makes them private to
' Form12. They start at Nothing or zero and keep whatever a method leaves in them for the life of
' the form instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' HaigoKind1 to HaigoKind8 are plain text boxes listed in descending order. The numbers in the
    ''' names carry no meaning in these declarations beyond telling the fields apart.
    ''' </summary>
    Friend WithEvents HaigoKind8 As System.Windows.Forms.TextBox
    Friend WithEvents HaigoKind7 As System.Windows.Forms.TextBox
    Friend WithEvents HaigoKind6 As System.Windows.Forms.TextBox
    Friend WithEvents HaigoKind5 As System.Windows.Forms.TextBox
    Friend WithEvents HaigoKind4 As System.Windows.Forms.TextBox
    Friend WithEvents HaigoKind3 As System.Windows.Forms.TextBox
    Friend WithEvents HaigoKind2 As System.Windows.Forms.TextBox
    Friend WithEvents HaigoKind1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The buttons are declared with no handlers here. Whatever a click does comes from Handles
    ''' clauses or AddHandler calls in the rest of the class.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is the only picture box on the form.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' ComboBox1 to ComboBox15 come first. ComboBox16 to ComboBox20 are declared further down, each
    ''' beside the HaigoKind text box with the same number.
    ''' </summary>
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox50 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two list boxes are numbered 2 and 3. No ListBox1 field exists in this class, so code
    ''' cannot refer to one.
    ''' </summary>
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    ''' <summary>
    ''' From 16 to 20 the fields come in repeating groups. Each group is a HaigoKind text box, a
    ''' TextBox, a ComboBox and one or two buttons. The numbers of these groups match TreeView16 to
    ''' TreeView20 below.
    ''' </summary>
    Friend WithEvents HaigoKind16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents HaigoKind17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents HaigoKind18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents HaigoKind19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents HaigoKind20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents Button30 As System.Windows.Forms.Button
    ''' <summary>
    ''' Five tree views are declared, numbered 16 to 20 to match the groups above.
    ''' </summary>
    Friend WithEvents TreeView16 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView17 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView18 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView19 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView20 As System.Windows.Forms.TreeView
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' These string buffers start as Nothing. Any method that reads one before another method
    ''' assigns it sees Nothing rather than text.
    ''' </summary>
    Dim StrBuff As String
    Dim StrBuff2 As String
    Dim ID2 As String
    Dim Haigo As String
    Dim Haigo2 As String
    Dim PERORG As String
    Dim IngStrBuff As String
    Dim ID As String
    ''' <summary>
    ''' These five Double fields start at 0.0 and are not reset between calls by anything shown
    ''' here. A value a method adds to one remains until some code assigns it again.
    ''' </summary>
    Dim Genka2PlusFill As Double
    Dim Calory2PlusFill As Double
    Dim Fat2PlusFill As Double
    Dim Seni2PlusFill As Double
    Dim Shio2PlusFill As Double
    ''' <summary>
    ''' Both Integer fields start at 0 when the form is created.
    ''' </summary>
    Dim IncaseDelledButSomething As Integer
    Dim IncaseDelledButSomething2 As Integer
    ''' <summary>
    ''' As an Integer this field can hold only a numeric ID. It reads 0 until some method first
    ''' assigns it.
    ''' </summary>
    Dim PreIngCheck As Integer 'クリアを押す三秒前に調べていた商品のIDを見ておく

    ''' <summary>
    ''' This is the text counterpart to the numeric ID field above. Like the other strings it starts
    ''' as Nothing.
    ''' </summary>
    Dim Write_ID2 As String         '文字列ID用
End Class
