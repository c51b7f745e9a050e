Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents 単品料理の検索ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 単品料理の分野PToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 単品料理の検索EToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents バックアップデータに復元ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 削除原材料自家製原材料使用単品料理ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 基本設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 税抜き税込みToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 単品料理一覧BToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 原材料ページToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 原材料データToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 自家製原材料ページToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 自家製原材料データToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 単品料理ページToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 単品料理データToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents メニューページToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents レシピ原価栄養ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents レシピ原価栄養ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 食品表示ラベルToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 栄養の内訳ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 製造者情報ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListBox11 As ListBox
    Friend WithEvents ListBox10 As ListBox
    Friend WithEvents 原価の内訳ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 栄養の内訳ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 原価の内訳ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 栄養の内訳ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents Label1 As Label
End Class
