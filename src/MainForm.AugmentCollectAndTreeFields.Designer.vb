Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ColumnSlot3Augmentation As DataGridViewTextBoxColumn
    Friend WithEvents ColumnSlot4ID As DataGridViewTextBoxColumn
    Friend WithEvents C1Aug4LucyLink As DataGridViewButtonColumn
    Friend WithEvents C1Aug4MageloLink As DataGridViewButtonColumn
    Friend WithEvents ColumnSlot5Augmentation As DataGridViewTextBoxColumn
    Friend WithEvents ColumnSlot5ID As DataGridViewTextBoxColumn
    Friend WithEvents C1Aug5LucyLink As DataGridViewButtonColumn
    Friend WithEvents C1Aug5MageloLink As DataGridViewButtonColumn
    Friend WithEvents ColumnSlot6Augmentation As DataGridViewTextBoxColumn
    Friend WithEvents ColumnSlot6ID As DataGridViewTextBoxColumn
    Friend WithEvents C1Aug6LucyLink As DataGridViewButtonColumn
    Friend WithEvents C1Aug6MageloLink As DataGridViewButtonColumn
    Friend WithEvents CollectTabPage As TabPage
    Friend WithEvents CollectDataGridView As DataGridView
    Friend WithEvents Expansion As DataGridViewTextBoxColumn
    Friend WithEvents CollectionSet As DataGridViewTextBoxColumn
    Friend WithEvents Collectable As DataGridViewTextBoxColumn
    Friend WithEvents CollectButton As Button
    Friend WithEvents AchTreeViewAdv As Syncfusion.Windows.Forms.Tools.TreeViewAdv
End Class
