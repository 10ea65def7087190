' Declares the main window's controls as fields and builds them through the constructor. The
' constructor turns on double buffering and then calls InitializeComponent, which creates the
' controls and assigns them to these fields. All of the controls are held in Friend WithEvents
' fields, so Handles clauses bind to whichever object a field currently holds, and any code in the
' same assembly can reach them.
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Linq.Expressions
Imports System.Security.Cryptography
Imports Syncfusion.Windows.Forms.Tools
Imports System.Runtime.ConstrainedExecution
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new object to a WithEvents field unhooks Handles-bound handlers from the old
    ''' object and hooks them to the new one, so swapping a menu item at run time keeps its click
    ''' handler.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuitemExit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The file and folder dialogs are kept as fields, so each one is created once and can be shown
    ''' again with its last settings, such as a chosen folder.
    ''' </summary>
    Friend WithEvents OpenFileDialogIRE As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetEverQuestFolderLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialogSetEQFolder As System.Windows.Forms.OpenFileDialog
    Friend WithEvents EQFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetupHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddEditCharactersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControlInventory As System.Windows.Forms.TabControl
    Friend WithEvents C1TabPage As System.Windows.Forms.TabPage
    Friend WithEvents TabControlCharacter1 As System.Windows.Forms.TabControl
    Friend WithEvents C1RawInvTabPage As System.Windows.Forms.TabPage
    Friend WithEvents C1WornTabPage As System.Windows.Forms.TabPage
    Friend WithEvents AllItemsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' The field has the same name as its typed DataSet class, and inside this class the member
    ''' name hides the type. That is why the type is written with its full namespace here.
    ''' </summary>
    Friend WithEvents DataSet1 As EverQuest_Inventory_Report.DataSet1
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents C1RawRETabPage As System.Windows.Forms.TabPage
    Friend WithEvents ReloadoutputFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The grids are bound and filled elsewhere in the form, so changing these declarations breaks
    ''' every handler or method that names them.
    ''' </summary>
    Friend WithEvents DataGridViewAllItems As System.Windows.Forms.DataGridView
    Friend WithEvents LicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WornDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents iniFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' The search box and its button are separate fields, so search code reads the text from
    ''' TextBoxSearch when it reacts to ButtonSearch.
    ''' </summary>
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The fourteen character buttons are fixed, separately named fields rather than a collection,
    ''' so adding a character slot means declaring a new field and adding it to the toolbar.
    ''' </summary>
    Friend WithEvents ToolStripButtonCharacter1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStripButtonCharacter2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCharacter14 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' The class carries the DesignerGenerated attribute, so this constructor must keep calling
    ''' InitializeComponent; without that call every control field stays Nothing and the first
    ''' handler that touches one throws.
    ''' </summary>
    Public Sub New()
        ' Form.DoubleBuffered makes only the form's own surface paint through an off-screen buffer
        ' to reduce flicker. Child controls such as the grids keep their own buffering settings.
        DoubleBuffered = True
        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
