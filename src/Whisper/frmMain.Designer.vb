Namespace Whisper
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.menuStrip = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportPasswordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ltvGroups = New System.Windows.Forms.ListView
        Me.colGroups = New System.Windows.Forms.ColumnHeader
        Me.cmsGroups = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PermissionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MoveAllPasswordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AddGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsGroups = New System.Windows.Forms.ToolStrip
        Me.btnAddGroup = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteGroup = New System.Windows.Forms.ToolStripButton
        Me.ltvPasswords = New System.Windows.Forms.ListView
        Me.colPassName = New System.Windows.Forms.ColumnHeader
        Me.colPassDescription = New System.Windows.Forms.ColumnHeader
        Me.colCreated = New System.Windows.Forms.ColumnHeader
        Me.colLastChanged = New System.Windows.Forms.ColumnHeader
        Me.tsPasswords = New System.Windows.Forms.ToolStrip
        Me.btnAddPassword = New System.Windows.Forms.ToolStripButton
        Me.btnDeletePasswords = New System.Windows.Forms.ToolStripButton
        Me.btnChangeGroups = New System.Windows.Forms.ToolStripButton
        Me.btnEdit = New System.Windows.Forms.ToolStripButton
        Me.btnSearch = New System.Windows.Forms.ToolStripButton
        Me.menuStrip.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.cmsGroups.SuspendLayout()
        Me.tsGroups.SuspendLayout()
        Me.tsPasswords.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuStrip
        '
        Me.menuStrip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.menuStrip.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip.Name = "menuStrip"
        Me.menuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.menuStrip.Size = New System.Drawing.Size(1007, 24)
        Me.menuStrip.TabIndex = 5
        Me.menuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ToolStripSeparator1, Me.ImportPasswordsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.OptionsToolStripMenuItem.Text = "Tools"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(139, 6)
        '
        'ImportPasswordsToolStripMenuItem
        '
        Me.ImportPasswordsToolStripMenuItem.Name = "ImportPasswordsToolStripMenuItem"
        Me.ImportPasswordsToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ImportPasswordsToolStripMenuItem.Text = "Import"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1007, 526)
        Me.Panel2.TabIndex = 7
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ltvGroups)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tsGroups)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ltvPasswords)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsPasswords)
        Me.SplitContainer1.Size = New System.Drawing.Size(1007, 526)
        Me.SplitContainer1.SplitterDistance = 222
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 2
        '
        'ltvGroups
        '
        Me.ltvGroups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colGroups})
        Me.ltvGroups.ContextMenuStrip = Me.cmsGroups
        Me.ltvGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ltvGroups.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltvGroups.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ltvGroups.HideSelection = False
        Me.ltvGroups.LabelWrap = False
        Me.ltvGroups.Location = New System.Drawing.Point(0, 25)
        Me.ltvGroups.Margin = New System.Windows.Forms.Padding(10)
        Me.ltvGroups.MultiSelect = False
        Me.ltvGroups.Name = "ltvGroups"
        Me.ltvGroups.ShowGroups = False
        Me.ltvGroups.Size = New System.Drawing.Size(222, 501)
        Me.ltvGroups.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ltvGroups.TabIndex = 3
        Me.ltvGroups.TileSize = New System.Drawing.Size(32, 32)
        Me.ltvGroups.UseCompatibleStateImageBehavior = False
        Me.ltvGroups.View = System.Windows.Forms.View.List
        '
        'colGroups
        '
        Me.colGroups.Text = "Groups"
        Me.colGroups.Width = 216
        '
        'cmsGroups
        '
        Me.cmsGroups.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsGroups.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameToolStripMenuItem, Me.PermissionsToolStripMenuItem1, Me.RemoveToolStripMenuItem, Me.ToolStripSeparator2, Me.MoveAllPasswordsToolStripMenuItem, Me.ToolStripSeparator3, Me.AddGroupToolStripMenuItem})
        Me.cmsGroups.Name = "cmsGroups"
        Me.cmsGroups.ShowImageMargin = False
        Me.cmsGroups.Size = New System.Drawing.Size(162, 126)
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'PermissionsToolStripMenuItem1
        '
        Me.PermissionsToolStripMenuItem1.Name = "PermissionsToolStripMenuItem1"
        Me.PermissionsToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.PermissionsToolStripMenuItem1.Text = "Permissions"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.RemoveToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(158, 6)
        '
        'MoveAllPasswordsToolStripMenuItem
        '
        Me.MoveAllPasswordsToolStripMenuItem.Name = "MoveAllPasswordsToolStripMenuItem"
        Me.MoveAllPasswordsToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.MoveAllPasswordsToolStripMenuItem.Text = "Move All Passwords"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(158, 6)
        '
        'AddGroupToolStripMenuItem
        '
        Me.AddGroupToolStripMenuItem.Name = "AddGroupToolStripMenuItem"
        Me.AddGroupToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AddGroupToolStripMenuItem.Text = "Add Group"
        '
        'tsGroups
        '
        Me.tsGroups.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsGroups.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddGroup, Me.btnDeleteGroup})
        Me.tsGroups.Location = New System.Drawing.Point(0, 0)
        Me.tsGroups.Name = "tsGroups"
        Me.tsGroups.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsGroups.Size = New System.Drawing.Size(222, 25)
        Me.tsGroups.TabIndex = 0
        Me.tsGroups.Text = "ToolStrip1"
        '
        'btnAddGroup
        '
        Me.btnAddGroup.Image = CType(resources.GetObject("btnAddGroup.Image"), System.Drawing.Image)
        Me.btnAddGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddGroup.Name = "btnAddGroup"
        Me.btnAddGroup.Size = New System.Drawing.Size(49, 22)
        Me.btnAddGroup.Text = "Add"
        '
        'btnDeleteGroup
        '
        Me.btnDeleteGroup.Image = CType(resources.GetObject("btnDeleteGroup.Image"), System.Drawing.Image)
        Me.btnDeleteGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteGroup.Name = "btnDeleteGroup"
        Me.btnDeleteGroup.Size = New System.Drawing.Size(64, 22)
        Me.btnDeleteGroup.Text = "Delete"
        '
        'ltvPasswords
        '
        Me.ltvPasswords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPassName, Me.colPassDescription, Me.colCreated, Me.colLastChanged})
        Me.ltvPasswords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ltvPasswords.FullRowSelect = True
        Me.ltvPasswords.GridLines = True
        Me.ltvPasswords.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ltvPasswords.Location = New System.Drawing.Point(0, 25)
        Me.ltvPasswords.Name = "ltvPasswords"
        Me.ltvPasswords.Size = New System.Drawing.Size(780, 501)
        Me.ltvPasswords.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ltvPasswords.TabIndex = 2
        Me.ltvPasswords.UseCompatibleStateImageBehavior = False
        Me.ltvPasswords.View = System.Windows.Forms.View.Details
        '
        'colPassName
        '
        Me.colPassName.Text = "Name"
        Me.colPassName.Width = 129
        '
        'colPassDescription
        '
        Me.colPassDescription.Text = "Description"
        Me.colPassDescription.Width = 238
        '
        'colCreated
        '
        Me.colCreated.Text = "Created"
        Me.colCreated.Width = 167
        '
        'colLastChanged
        '
        Me.colLastChanged.Text = "Last Changed"
        Me.colLastChanged.Width = 103
        '
        'tsPasswords
        '
        Me.tsPasswords.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPasswords.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddPassword, Me.btnDeletePasswords, Me.btnChangeGroups, Me.btnEdit, Me.btnSearch})
        Me.tsPasswords.Location = New System.Drawing.Point(0, 0)
        Me.tsPasswords.Name = "tsPasswords"
        Me.tsPasswords.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsPasswords.Size = New System.Drawing.Size(780, 25)
        Me.tsPasswords.TabIndex = 1
        Me.tsPasswords.Text = "ToolStrip2"
        '
        'btnAddPassword
        '
        Me.btnAddPassword.Image = CType(resources.GetObject("btnAddPassword.Image"), System.Drawing.Image)
        Me.btnAddPassword.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddPassword.Name = "btnAddPassword"
        Me.btnAddPassword.Size = New System.Drawing.Size(49, 22)
        Me.btnAddPassword.Text = "Add"
        '
        'btnDeletePasswords
        '
        Me.btnDeletePasswords.Image = CType(resources.GetObject("btnDeletePasswords.Image"), System.Drawing.Image)
        Me.btnDeletePasswords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeletePasswords.Name = "btnDeletePasswords"
        Me.btnDeletePasswords.Size = New System.Drawing.Size(64, 22)
        Me.btnDeletePasswords.Text = "Delete"
        '
        'btnChangeGroups
        '
        Me.btnChangeGroups.Image = CType(resources.GetObject("btnChangeGroups.Image"), System.Drawing.Image)
        Me.btnChangeGroups.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChangeGroups.Name = "btnChangeGroups"
        Me.btnChangeGroups.Size = New System.Drawing.Size(111, 22)
        Me.btnChangeGroups.Text = "Move to Group"
        '
        'btnEdit
        '
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(48, 22)
        Me.btnEdit.Text = "Edit"
        '
        'btnSearch
        '
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(67, 22)
        Me.btnSearch.Text = "Search"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 550)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.menuStrip)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Whisper"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.menuStrip.ResumeLayout(False)
        Me.menuStrip.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.cmsGroups.ResumeLayout(False)
        Me.tsGroups.ResumeLayout(False)
        Me.tsGroups.PerformLayout()
        Me.tsPasswords.ResumeLayout(False)
        Me.tsPasswords.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents menuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ltvGroups As System.Windows.Forms.ListView
    Friend WithEvents colGroups As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsGroups As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ltvPasswords As System.Windows.Forms.ListView
    Friend WithEvents colPassName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPassDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCreated As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLastChanged As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsPasswords As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddPassword As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnChangeGroups As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeletePasswords As System.Windows.Forms.ToolStripButton
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportPasswordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsGroups As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PermissionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveAllPasswordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
