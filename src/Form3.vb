' Declares the controls of the designer-generated partial Form3 class (eight tree views, twenty
' buttons, list boxes, combo boxes, labels and text boxes) together with the form's private string
' and Decimal working fields. Every control field is Friend and WithEvents, so any code in the
' same assembly can reach it and Handles clauses can bind to its events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents ties any Handles clause naming these fields to whichever control instance the
    ''' field currently holds. Assigning a new control to the field unhooks those handlers from the
    ''' old control and attaches them to the new one. Setting the field to Nothing leaves the
    ''' handlers unattached.
    ''' </summary>
    Friend WithEvents TreeView13 As TreeView
    Friend WithEvents TreeView14 As TreeView
    Friend WithEvents TreeView15 As TreeView
    Friend WithEvents TreeView16 As TreeView
    Friend WithEvents TreeView17 As TreeView
    Friend WithEvents TreeView18 As TreeView
    Friend WithEvents TreeView19 As TreeView
    Friend WithEvents TreeView20 As TreeView
    Friend WithEvents Button38 As Button
    Friend WithEvents Button39 As Button
    Friend WithEvents Button40 As Button
    Friend WithEvents Button41 As Button
    Friend WithEvents Button42 As Button
    Friend WithEvents Button43 As Button
    Friend WithEvents Button44 As Button
    Friend WithEvents Button45 As Button
    Friend WithEvents Button46 As Button
    Friend WithEvents Button47 As Button
    Friend WithEvents Button48 As Button
    Friend WithEvents Button49 As Button
    Friend WithEvents Button50 As Button
    Friend WithEvents Button51 As Button
    Friend WithEvents Button52 As Button
    Friend WithEvents Button53 As Button
    Friend WithEvents Button54 As Button
    Friend WithEvents Button55 As Button
    Friend WithEvents Button56 As Button
    Friend WithEvents Button57 As Button
    ''' <summary>
    ''' The list boxes, like the other controls here, are Nothing until something assigns them, so
    ''' touching one earlier throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ComboBox29 As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBox50 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents TextBox51 As TextBox
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents TextBox57 As TextBox
    Friend WithEvents TextBox56 As TextBox
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents TextBox54 As TextBox
    Friend WithEvents TextBox53 As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents TextBox59 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents TextBox58 As TextBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents ListBox7 As ListBox
    Friend WithEvents ListBox8 As ListBox
    Friend WithEvents ListBox9 As ListBox
    Friend WithEvents ListBox10 As ListBox
    Friend WithEvents ListBox11 As ListBox
    Friend WithEvents ListBox12 As ListBox
    Friend WithEvents Label12 As Label

    ''' <summary>
    ''' These string fields start as Nothing rather than as empty strings, so any read before the
    ''' first assignment must allow for Nothing.
    ''' </summary>
    Private StrBuff As String
    Private StrBuff2 As String
    Private ID2 As String
    Private Haigo As String
    Private Haigo2 As String
    Private PERORG As String
    ''' <summary>
    ''' Both Decimal fields start at 0. Decimal keeps base-10 fractions exact, so adding 0.1 ten
    ''' times gives exactly 1, where Double would drift.
    ''' </summary>
    Private HaigoGoukei As Decimal
    Private HaigoGoukeiPerItem As Decimal
End Class
