<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParaMESH_Menu
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Ext_ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_File = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_Option = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_OptionMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_RunMESH = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_Menu1 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_OpenDeveloper = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_Form = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_Context1 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_Close = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_FieldMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_Restore = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_ExtendedRestore = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_Default = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_SetDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_Field1 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_Field = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_SelectMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_Paste = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_SelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_Field2 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_Optimize = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_Field3 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_HelpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_Online = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_Help1 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_About = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_BoundMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_AddBound = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_RemoveBound = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_Bound1 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_FileMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ext_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_File1 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_SaveAlternate = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_Editor = New System.Windows.Forms.ToolStripMenuItem
        Me.Bar_File2 = New System.Windows.Forms.ToolStripSeparator
        Me.Ext_Open = New System.Windows.Forms.ToolStripMenuItem
        Me.Ext_ContextMenu.SuspendLayout()
        Me.Ext_OptionMenu.SuspendLayout()
        Me.Ext_FieldMenu.SuspendLayout()
        Me.Ext_SelectMenu.SuspendLayout()
        Me.Ext_HelpMenu.SuspendLayout()
        Me.Ext_BoundMenu.SuspendLayout()
        Me.Ext_FileMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ext_ContextMenu
        '
        Me.Ext_ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_File, Me.Ext_Option, Me.Bar_Context1, Me.Ext_Close})
        Me.Ext_ContextMenu.Name = "Ext_Options"
        Me.Ext_ContextMenu.ShowImageMargin = False
        Me.Ext_ContextMenu.Size = New System.Drawing.Size(137, 98)
        '
        'Ext_File
        '
        Me.Ext_File.DropDown = Me.Ext_FileMenu
        Me.Ext_File.Name = "Ext_File"
        Me.Ext_File.Size = New System.Drawing.Size(136, 22)
        Me.Ext_File.Text = "Parameter File"
        '
        'Ext_Option
        '
        Me.Ext_Option.DropDown = Me.Ext_OptionMenu
        Me.Ext_Option.Name = "Ext_Option"
        Me.Ext_Option.Size = New System.Drawing.Size(136, 22)
        Me.Ext_Option.Text = "More Options"
        '
        'Ext_OptionMenu
        '
        Me.Ext_OptionMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_RunMESH, Me.Bar_Menu1, Me.Ext_OpenDeveloper, Me.Ext_Form})
        Me.Ext_OptionMenu.Name = "Ext_OptionMenu"
        Me.Ext_OptionMenu.ShowImageMargin = False
        Me.Ext_OptionMenu.Size = New System.Drawing.Size(201, 76)
        '
        'Ext_RunMESH
        '
        Me.Ext_RunMESH.Name = "Ext_RunMESH"
        Me.Ext_RunMESH.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Ext_RunMESH.Size = New System.Drawing.Size(200, 22)
        Me.Ext_RunMESH.Text = "Run Model Extension"
        '
        'Bar_Menu1
        '
        Me.Bar_Menu1.Name = "Bar_Menu1"
        Me.Bar_Menu1.Size = New System.Drawing.Size(197, 6)
        '
        'Ext_OpenDeveloper
        '
        Me.Ext_OpenDeveloper.Name = "Ext_OpenDeveloper"
        Me.Ext_OpenDeveloper.Size = New System.Drawing.Size(200, 22)
        Me.Ext_OpenDeveloper.Text = "Open More File Types..."
        '
        'Ext_Form
        '
        Me.Ext_Form.Name = "Ext_Form"
        Me.Ext_Form.Size = New System.Drawing.Size(200, 22)
        Me.Ext_Form.Text = "Switch to Classic View"
        '
        'Bar_Context1
        '
        Me.Bar_Context1.Name = "Bar_Context1"
        Me.Bar_Context1.Size = New System.Drawing.Size(133, 6)
        '
        'Ext_Close
        '
        Me.Ext_Close.Name = "Ext_Close"
        Me.Ext_Close.Size = New System.Drawing.Size(136, 22)
        Me.Ext_Close.Text = "Close ParaMESH"
        '
        'Ext_FieldMenu
        '
        Me.Ext_FieldMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_Restore, Me.Ext_ExtendedRestore, Me.Ext_Default, Me.Ext_SetDefault, Me.Bar_Field1, Me.Ext_Field, Me.Bar_Field2, Me.Ext_Optimize, Me.Bar_Field3})
        Me.Ext_FieldMenu.Name = "Ext_FieldMenu"
        Me.Ext_FieldMenu.ShowImageMargin = False
        Me.Ext_FieldMenu.Size = New System.Drawing.Size(186, 154)
        '
        'Ext_Restore
        '
        Me.Ext_Restore.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_Restore.MergeIndex = 0
        Me.Ext_Restore.Name = "Ext_Restore"
        Me.Ext_Restore.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.Ext_Restore.Size = New System.Drawing.Size(185, 22)
        Me.Ext_Restore.Text = "Restore Value"
        '
        'Ext_ExtendedRestore
        '
        Me.Ext_ExtendedRestore.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_ExtendedRestore.MergeIndex = 1
        Me.Ext_ExtendedRestore.Name = "Ext_ExtendedRestore"
        Me.Ext_ExtendedRestore.Size = New System.Drawing.Size(185, 22)
        Me.Ext_ExtendedRestore.Text = "Restore from List..."
        '
        'Ext_Default
        '
        Me.Ext_Default.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_Default.MergeIndex = 2
        Me.Ext_Default.Name = "Ext_Default"
        Me.Ext_Default.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.Ext_Default.Size = New System.Drawing.Size(185, 22)
        Me.Ext_Default.Text = "Restore to Default"
        '
        'Ext_SetDefault
        '
        Me.Ext_SetDefault.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_SetDefault.MergeIndex = 3
        Me.Ext_SetDefault.Name = "Ext_SetDefault"
        Me.Ext_SetDefault.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.Ext_SetDefault.Size = New System.Drawing.Size(185, 22)
        Me.Ext_SetDefault.Text = "Set as Default"
        '
        'Bar_Field1
        '
        Me.Bar_Field1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Bar_Field1.MergeIndex = 4
        Me.Bar_Field1.Name = "Bar_Field1"
        Me.Bar_Field1.Size = New System.Drawing.Size(182, 6)
        '
        'Ext_Field
        '
        Me.Ext_Field.DropDown = Me.Ext_SelectMenu
        Me.Ext_Field.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_Field.MergeIndex = 5
        Me.Ext_Field.Name = "Ext_Field"
        Me.Ext_Field.Size = New System.Drawing.Size(185, 22)
        Me.Ext_Field.Text = "Field Operations"
        '
        'Ext_SelectMenu
        '
        Me.Ext_SelectMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_Copy, Me.Ext_Paste, Me.Ext_SelectAll})
        Me.Ext_SelectMenu.Name = "Ext_FieldMenu"
        Me.Ext_SelectMenu.OwnerItem = Me.Ext_Field
        Me.Ext_SelectMenu.ShowImageMargin = False
        Me.Ext_SelectMenu.Size = New System.Drawing.Size(203, 70)
        '
        'Ext_Copy
        '
        Me.Ext_Copy.Name = "Ext_Copy"
        Me.Ext_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.Ext_Copy.Size = New System.Drawing.Size(202, 22)
        Me.Ext_Copy.Text = "Copy to Clipboard"
        '
        'Ext_Paste
        '
        Me.Ext_Paste.Name = "Ext_Paste"
        Me.Ext_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.Ext_Paste.Size = New System.Drawing.Size(202, 22)
        Me.Ext_Paste.Text = "Paste from Clipboard"
        '
        'Ext_SelectAll
        '
        Me.Ext_SelectAll.Name = "Ext_SelectAll"
        Me.Ext_SelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Ext_SelectAll.Size = New System.Drawing.Size(202, 22)
        Me.Ext_SelectAll.Text = "Select All"
        '
        'Bar_Field2
        '
        Me.Bar_Field2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Bar_Field2.MergeIndex = 6
        Me.Bar_Field2.Name = "Bar_Field2"
        Me.Bar_Field2.Size = New System.Drawing.Size(182, 6)
        '
        'Ext_Optimize
        '
        Me.Ext_Optimize.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_Optimize.MergeIndex = 7
        Me.Ext_Optimize.Name = "Ext_Optimize"
        Me.Ext_Optimize.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.Ext_Optimize.Size = New System.Drawing.Size(185, 22)
        Me.Ext_Optimize.Text = "Optimize..."
        '
        'Bar_Field3
        '
        Me.Bar_Field3.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Bar_Field3.MergeIndex = 8
        Me.Bar_Field3.Name = "Bar_Field3"
        Me.Bar_Field3.Size = New System.Drawing.Size(182, 6)
        '
        'Ext_HelpMenu
        '
        Me.Ext_HelpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_Help, Me.Ext_Online, Me.Bar_Help1, Me.Ext_About})
        Me.Ext_HelpMenu.Name = "Ext_HelpMenu"
        Me.Ext_HelpMenu.ShowImageMargin = False
        Me.Ext_HelpMenu.Size = New System.Drawing.Size(168, 76)
        '
        'Ext_Help
        '
        Me.Ext_Help.Name = "Ext_Help"
        Me.Ext_Help.Size = New System.Drawing.Size(167, 22)
        Me.Ext_Help.Text = "Show Help"
        '
        'Ext_Online
        '
        Me.Ext_Online.Name = "Ext_Online"
        Me.Ext_Online.Size = New System.Drawing.Size(167, 22)
        Me.Ext_Online.Text = "Visit ParaMESH Online"
        '
        'Bar_Help1
        '
        Me.Bar_Help1.Name = "Bar_Help1"
        Me.Bar_Help1.Size = New System.Drawing.Size(164, 6)
        '
        'Ext_About
        '
        Me.Ext_About.Name = "Ext_About"
        Me.Ext_About.Size = New System.Drawing.Size(167, 22)
        Me.Ext_About.Text = "About..."
        '
        'Ext_BoundMenu
        '
        Me.Ext_BoundMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_AddBound, Me.Ext_RemoveBound, Me.Bar_Bound1})
        Me.Ext_BoundMenu.Name = "Ext_BoundMenu"
        Me.Ext_BoundMenu.ShowImageMargin = False
        Me.Ext_BoundMenu.Size = New System.Drawing.Size(140, 54)
        '
        'Ext_AddBound
        '
        Me.Ext_AddBound.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_AddBound.MergeIndex = 0
        Me.Ext_AddBound.Name = "Ext_AddBound"
        Me.Ext_AddBound.Size = New System.Drawing.Size(139, 22)
        Me.Ext_AddBound.Text = "Add New Bound"
        '
        'Ext_RemoveBound
        '
        Me.Ext_RemoveBound.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Ext_RemoveBound.MergeIndex = 1
        Me.Ext_RemoveBound.Name = "Ext_RemoveBound"
        Me.Ext_RemoveBound.Size = New System.Drawing.Size(139, 22)
        Me.Ext_RemoveBound.Text = "Remove Bound..."
        '
        'Bar_Bound1
        '
        Me.Bar_Bound1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Bar_Bound1.MergeIndex = 2
        Me.Bar_Bound1.Name = "Bar_Bound1"
        Me.Bar_Bound1.Size = New System.Drawing.Size(136, 6)
        '
        'Ext_FileMenu
        '
        Me.Ext_FileMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ext_Save, Me.Bar_File1, Me.Ext_SaveAlternate, Me.Ext_Editor, Me.Bar_File2, Me.Ext_Open})
        Me.Ext_FileMenu.Name = "ContextMenuStrip1"
        Me.Ext_FileMenu.OwnerItem = Me.Ext_File
        Me.Ext_FileMenu.ShowImageMargin = False
        Me.Ext_FileMenu.Size = New System.Drawing.Size(226, 126)
        '
        'Ext_Save
        '
        Me.Ext_Save.Name = "Ext_Save"
        Me.Ext_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Ext_Save.Size = New System.Drawing.Size(225, 22)
        Me.Ext_Save.Text = "Save"
        '
        'Bar_File1
        '
        Me.Bar_File1.Name = "Bar_File1"
        Me.Bar_File1.Size = New System.Drawing.Size(222, 6)
        '
        'Ext_SaveAlternate
        '
        Me.Ext_SaveAlternate.Name = "Ext_SaveAlternate"
        Me.Ext_SaveAlternate.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Ext_SaveAlternate.Size = New System.Drawing.Size(225, 22)
        Me.Ext_SaveAlternate.Text = "Save to Alternate Directory"
        '
        'Ext_Editor
        '
        Me.Ext_Editor.Name = "Ext_Editor"
        Me.Ext_Editor.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Ext_Editor.Size = New System.Drawing.Size(225, 22)
        Me.Ext_Editor.Text = "Open with Default Editor"
        '
        'Bar_File2
        '
        Me.Bar_File2.Name = "Bar_File2"
        Me.Bar_File2.Size = New System.Drawing.Size(222, 6)
        '
        'Ext_Open
        '
        Me.Ext_Open.Name = "Ext_Open"
        Me.Ext_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Ext_Open.Size = New System.Drawing.Size(225, 22)
        Me.Ext_Open.Text = "Open New Directory"
        '
        'ParaMESH_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ParaMESH_Menu"
        Me.Ext_ContextMenu.ResumeLayout(False)
        Me.Ext_OptionMenu.ResumeLayout(False)
        Me.Ext_FieldMenu.ResumeLayout(False)
        Me.Ext_SelectMenu.ResumeLayout(False)
        Me.Ext_HelpMenu.ResumeLayout(False)
        Me.Ext_BoundMenu.ResumeLayout(False)
        Me.Ext_FileMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ext_ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Option As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_OptionMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_RunMESH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Form As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_Context1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_FieldMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_Restore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Default As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_SetDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_Field1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_Field As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_SelectMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_SelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_Field2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_Optimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_Field3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_HelpMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Online As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_Help1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_BoundMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_AddBound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_RemoveBound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_Bound1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_ExtendedRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_FileMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ext_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_File1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_SaveAlternate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Editor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bar_File2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bar_Menu1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ext_OpenDeveloper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ext_Open As System.Windows.Forms.ToolStripMenuItem

End Class
