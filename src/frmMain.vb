' Holds the designer-side part of the main window: menu and toolstrip controls declared as
' WithEvents fields, plus a few form-level fields, the constructor and Dispose. The constructor
' runs InitializeComponent, which fills in these controls, so nothing may use them before
' construction finishes. Handler methods can bind to the controls' events through Handles clauses
' because the fields are WithEvents. Dispose releases the designer's component container before
' handing off to the base form.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code anywhere in the assembly reach each control, and assigning a new
    ''' control to a field moves any Handles-bound handlers onto that new instance.
    ''' </summary>
    Friend WithEvents statName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ListCheckedFilesLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents RefreshThumbnailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SplitDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFirstPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLastPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuallySplitDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MergeDocumentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents filesEditing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents filesSplitMerge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents filesCheckboxes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckAllSelectedFilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UncheckAllSelectedFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckAllFilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UncheckAllFilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowChekedFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The numbered items repeat commands already declared above (split, manual split, remove first
    ''' or last page, merge). A ToolStripItem can have only one owning strip at a time, so each menu
    ''' that shows a command needs its own item and field.
    ''' </summary>
    Friend WithEvents SplitDocumentToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuallySplitDocumentToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveFirstPageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLastPageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MergeDocumentsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents filesStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAndCheckAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UncheckAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckedDocumentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplittingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitDocumentToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuallySplitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveFirstPageToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLastPageToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This is a public field, not a property, so any code holding the form can read or replace it
    ''' directly, and the form gets no notification when that happens.
    ''' </summary>
    Public options As OptionsType

    Public paddings As paddingType

    ''' <summary>
    ''' The field initializer creates the sorter before the constructor body runs, so it already
    ''' exists while InitializeComponent builds the controls.
    ''' </summary>
    Private lvwSubItemSorter As New ListViewSubItemSorter()

    ''' <summary>
    ''' Starts False for every new form instance, and no code here changes it.
    ''' </summary>
    Private seriouslyExit As Boolean = False

    ''' <summary>
    ''' InitializeComponent must be the first step, because until it runs every WithEvents control
    ''' field above is Nothing. Code added to the constructor belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer may leave components as Nothing when no control needs a container, hence
        ' the null check. Disposing is False on the finalizer path, and then the container is left
        ' alone, since other managed objects may already be finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's window handle and child controls are
        ' still released when components is Nothing or disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
