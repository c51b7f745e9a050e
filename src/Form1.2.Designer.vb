Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents 商品一覧原価のみToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 検索ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 検索ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品検索KToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 原材料検索RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox6 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox5 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents 商品の分野BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 原材料の分野FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品の分野BToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 原材料の分野MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ライセンス登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自家製原材料の登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自家製原材料の修正削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents メニューの計算値を出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自家製原材料の修正削除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自家製原材料の削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 登録データのエクスポートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 登録データインポートToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents バージョン更新ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 削除原材料使用メニューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 削除原材料使用自家原ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自家製原材料一覧ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 使用マニュアルMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ライセンス購入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単品料理の登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単品料理の修正削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListBox7 As System.Windows.Forms.ListBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ListBox9 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 単品料理の修正削除ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単品料理の削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 単品料理の分野ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
