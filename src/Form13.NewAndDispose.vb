' Builds the form's designer controls on construction and, on disposal, frees its component
' container before the base form cleans up; it also holds per-instance integer flags and a string
' field.
Imports System.ComponentModel


Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    Dim IngCheck As Integer = 0
    Dim IngPriceCheck As Integer = 0
    Dim IngCaloryCheck As Integer = 0
    Dim IngFatCheck As Integer = 0
    Dim IngSeniCheck As Integer = 0
    Dim IngShioCheck As Integer = 0
    Dim IngTanpakuCheck As Integer = 0
    Dim IngTansuiCheck As Integer = 0
    Dim IngYobi1Check As Integer = 0
    Dim IngYobi2Check As Integer = 0
    Dim IngYobi3Check As Integer = 0
    Dim HaigoShow As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped during finalization or when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base cleanup happens even if freeing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

End Class
