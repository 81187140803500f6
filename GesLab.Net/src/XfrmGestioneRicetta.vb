<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmGestioneRicetta
    Inherits DevExpress.XtraEditors.XtraForm

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field here is WithEvents, so a method with a Handles clause naming it is
    ''' attached when the designer assigns the field, and is moved to the new object if the field is
    ''' ever reassigned.
    ''' </summary>
    Friend WithEvents btnCercaMedicoASL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label17 As Label
    Friend WithEvents txtClassePriorita As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSalvaRicetta As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label19 As Label
    ''' <summary>
    ''' A ButtonEdit raises ButtonClick for its embedded buttons, separately from the events raised
    ''' when its text changes.
    ''' </summary>
    Friend WithEvents txtCodIstat As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents mnuErogaTuttoOggi As ToolStripMenuItem
    Friend WithEvents pnlCheck As Panel
    ''' <summary>
    ''' Each CheckBox starts unchecked unless the designer sets Checked, and it raises
    ''' CheckedChanged on every change, including changes made from code.
    ''' </summary>
    Friend WithEvents chkEmessaFattura As CheckBox
    Friend WithEvents chkFileXML As CheckBox
    Friend WithEvents chkFileC As CheckBox
    Friend WithEvents txtDocumento As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label18 As Label
    ''' <summary>
    ''' A DropDownButton has a main click area and an arrow part; the arrow opens whatever control
    ''' is assigned as its DropDownControl, while pressing the main part raises Click.
    ''' </summary>
    Friend WithEvents btnRicevuta As DevExpress.XtraEditors.DropDownButton
    ''' <summary>
    ''' A DevExpress PopupMenu and bridator BarSubItem entries work only through a BarManager.
    ''' BarManager1 and bridator four dock controls exist for that reason, so removing them breaks these
    ''' menu items.
    ''' </summary>
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    ''' <summary>
    ''' A BarSubItem shows its own child item links as a submenu when it is placed in a menu.
    ''' </summary>
    Friend WithEvents mnuRicevutaAutomatica As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuRicevutaManuale As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuChiudiNonErogato As ToolStripMenuItem
    Friend WithEvents txtTotErogato As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    ''' <summary>
    ''' This follows the same ButtonEdit pattern as txtCodIstat, so its embedded buttons raise
    ''' ButtonClick.
    ''' </summary>
    Friend WithEvents txtCodDiagnosiPrincipale As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnAnnullaRilascia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDiagnosi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTipoRicetta As Label
    Friend WithEvents chkEmessoReferto As CheckBox
    ''' <summary>
    ''' This is a standard WinForms ComboBox, and SelectedIndex is -1 while no item is chosen, so
    ''' code reading it must cope with that value.
    ''' </summary>
    Friend WithEvents cmbTipoErogazione As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents lblNomeStruttura As Label
    Friend WithEvents btnBudget As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents mnuNonErogareZero As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnErogaCUP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblErogazione As Label
    Friend WithEvents lblPresaInCarico As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    ''' <summary>
    ''' Like the other SimpleButtons, it raises Click only while the button is Enabled.
    ''' </summary>
    Friend WithEvents btnStampaPromemoria As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Until it is assigned, this holds Date.MinValue rather than a real delivery date.
    ''' </summary>
    Private DataErogazione As Date
    ''' <summary>
    ''' Until it is assigned, this is 0.
    ''' </summary>
    Private BudgetAnnuale As Double

End Class
