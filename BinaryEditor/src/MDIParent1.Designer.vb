Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportCalFileWithoutDHPTablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportAllCalTablesForDLLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportTableListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.RecentBinariesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.BinaryViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TableViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CalibrationDataInATableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangesNotSavedToTheDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.ScanDataThingyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TinyTunerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.TestButtonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelDatasetChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.SortOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.BinaryCaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HexCalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateHeaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.DatabaseUtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtraStuffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportAFRSparkTablesForTTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FillDatabaseTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportIniFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportMAPFormAnotherDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportTablesByMAPNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportTablesByMAPNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.FixCategoryErrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshCategoryListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.CompactDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.AddOSIDToMAPDataTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareBinaryFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListDifferencesNoSortingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SortByTableLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.CompareEntireFilebyteByByteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompareCalibrationFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowMissingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetOSIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetChecksumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.FiolInTheBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RepairColRowInINIFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReplaceWithASpaceInTableNamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateIniFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateAccelDecelSubCatsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyTableNameToClipboardForIDAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAltPathForToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.SwapRowsAndColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestStuffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.AllowMerge = False
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip.Size = New System.Drawing.Size(902, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ExportCalFileWithoutDHPTablesToolStripMenuItem, Me.ExportAllCalTablesForDLLToolStripMenuItem, Me.ToolStripMenuItem11, Me.ExportTableListToolStripMenuItem, Me.ToolStripSeparator5, Me.RecentBinariesToolStripMenuItem, Me.ToolStripMenuItem7, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(35, 20)
        Me.FileMenu.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.NewToolStripMenuItem.Text = "&New Config"
        Me.NewToolStripMenuItem.Visible = False
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.OpenToolStripMenuItem.Text = "&Open Binary"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(297, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        Me.SaveToolStripMenuItem.Visible = False
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        Me.SaveAsToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(297, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        Me.PrintToolStripMenuItem.Visible = False
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        Me.PrintPreviewToolStripMenuItem.Visible = False
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Export Cal Tables for DLL"
        Me.PrintSetupToolStripMenuItem.Visible = False
        '
        'ExportCalFileWithoutDHPTablesToolStripMenuItem
        '
        Me.ExportCalFileWithoutDHPTablesToolStripMenuItem.Name = "ExportCalFileWithoutDHPTablesToolStripMenuItem"
        Me.ExportCalFileWithoutDHPTablesToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ExportCalFileWithoutDHPTablesToolStripMenuItem.Text = "Export Cal Tables for DLL without DHP tables"
        Me.ExportCalFileWithoutDHPTablesToolStripMenuItem.Visible = False
        '
        'ExportAllCalTablesForDLLToolStripMenuItem
        '
        Me.ExportAllCalTablesForDLLToolStripMenuItem.Name = "ExportAllCalTablesForDLLToolStripMenuItem"
        Me.ExportAllCalTablesForDLLToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ExportAllCalTablesForDLLToolStripMenuItem.Text = "Export All Cal Tables for DLL"
        Me.ExportAllCalTablesForDLLToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(297, 6)
        Me.ToolStripMenuItem11.Visible = False
        '
        'ExportTableListToolStripMenuItem
        '
        Me.ExportTableListToolStripMenuItem.Name = "ExportTableListToolStripMenuItem"
        Me.ExportTableListToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ExportTableListToolStripMenuItem.Text = "Export Table List"
        Me.ExportTableListToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(297, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'RecentBinariesToolStripMenuItem
        '
        Me.RecentBinariesToolStripMenuItem.Name = "RecentBinariesToolStripMenuItem"
        Me.RecentBinariesToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.RecentBinariesToolStripMenuItem.Text = "Recent Binaries"
        Me.RecentBinariesToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(297, 6)
        Me.ToolStripMenuItem7.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(37, 20)
        Me.EditMenu.Text = "&Edit"
        Me.EditMenu.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(164, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(164, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BinaryViewerToolStripMenuItem, Me.TableViewerToolStripMenuItem, Me.CalibrationDataInATableToolStripMenuItem, Me.ChangesNotSavedToTheDatabaseToolStripMenuItem, Me.ToolStripMenuItem8, Me.ScanDataThingyToolStripMenuItem, Me.TinyTunerToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.ToolStripMenuItem10, Me.TestButtonToolStripMenuItem, Me.CancelDatasetChangesToolStripMenuItem, Me.ToolStripMenuItem14, Me.SortOrderToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(41, 20)
        Me.ViewMenu.Text = "&View"
        '
        'BinaryViewerToolStripMenuItem
        '
        Me.BinaryViewerToolStripMenuItem.Name = "BinaryViewerToolStripMenuItem"
        Me.BinaryViewerToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.BinaryViewerToolStripMenuItem.Text = "Binary Viewer"
        '
        'TableViewerToolStripMenuItem
        '
        Me.TableViewerToolStripMenuItem.Name = "TableViewerToolStripMenuItem"
        Me.TableViewerToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.TableViewerToolStripMenuItem.Text = "Table Viewer"
        '
        'CalibrationDataInATableToolStripMenuItem
        '
        Me.CalibrationDataInATableToolStripMenuItem.Name = "CalibrationDataInATableToolStripMenuItem"
        Me.CalibrationDataInATableToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CalibrationDataInATableToolStripMenuItem.Text = "Calibration Data in a table"
        '
        'ChangesNotSavedToTheDatabaseToolStripMenuItem
        '
        Me.ChangesNotSavedToTheDatabaseToolStripMenuItem.Name = "ChangesNotSavedToTheDatabaseToolStripMenuItem"
        Me.ChangesNotSavedToTheDatabaseToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ChangesNotSavedToTheDatabaseToolStripMenuItem.Text = "Changes not saved to the Database"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(256, 6)
        Me.ToolStripMenuItem8.Visible = False
        '
        'ScanDataThingyToolStripMenuItem
        '
        Me.ScanDataThingyToolStripMenuItem.Name = "ScanDataThingyToolStripMenuItem"
        Me.ScanDataThingyToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ScanDataThingyToolStripMenuItem.Text = "Scan Data Thingy"
        Me.ScanDataThingyToolStripMenuItem.Visible = False
        '
        'TinyTunerToolStripMenuItem
        '
        Me.TinyTunerToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TinyTunerToolStripMenuItem.Name = "TinyTunerToolStripMenuItem"
        Me.TinyTunerToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.TinyTunerToolStripMenuItem.Text = "Tiny Tuner"
        Me.TinyTunerToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(256, 6)
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(256, 6)
        '
        'TestButtonToolStripMenuItem
        '
        Me.TestButtonToolStripMenuItem.Name = "TestButtonToolStripMenuItem"
        Me.TestButtonToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.TestButtonToolStripMenuItem.Text = "Commit changes to Database"
        '
        'CancelDatasetChangesToolStripMenuItem
        '
        Me.CancelDatasetChangesToolStripMenuItem.Name = "CancelDatasetChangesToolStripMenuItem"
        Me.CancelDatasetChangesToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CancelDatasetChangesToolStripMenuItem.Text = "Cancel Dataset Changes"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(256, 6)
        '
        'SortOrderToolStripMenuItem
        '
        Me.SortOrderToolStripMenuItem.Name = "SortOrderToolStripMenuItem"
        Me.SortOrderToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SortOrderToolStripMenuItem.Text = "Sort Order"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BinaryCaToolStripMenuItem, Me.HexCalculatorToolStripMenuItem, Me.GenerateHeaderToolStripMenuItem, Me.ToolStripMenuItem5, Me.DatabaseUtilitiesToolStripMenuItem, Me.ToolStripMenuItem2, Me.AddOSIDToMAPDataTableToolStripMenuItem, Me.CompareBinaryFilesToolStripMenuItem, Me.CompareCalibrationFilesToolStripMenuItem, Me.ShowMissingToolStripMenuItem, Me.GetOSIDToolStripMenuItem, Me.GetChecksumToolStripMenuItem, Me.ToolStripMenuItem6, Me.FiolInTheBToolStripMenuItem, Me.RepairColRowInINIFileToolStripMenuItem, Me.ReplaceWithASpaceInTableNamesToolStripMenuItem, Me.UpdateIniFilesToolStripMenuItem, Me.UpdateAccelDecelSubCatsToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.ToolStripMenuItem1, Me.CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem, Me.CopyTableNameToClipboardForIDAToolStripMenuItem, Me.SelectAltPathForToolStripMenuItem, Me.ToolStripMenuItem3, Me.SwapRowsAndColumnsToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(44, 20)
        Me.ToolsMenu.Text = "Tools"
        '
        'BinaryCaToolStripMenuItem
        '
        Me.BinaryCaToolStripMenuItem.Name = "BinaryCaToolStripMenuItem"
        Me.BinaryCaToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.BinaryCaToolStripMenuItem.Text = "Binary Calculator"
        '
        'HexCalculatorToolStripMenuItem
        '
        Me.HexCalculatorToolStripMenuItem.Name = "HexCalculatorToolStripMenuItem"
        Me.HexCalculatorToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.HexCalculatorToolStripMenuItem.Text = "Hex Calculator"
        Me.HexCalculatorToolStripMenuItem.Visible = False
        '
        'GenerateHeaderToolStripMenuItem
        '
        Me.GenerateHeaderToolStripMenuItem.Name = "GenerateHeaderToolStripMenuItem"
        Me.GenerateHeaderToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.GenerateHeaderToolStripMenuItem.Text = "Generate Header String"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(311, 6)
        '
        'DatabaseUtilitiesToolStripMenuItem
        '
        Me.DatabaseUtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExtraStuffToolStripMenuItem, Me.FillDatabaseTableToolStripMenuItem, Me.ImportIniFileToolStripMenuItem1, Me.SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem, Me.ToolStripMenuItem12, Me.ImportMAPFormAnotherDatabaseToolStripMenuItem, Me.ExportTablesByMAPNumberToolStripMenuItem, Me.ImportTablesByMAPNumberToolStripMenuItem, Me.ToolStripMenuItem13, Me.FixCategoryErrorToolStripMenuItem, Me.RefreshCategoryListToolStripMenuItem, Me.ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem, Me.ToolStripMenuItem15, Me.CompactDatabaseToolStripMenuItem})
        Me.DatabaseUtilitiesToolStripMenuItem.Name = "DatabaseUtilitiesToolStripMenuItem"
        Me.DatabaseUtilitiesToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.DatabaseUtilitiesToolStripMenuItem.Text = "Database Utilities"
        Me.DatabaseUtilitiesToolStripMenuItem.Visible = False
        '
        'ExtraStuffToolStripMenuItem
        '
        Me.ExtraStuffToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportAFRSparkTablesForTTToolStripMenuItem})
        Me.ExtraStuffToolStripMenuItem.Name = "ExtraStuffToolStripMenuItem"
        Me.ExtraStuffToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.ExtraStuffToolStripMenuItem.Text = "Extra Stuff"
        '
        'ExportAFRSparkTablesForTTToolStripMenuItem
        '
        Me.ExportAFRSparkTablesForTTToolStripMenuItem.Name = "ExportAFRSparkTablesForTTToolStripMenuItem"
        Me.ExportAFRSparkTablesForTTToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ExportAFRSparkTablesForTTToolStripMenuItem.Text = "Export AFR Spark tables for TT"
        '
        'FillDatabaseTableToolStripMenuItem
        '
        Me.FillDatabaseTableToolStripMenuItem.Name = "FillDatabaseTableToolStripMenuItem"
        Me.FillDatabaseTableToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.FillDatabaseTableToolStripMenuItem.Text = "Fill Database Table"
        Me.FillDatabaseTableToolStripMenuItem.Visible = False
        '
        'ImportIniFileToolStripMenuItem1
        '
        Me.ImportIniFileToolStripMenuItem1.Name = "ImportIniFileToolStripMenuItem1"
        Me.ImportIniFileToolStripMenuItem1.Size = New System.Drawing.Size(360, 22)
        Me.ImportIniFileToolStripMenuItem1.Text = "Import ini File"
        '
        'SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem
        '
        Me.SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem.Name = "SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem"
        Me.SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem.Text = "Disable Export for DHP named tables"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(357, 6)
        '
        'ImportMAPFormAnotherDatabaseToolStripMenuItem
        '
        Me.ImportMAPFormAnotherDatabaseToolStripMenuItem.Name = "ImportMAPFormAnotherDatabaseToolStripMenuItem"
        Me.ImportMAPFormAnotherDatabaseToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.ImportMAPFormAnotherDatabaseToolStripMenuItem.Text = "Merge Tables"
        '
        'ExportTablesByMAPNumberToolStripMenuItem
        '
        Me.ExportTablesByMAPNumberToolStripMenuItem.Name = "ExportTablesByMAPNumberToolStripMenuItem"
        Me.ExportTablesByMAPNumberToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.ExportTablesByMAPNumberToolStripMenuItem.Text = "Export Tables to csv file"
        '
        'ImportTablesByMAPNumberToolStripMenuItem
        '
        Me.ImportTablesByMAPNumberToolStripMenuItem.Name = "ImportTablesByMAPNumberToolStripMenuItem"
        Me.ImportTablesByMAPNumberToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.ImportTablesByMAPNumberToolStripMenuItem.Text = "Import Tables from csv file"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(357, 6)
        '
        'FixCategoryErrorToolStripMenuItem
        '
        Me.FixCategoryErrorToolStripMenuItem.Name = "FixCategoryErrorToolStripMenuItem"
        Me.FixCategoryErrorToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.FixCategoryErrorToolStripMenuItem.Text = "Fix Torque Managment Category Spelling Error"
        '
        'RefreshCategoryListToolStripMenuItem
        '
        Me.RefreshCategoryListToolStripMenuItem.Name = "RefreshCategoryListToolStripMenuItem"
        Me.RefreshCategoryListToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.RefreshCategoryListToolStripMenuItem.Text = "Refresh Category List"
        '
        'ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem
        '
        Me.ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem.Name = "ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem"
        Me.ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem.Text = "Change Subcategories for Diagnostics and Uncategorized"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(357, 6)
        '
        'CompactDatabaseToolStripMenuItem
        '
        Me.CompactDatabaseToolStripMenuItem.Name = "CompactDatabaseToolStripMenuItem"
        Me.CompactDatabaseToolStripMenuItem.Size = New System.Drawing.Size(360, 22)
        Me.CompactDatabaseToolStripMenuItem.Text = "Compact Database"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(311, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        'AddOSIDToMAPDataTableToolStripMenuItem
        '
        Me.AddOSIDToMAPDataTableToolStripMenuItem.Name = "AddOSIDToMAPDataTableToolStripMenuItem"
        Me.AddOSIDToMAPDataTableToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.AddOSIDToMAPDataTableToolStripMenuItem.Text = "Add OSID to MAP Data table"
        Me.AddOSIDToMAPDataTableToolStripMenuItem.Visible = False
        '
        'CompareBinaryFilesToolStripMenuItem
        '
        Me.CompareBinaryFilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListDifferencesNoSortingToolStripMenuItem, Me.SortByTableLocationToolStripMenuItem, Me.ToolStripMenuItem9, Me.CompareEntireFilebyteByByteToolStripMenuItem})
        Me.CompareBinaryFilesToolStripMenuItem.Name = "CompareBinaryFilesToolStripMenuItem"
        Me.CompareBinaryFilesToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.CompareBinaryFilesToolStripMenuItem.Text = "Compare Binary Files"
        Me.CompareBinaryFilesToolStripMenuItem.Visible = False
        '
        'ListDifferencesNoSortingToolStripMenuItem
        '
        Me.ListDifferencesNoSortingToolStripMenuItem.Name = "ListDifferencesNoSortingToolStripMenuItem"
        Me.ListDifferencesNoSortingToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.ListDifferencesNoSortingToolStripMenuItem.Text = "No Sorting"
        Me.ListDifferencesNoSortingToolStripMenuItem.Visible = False
        '
        'SortByTableLocationToolStripMenuItem
        '
        Me.SortByTableLocationToolStripMenuItem.Name = "SortByTableLocationToolStripMenuItem"
        Me.SortByTableLocationToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.SortByTableLocationToolStripMenuItem.Text = "Sort by table location (takes longer)"
        Me.SortByTableLocationToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(254, 6)
        Me.ToolStripMenuItem9.Visible = False
        '
        'CompareEntireFilebyteByByteToolStripMenuItem
        '
        Me.CompareEntireFilebyteByByteToolStripMenuItem.Name = "CompareEntireFilebyteByByteToolStripMenuItem"
        Me.CompareEntireFilebyteByByteToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.CompareEntireFilebyteByByteToolStripMenuItem.Text = "Compare entire file (byte by byte)"
        Me.CompareEntireFilebyteByByteToolStripMenuItem.Visible = False
        '
        'CompareCalibrationFilesToolStripMenuItem
        '
        Me.CompareCalibrationFilesToolStripMenuItem.Name = "CompareCalibrationFilesToolStripMenuItem"
        Me.CompareCalibrationFilesToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.CompareCalibrationFilesToolStripMenuItem.Text = "Compare Calibration Files"
        Me.CompareCalibrationFilesToolStripMenuItem.Visible = False
        '
        'ShowMissingToolStripMenuItem
        '
        Me.ShowMissingToolStripMenuItem.Name = "ShowMissingToolStripMenuItem"
        Me.ShowMissingToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.ShowMissingToolStripMenuItem.Text = "Show Missing Tables between MAPs"
        Me.ShowMissingToolStripMenuItem.Visible = False
        '
        'GetOSIDToolStripMenuItem
        '
        Me.GetOSIDToolStripMenuItem.Name = "GetOSIDToolStripMenuItem"
        Me.GetOSIDToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.GetOSIDToolStripMenuItem.Text = "Get OSID"
        '
        'GetChecksumToolStripMenuItem
        '
        Me.GetChecksumToolStripMenuItem.Name = "GetChecksumToolStripMenuItem"
        Me.GetChecksumToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.GetChecksumToolStripMenuItem.Text = "Disable Automatic Checksum Calculations"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(311, 6)
        Me.ToolStripMenuItem6.Visible = False
        '
        'FiolInTheBToolStripMenuItem
        '
        Me.FiolInTheBToolStripMenuItem.Name = "FiolInTheBToolStripMenuItem"
        Me.FiolInTheBToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.FiolInTheBToolStripMenuItem.Text = "Fill The Blanks"
        Me.FiolInTheBToolStripMenuItem.Visible = False
        '
        'RepairColRowInINIFileToolStripMenuItem
        '
        Me.RepairColRowInINIFileToolStripMenuItem.Name = "RepairColRowInINIFileToolStripMenuItem"
        Me.RepairColRowInINIFileToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.RepairColRowInINIFileToolStripMenuItem.Text = "Repair Col/Row in INI file"
        Me.RepairColRowInINIFileToolStripMenuItem.Visible = False
        '
        'ReplaceWithASpaceInTableNamesToolStripMenuItem
        '
        Me.ReplaceWithASpaceInTableNamesToolStripMenuItem.Name = "ReplaceWithASpaceInTableNamesToolStripMenuItem"
        Me.ReplaceWithASpaceInTableNamesToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.ReplaceWithASpaceInTableNamesToolStripMenuItem.Text = "Replace ""_"" with a space in table names"
        Me.ReplaceWithASpaceInTableNamesToolStripMenuItem.Visible = False
        '
        'UpdateIniFilesToolStripMenuItem
        '
        Me.UpdateIniFilesToolStripMenuItem.Name = "UpdateIniFilesToolStripMenuItem"
        Me.UpdateIniFilesToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.UpdateIniFilesToolStripMenuItem.Text = "Update ini Files"
        Me.UpdateIniFilesToolStripMenuItem.Visible = False
        '
        'UpdateAccelDecelSubCatsToolStripMenuItem
        '
        Me.UpdateAccelDecelSubCatsToolStripMenuItem.Name = "UpdateAccelDecelSubCatsToolStripMenuItem"
        Me.UpdateAccelDecelSubCatsToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.UpdateAccelDecelSubCatsToolStripMenuItem.Text = "Update Accel/Decel SubCats"
        Me.UpdateAccelDecelSubCatsToolStripMenuItem.Visible = False
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.UpdateToolStripMenuItem.Text = "Update Startup Subcat"
        Me.UpdateToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(311, 6)
        Me.ToolStripMenuItem1.Visible = False
        '
        'CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem
        '
        Me.CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Name = "CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem"
        Me.CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Text = "Copy tables to Clipboard (for TinyTuner editing)"
        Me.CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem.Visible = False
        '
        'CopyTableNameToClipboardForIDAToolStripMenuItem
        '
        Me.CopyTableNameToClipboardForIDAToolStripMenuItem.Name = "CopyTableNameToClipboardForIDAToolStripMenuItem"
        Me.CopyTableNameToClipboardForIDAToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.CopyTableNameToClipboardForIDAToolStripMenuItem.Text = "Copy TableName to Clipboard for IDA"
        Me.CopyTableNameToClipboardForIDAToolStripMenuItem.Visible = False
        '
        'SelectAltPathForToolStripMenuItem
        '
        Me.SelectAltPathForToolStripMenuItem.Name = "SelectAltPathForToolStripMenuItem"
        Me.SelectAltPathForToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.SelectAltPathForToolStripMenuItem.Text = "Use Alt Path for CopiedTable.tmp "
        Me.SelectAltPathForToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(311, 6)
        '
        'SwapRowsAndColumnsToolStripMenuItem
        '
        Me.SwapRowsAndColumnsToolStripMenuItem.Name = "SwapRowsAndColumnsToolStripMenuItem"
        Me.SwapRowsAndColumnsToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.SwapRowsAndColumnsToolStripMenuItem.Text = "Swap Rows and Columns"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.TestStuffToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(62, 20)
        Me.WindowsMenu.Text = "&Windows"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'TestStuffToolStripMenuItem
        '
        Me.TestStuffToolStripMenuItem.Name = "TestStuffToolStripMenuItem"
        Me.TestStuffToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TestStuffToolStripMenuItem.Text = "TestStuff"
        Me.TestStuffToolStripMenuItem.Visible = False
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenu.Text = "&Help"
        Me.HelpMenu.Visible = False
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(170, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 611)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(902, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(38, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 633)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "The Thingy Suite"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
