<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AllItemsFilterForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckedListBoxCharFilter = New System.Windows.Forms.CheckedListBox()
        Me.CheckBoxInventoryFilter = New System.Windows.Forms.CheckBox()
        Me.CheckBoxREFilter = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSharedBank = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDragonsHoard = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTradeskillDepot = New System.Windows.Forms.CheckBox()
        Me.ButtonApplyFilter = New System.Windows.Forms.Button()
        Me.ButtonCancelFilter = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckedListBoxCharFilter
        '
        Me.CheckedListBoxCharFilter.CheckOnClick = True
        Me.CheckedListBoxCharFilter.Location = New System.Drawing.Point(12, 12)
        Me.CheckedListBoxCharFilter.Name = "CheckedListBoxCharFilter"
        Me.CheckedListBoxCharFilter.Size = New System.Drawing.Size(220, 214)
        Me.CheckedListBoxCharFilter.TabIndex = 0
        '
        'CheckBoxInventoryFilter
        '
        Me.CheckBoxInventoryFilter.Location = New System.Drawing.Point(250, 12)
        Me.CheckBoxInventoryFilter.Name = "CheckBoxInventoryFilter"
        Me.CheckBoxInventoryFilter.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxInventoryFilter.TabIndex = 1
        Me.CheckBoxInventoryFilter.Text = "Inventory"
        '
        'CheckBoxREFilter
        '
        Me.CheckBoxREFilter.Location = New System.Drawing.Point(250, 42)
        Me.CheckBoxREFilter.Name = "CheckBoxREFilter"
        Me.CheckBoxREFilter.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxREFilter.TabIndex = 2
        Me.CheckBoxREFilter.Text = "Real Estate"
        '
        'CheckBoxSharedBank
        '
        Me.CheckBoxSharedBank.Location = New System.Drawing.Point(250, 72)
        Me.CheckBoxSharedBank.Name = "CheckBoxSharedBank"
        Me.CheckBoxSharedBank.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxSharedBank.TabIndex = 3
        Me.CheckBoxSharedBank.Text = "Shared Bank"
        '
        'CheckBoxDragonsHoard
        '
        Me.CheckBoxDragonsHoard.Location = New System.Drawing.Point(250, 102)
        Me.CheckBoxDragonsHoard.Name = "CheckBoxDragonsHoard"
        Me.CheckBoxDragonsHoard.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxDragonsHoard.TabIndex = 4
        Me.CheckBoxDragonsHoard.Text = "Dragon's Hoard"
        '
        'CheckBoxTradeskillDepot
        '
        Me.CheckBoxTradeskillDepot.Location = New System.Drawing.Point(250, 132)
        Me.CheckBoxTradeskillDepot.Name = "CheckBoxTradeskillDepot"
        Me.CheckBoxTradeskillDepot.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxTradeskillDepot.TabIndex = 5
        Me.CheckBoxTradeskillDepot.Text = "Tradeskill Depot"
        '
        'ButtonApplyFilter
        '
        Me.ButtonApplyFilter.Location = New System.Drawing.Point(250, 200)
        Me.ButtonApplyFilter.Name = "ButtonApplyFilter"
        Me.ButtonApplyFilter.Size = New System.Drawing.Size(75, 25)
        Me.ButtonApplyFilter.TabIndex = 6
        Me.ButtonApplyFilter.Text = "Filter"
        '
        'ButtonCancelFilter
        '
        Me.ButtonCancelFilter.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancelFilter.Location = New System.Drawing.Point(331, 200)
        Me.ButtonCancelFilter.Name = "ButtonCancelFilter"
        Me.ButtonCancelFilter.Size = New System.Drawing.Size(75, 25)
        Me.ButtonCancelFilter.TabIndex = 7
        Me.ButtonCancelFilter.Text = "Cancel"
        '
        'AllItemsFilterForm
        '
        Me.AcceptButton = Me.ButtonApplyFilter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancelFilter
        Me.ClientSize = New System.Drawing.Size(418, 238)
        Me.Controls.Add(Me.CheckedListBoxCharFilter)
        Me.Controls.Add(Me.CheckBoxInventoryFilter)
        Me.Controls.Add(Me.CheckBoxREFilter)
        Me.Controls.Add(Me.CheckBoxSharedBank)
        Me.Controls.Add(Me.CheckBoxDragonsHoard)
        Me.Controls.Add(Me.CheckBoxTradeskillDepot)
        Me.Controls.Add(Me.ButtonApplyFilter)
        Me.Controls.Add(Me.ButtonCancelFilter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AllItemsFilterForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filter by character and storage"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckedListBoxCharFilter As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckBoxInventoryFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxREFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSharedBank As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDragonsHoard As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTradeskillDepot As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonApplyFilter As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelFilter As System.Windows.Forms.Button
End Class
