' Declares part of the main ribbon form: its ribbon buttons, page groups, pages and page category,
' a splash screen manager, a prescription-handling field and a native import for checking network
' connectivity. The controls are declared WithEvents, so Handles clauses within the class can bind
' handlers to their events by name.
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports Bridator.Onde.Sicure
Imports Bridator.Onde.Database
Imports Bridator.Onde.Oggetti
Imports Bridator.Onde.Client

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPdfViewer

Imports GesLab.Net.XGesTipoSanit
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports GesLab.Net.XGesConvenzione
Imports DevExpress.XtraRichEdit
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmInizio
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each button is declared WithEvents, so a Handles clause on its ItemClick event can attach a
    ''' handler. Assigning a new instance to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents btnInviaReferto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnManutenzioneReferti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnControlloEsitoInvio As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The splash screen runs on bridator own thread. Code that shows it must also close it on every
    ''' path, including errors, or it stays on top of the main window.
    ''' </summary>
    Friend WithEvents SplashScreenManager As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents btnImportaReferto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRicetteGiornata As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnNotificheCUP As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' This ribbon group and the page after it are WithEvents fields like the buttons, so they can
    ''' be shown, hidden or rearranged at run time through these references.
    ''' </summary>
    Friend WithEvents ribCUP As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents btnDatiOutOfPocket As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBudgetAnnuale As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPortaleCUP As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnElencoRicette As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDeleteAutoCUP As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFirmaRefertoMassiva As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExportB2B As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A page category groups contextual pages. Bridator pages are shown only while the category is
    ''' visible.
    ''' </summary>
    Friend WithEvents RibbonPageCategory1 As DevExpress.XtraBars.Ribbon.RibbonPageCategory
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnModelliCartellaClinica As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDescrizioneTerapie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSupremo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ribAssistenza As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    ''' <summary>
    ''' This field starts as Nothing for each form instance, so any use before it is assigned raises
    ''' a NullReferenceException.
    ''' </summary>
    Private GestioneRicetta As ClsRicette

    ''' <summary>
    ''' Declares the Windows wininet call that returns True when the machine has a network
    ''' connection. It writes connection-type flags back through the ByRef Description argument, and
    ''' ReservedValue is passed as zero.
    ''' </summary>
    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef Description As Integer, ByVal ReservedValue As Integer) As Boolean

End Class
