Imports DevExpress.XtraBars

Partial Class frmInizio
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents ribToolbar As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents btnConfig As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnEsci As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribBase As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stsProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stsMessaggio As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsPrg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsUtente As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsServer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AgentiNotify As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ribStrumenti As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ribUtility As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents stsAnnoGestione As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsAzienda As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnStrutture As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPazienti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribAnagraficheGenerali As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ribOperazioniGiornaliere As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ribOperazioniPeriodiche As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnUtenti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBackup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRicette As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnImportAccess As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnErogatoMensile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnStampa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribOperazioniStampe As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnMedici As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnStampaMedico As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMediciASL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAngEsenzioni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCreaFileC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRicetteRosse As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnProgressivi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnInternet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribBasePortali As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnPortaleSinfonia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnComuni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCreaFileSpeseXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDocumentiFiscali As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribGestioneConvenzione As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents btnProgressiviDocumenti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAgendaAppuntamenti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribGestioneAgenda As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
