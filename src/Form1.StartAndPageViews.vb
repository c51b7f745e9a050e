' Handles Form1's start-up, view-mode menus and component cleanup. Each view-mode click checks one
' item of its group, unchecks the others, then calls that group's list selection handler directly
' so the current selection is processed again. Load restores the saved checks and builds the start
' screen with ShikiGamen, and Shown runs the start-up checks. The maker-info item pads the
' "<>"-separated Config4 string to three fields and copies them into Form29.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.ComTypes
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Text.RegularExpressions


Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private Sub 製造者情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 製造者情報ToolStripMenuItem.Click
        Try
            ' Config4 is read here before it is padded and split below.
            ConfigData_Read()
            ' Padding keeps Split from returning fewer than three parts: "" becomes "<><><>",
            ' "A<>" becomes "A<><><>" and "A<>B<>" becomes "A<>B<><>", each splitting into four
            ' parts of which three are used. A value with no "<>" matches none of these cases, so
            ' indexing Config4A(1) raises an exception that the Catch reports.
            If Config4 = "" Then
                Config4 = "<><><>"
            ElseIf Regex.IsMatch(Config4, "^([^<>]*<>)$") Then
                Config4 = Regex.Replace(Config4, "^([^<>]*<>)$", "$1<><>")
            ElseIf Regex.IsMatch(Config4, "^([^<>]*<>[^<>]*<>)$") Then
                Config4 = Regex.Replace(Config4, "^([^<>]*<>[^<>]*<>)$", "$1<>")
            End If
            Dim Config4A() As String = Split(Config4, "<>")
            Form29.Show()
            Form29.TextBox1.Text = Config4A(0)
            Form29.TextBox2.Text = Config4A(1)
            Form29.TextBox3.Text = Config4A(2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The three handlers for the home-made ingredient group differ only in which item they check,
    ''' so exactly one item stays checked before ListBox2's selection is handled again.
    ''' </summary>
    Private Sub 自家製原材料データToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料データToolStripMenuItem.Click
        Try
            自家製原材料データToolStripMenuItem.Checked = True
            原価の内訳ToolStripMenuItem.Checked = False
            栄養の内訳ToolStripMenuItem1.Checked = False

            ListBox2_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 原価の内訳ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原価の内訳ToolStripMenuItem.Click
        Try
            自家製原材料データToolStripMenuItem.Checked = False
            原価の内訳ToolStripMenuItem.Checked = True
            栄養の内訳ToolStripMenuItem1.Checked = False

            ListBox2_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 栄養の内訳ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 栄養の内訳ToolStripMenuItem1.Click
        Try
            自家製原材料データToolStripMenuItem.Checked = False
            原価の内訳ToolStripMenuItem.Checked = False
            栄養の内訳ToolStripMenuItem1.Checked = True

            ListBox2_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the single-dish group, re-running ListBox7's selection handling.
    ''' </summary>
    Private Sub 単品料理データToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 単品料理データToolStripMenuItem.Click
        Try
            単品料理データToolStripMenuItem.Checked = True
            原価の内訳ToolStripMenuItem1.Checked = False
            栄養の内訳ToolStripMenuItem2.Checked = False

            ListBox7_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 原価の内訳ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 原価の内訳ToolStripMenuItem1.Click
        Try
            単品料理データToolStripMenuItem.Checked = False
            原価の内訳ToolStripMenuItem1.Checked = True
            栄養の内訳ToolStripMenuItem2.Checked = False

            ListBox7_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 栄養の内訳ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles 栄養の内訳ToolStripMenuItem2.Click
        Try
            単品料理データToolStripMenuItem.Checked = False
            原価の内訳ToolStripMenuItem1.Checked = False
            栄養の内訳ToolStripMenuItem2.Checked = True

            ListBox7_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 起動時: 一覧表の範囲を最初の範囲にし、Form1_Closing が WhichItemPageFile に保存した表示
    ''' (メニュー・自家製原材料・単品料理の順に "page1,page3,page2," など) のチェックを戻して、初期画面にします。
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Starts the list range at its first entry before any saved state is applied.
            ComboBox4.SelectedIndex = 0
            If My.Computer.FileSystem.FileExists(WhichItemPageFile) Then
                FileOpen(1, WhichItemPageFile, OpenMode.Input)
                ' For a line "page1,page3,page2," this checks the first item of the menu group,
                ' the third of the home-made group and the second of the single-dish group. The
                ' trailing comma adds an empty fourth field, which is ignored.
                Dim pagedata() As String = Split(LineInput(1), ",")
                Dim Hyouji()() As ToolStripMenuItem = {
                    New ToolStripMenuItem() {レシピ原価栄養ToolStripMenuItem, レシピ原価栄養ToolStripMenuItem1, 食品表示ラベルToolStripMenuItem, 栄養の内訳ToolStripMenuItem},
                    New ToolStripMenuItem() {自家製原材料データToolStripMenuItem, 原価の内訳ToolStripMenuItem, 栄養の内訳ToolStripMenuItem1},
                    New ToolStripMenuItem() {単品料理データToolStripMenuItem, 原価の内訳ToolStripMenuItem1, 栄養の内訳ToolStripMenuItem2}}
                For i As Integer = 0 To 2
                    For j As Integer = 0 To Hyouji(i).Length - 1
                        ' Each item is set from the comparison, so a saved value such as "page5"
                        ' leaves every item in that group unchecked. A line with fewer than three
                        ' fields raises an exception that the Catch reports.
                        Hyouji(i)(j).Checked = (pagedata(i) = "page" & (j + 1))
                    Next
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on every path so file number 1 is released even if reading fails partway.
            FileClose(1)
        End Try
        ' Sits outside the Try so the start screen is built even when the saved pages could not be
        ' restored.
        ShikiGamen()
    End Sub

    ''' <summary>
    ''' 起動時の確認 (ライセンス・使用許諾・税設定)。一度に一つの画面だけを開きます。
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Kyodaku_Kakunin()
    End Sub

    ''' <summary>
    ''' The button and the start-screen menu item share this handler, so both rebuild the same
    ''' screen.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click, スタート画面RToolStripMenuItem.Click
        ShikiGamen()
    End Sub

    Private Sub MenuItem3_Click(sender As Object, e As EventArgs) Handles MenuItem3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' メニューから開いたときは、登録せずに閉じてもプログラムを終わらないように TextBox2 を "done" にします。
    ''' </summary>
    Private Sub ライセンス登録ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ライセンス登録ToolStripMenuItem.Click
        LicenceSend.Show()
        LicenceSend.TextBox2.Text = "done"
        LicenceSend.Activate()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call, not during
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
