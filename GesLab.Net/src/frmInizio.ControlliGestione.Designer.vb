Partial Class frmInizio
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents btnListaDocFiscali As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEsportaFileXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPrelevaRicevuta As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribBaseExit As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnStampaAppMedici As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUtilityDoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLogin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribBaseLogin As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ribGestionePrivata As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ribGestionePreventivi As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnGiornataLavorativa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEmettiPreventivi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTariffarioPreventivi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribOperazioniPrescrizioni As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnPrescrizioni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCartellaClinica As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribGestioneClinica As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnStampaLavoriEseguiti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAvanzamentoSala As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribGestioneSala As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ribTabelleBase As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ribAnagraficheStruttura As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents skinGalleryBarItem As DevExpress.XtraBars.SkinRibbonGalleryBarItem
    Friend WithEvents btnSalvaSkin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribSkin As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnRipristinaSkin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTariffarioASL As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBudgetIntegrativo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAggiornamento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents notificaAggiornamento As DevExpress.XtraBars.Alerter.AlertControl
    Friend WithEvents btnCreaFileCACOMM As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPortaleCaComm As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnProgressiviCaComm As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnagraficaIAR As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents brnModelloReferto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnNuovoReferto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribFSE As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnVariaReferto As DevExpress.XtraBars.BarButtonItem
End Class
