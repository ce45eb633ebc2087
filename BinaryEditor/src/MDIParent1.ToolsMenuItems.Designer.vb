Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ScanDataThingyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RepairColRowInINIFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HexCalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportTableListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetChecksumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateIniFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiolInTheBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompareCalibrationFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TinyTunerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompareBinaryFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatabaseUtilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillDatabaseTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportIniFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateAccelDecelSubCatsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentBinariesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListDifferencesNoSortingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortByTableLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyTablesToClipboardforTinyTunerEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompareEntireFilebyteByByteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportCalFileWithoutDHPTablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceWithASpaceInTableNamesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalibrationDataInATableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChangesNotSavedToTheDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOKToExport0ForAllTablesContainingDHPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAllCalTablesForDLLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelDatasetChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
