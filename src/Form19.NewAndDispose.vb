' Windows Forms form whose constructor builds its controls through InitializeComponent and whose
' Dispose releases the designer's components; it also declares a set of integer fields that start
' at 0 and a string field that starts empty.
Partial Public Class Form19
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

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
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form's cleanup still runs even when disposing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
