' Declares a Windows Forms form that holds six list boxes and a label as event-capable control
' references, plus private string, integer and double fields that keep state for as long as the
' form instance lives.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form19
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents ListBox9 As ListBox
    Friend WithEvents ListBox8 As ListBox
    Friend WithEvents ListBox7 As ListBox
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents Label20 As Label

    ''' <summary>
    ''' Dim at class level makes these fields Private; strings start as Nothing and numeric fields
    ''' as zero.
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
