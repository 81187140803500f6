' Declares, as a designer-managed partial class, the controls and private state of a DevExpress
' XtraForm. Grid columns for payment and document rows, a tab page with document buttons, a list
' view, a path editor, two context menus, an image list and a folder dialog are all declared
' WithEvents. Methods in the class can therefore bind to their events through Handles clauses. The
' private fields hold paths, two helper objects and a few values that the class's methods share,
' and a public event lets subscribers be notified.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Printing
Imports proxyLogIn.Classi
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the conventional container that designer code fills with components such as menus and
    ''' image lists, so they can be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes these columns reachable from anywhere in the assembly and lets
    ''' handler methods attach to their events declaratively.
    ''' </summary>
    Friend WithEvents incIdProg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents incDataPagamento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents incRifNum As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents incRifData As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents incNotePagamento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents incImporto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents incMedico As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabPage6 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents grpCartella As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnFirmaDocumento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddDocumento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents txtPercorso As DevExpress.XtraEditors.ButtonEdit
    ''' <summary>
    ''' Plain WinForms ContextMenuStrip menus are used alongside DevExpress editors, with
    ''' ToolStripSeparator items placed between the commands.
    ''' </summary>
    Friend WithEvents mnuGriglia As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAggiungiPrestazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEliminaRigo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuErogaPrestazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNonErogaPrestazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRiportaInErogazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGrigliaIncassi As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAggiungiIncasso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEliminaIncasso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' After ShowDialog returns OK, the chosen folder is read from its SelectedPath property.
    ''' </summary>
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnWizardDocumento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDeleteDocumento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl60 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TotaleRigo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescDocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NumDocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIncasso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnoDocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TipoDocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl66 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl65 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl64 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl63 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl62 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl61 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' String fields start as Nothing, so code reading them before any assignment gets Nothing
    ''' rather than an empty string.
    ''' </summary>
    Private _path As String
    Private _nextpath As String
    Private _filename As String
    ''' <summary>
    ''' Object fields of the types declared here also start as Nothing until an instance is
    ''' assigned.
    ''' </summary>
    Private mPulisciControlli As SvuotaControlli
    Private mAbilitaDisabilita As AbilitaDisabilitaControlli
    Private CFPaziente As String
    ''' <summary>
    ''' Long and Integer fields default to 0, so a read before assignment sees zero.
    ''' </summary>
    Private MedicoSelezionato As Long
    Private Operazione As Integer

    ''' <summary>
    ''' Uses the standard EventHandler delegate, so subscribers receive the sender and an EventArgs.
    ''' RaiseEvent on it does nothing when no handler is attached.
    ''' </summary>
    Public Event queryChanged As EventHandler

End Class
