' Holds part of the main MDI parent window: its menu entries, separators and a timer as WithEvents
' fields, plus a few private fields for form state. The constructor runs InitializeComponent,
' which builds and assigns the controls. Dispose releases the components container and then calls
' the base Form cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses. Friend
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportMAPFormAnotherDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportTablesByMAPNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportTablesByMAPNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMissingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtraStuffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAFRSparkTablesForTTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FixCategoryErrorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SortOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TestStuffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAltPathForToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompactDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTableNameToClipboardForIDAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddOSIDToMAPDataTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeSubcategoriesForDiagnostictsAndUncategorizedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshCategoryListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwapRowsAndColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These fields keep state for the life of the form. Both counters start at zero, and
    ''' PreviousSelectdButton is Nothing until code assigns it.
    ''' </summary>
    Private CloseCount As Short = 0
    Private PreviousSelectdButton As ToolStripButton
    Private m_ChildFormNumber As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is only disposed when disposing is True. When the form holds no
        ' container components, components can be Nothing, and this check avoids a
        ' NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the Form releases its own window
        ' resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
