<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BNWebBrowser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BNWebBrowser))
        Dim PdfViewerPrinterSettings1 As Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings = New Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tlbVisualizzatore")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Funzioni")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("PlaceHolder")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Salva Allegati")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Stampa")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AumentaZoom")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DiminuisciZoom")
        Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("LarghezzaPagina")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Esci")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Funzioni")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("PlaceHolder")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Stampa")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AumentaZoom")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DiminuisciZoom")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("LarghezzaPagina")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Esci")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Salva Allegati")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ilMain = New System.Windows.Forms.ImageList(Me.components)
        Me.BNWebBrowser_Fill_Panel = New System.Windows.Forms.Panel()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.TabPageDocXml = New System.Windows.Forms.TabPage()
        Me.webXml = New System.Windows.Forms.WebBrowser()
        Me.TabPageAttachments = New System.Windows.Forms.TabPage()
        Me.pnlPDF = New System.Windows.Forms.Panel()
        Me.pdvViewPDF = New Syncfusion.Windows.Forms.PdfViewer.PdfDocumentView()
        Me.pnlWEB = New System.Windows.Forms.Panel()
        Me.webViewImg = New System.Windows.Forms.WebBrowser()
        Me.tbcAttachments = New System.Windows.Forms.TabControl()
        Me.TabPageListAttachments = New System.Windows.Forms.TabPage()
        Me.trwAttachments = New System.Windows.Forms.TreeView()
        Me._BNWebBrowser_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.tlbMgr = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._BNWebBrowser_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._BNWebBrowser_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.BNWebBrowser_Fill_Panel.SuspendLayout()
        Me.tbc.SuspendLayout()
        Me.TabPageDocXml.SuspendLayout()
        Me.TabPageAttachments.SuspendLayout()
        Me.pnlPDF.SuspendLayout()
        Me.pnlWEB.SuspendLayout()
        Me.tbcAttachments.SuspendLayout()
        Me.TabPageListAttachments.SuspendLayout()
        CType(Me.tlbMgr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ilMain
        '
        Me.ilMain.ImageStream = CType(resources.GetObject("ilMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilMain.TransparentColor = System.Drawing.Color.Transparent
        Me.ilMain.Images.SetKeyName(0, "Funzioni.bmp")
        Me.ilMain.Images.SetKeyName(1, "Prima Pagina.bmp")
        Me.ilMain.Images.SetKeyName(2, "Precedente.bmp")
        Me.ilMain.Images.SetKeyName(3, "Successivo.bmp")
        Me.ilMain.Images.SetKeyName(4, "Ultima Pagina.bmp")
        Me.ilMain.Images.SetKeyName(5, "Stampa.bmp")
        Me.ilMain.Images.SetKeyName(6, "Aumenta Zoom.bmp")
        Me.ilMain.Images.SetKeyName(7, "Diminuisci Zoom.bmp")
        Me.ilMain.Images.SetKeyName(8, "Esci.bmp")
        Me.ilMain.Images.SetKeyName(9, "Salva.bmp")
        '
        'BNWebBrowser_Fill_Panel
        '
        Me.BNWebBrowser_Fill_Panel.Controls.Add(Me.tbc)
        Me.BNWebBrowser_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.BNWebBrowser_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BNWebBrowser_Fill_Panel.Location = New System.Drawing.Point(0, 34)
        Me.BNWebBrowser_Fill_Panel.Name = "BNWebBrowser_Fill_Panel"
        Me.BNWebBrowser_Fill_Panel.Size = New System.Drawing.Size(814, 878)
        Me.BNWebBrowser_Fill_Panel.TabIndex = 0
        '
        'tbc
        '
        Me.tbc.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tbc.Controls.Add(Me.TabPageDocXml)
        Me.tbc.Controls.Add(Me.TabPageAttachments)
        Me.tbc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbc.Location = New System.Drawing.Point(0, 0)
        Me.tbc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbc.Multiline = True
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(814, 878)
        Me.tbc.TabIndex = 1
        '
        'TabPageDocXml
        '
        Me.TabPageDocXml.Controls.Add(Me.webXml)
        Me.TabPageDocXml.Location = New System.Drawing.Point(24, 4)
        Me.TabPageDocXml.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPageDocXml.Name = "TabPageDocXml"
        Me.TabPageDocXml.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPageDocXml.Size = New System.Drawing.Size(786, 870)
        Me.TabPageDocXml.TabIndex = 0
        Me.TabPageDocXml.Text = "Documento"
        Me.TabPageDocXml.UseVisualStyleBackColor = True
        '
        'webXml
        '
        Me.webXml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webXml.Location = New System.Drawing.Point(3, 4)
        Me.webXml.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.webXml.MinimumSize = New System.Drawing.Size(23, 25)
        Me.webXml.Name = "webXml"
        Me.webXml.Size = New System.Drawing.Size(780, 862)
        Me.webXml.TabIndex = 0
        '
        'TabPageAttachments
        '
        Me.TabPageAttachments.Controls.Add(Me.pnlPDF)
        Me.TabPageAttachments.Controls.Add(Me.pnlWEB)
        Me.TabPageAttachments.Controls.Add(Me.tbcAttachments)
        Me.TabPageAttachments.Location = New System.Drawing.Point(24, 4)
        Me.TabPageAttachments.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPageAttachments.Name = "TabPageAttachments"
        Me.TabPageAttachments.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPageAttachments.Size = New System.Drawing.Size(786, 870)
        Me.TabPageAttachments.TabIndex = 1
        Me.TabPageAttachments.Text = "Allegati"
        Me.TabPageAttachments.UseVisualStyleBackColor = True
        '
        'pnlPDF
        '
        Me.pnlPDF.Controls.Add(Me.pdvViewPDF)
        Me.pnlPDF.Location = New System.Drawing.Point(250, 48)
        Me.pnlPDF.Name = "pnlPDF"
        Me.pnlPDF.Size = New System.Drawing.Size(460, 204)
        Me.pnlPDF.TabIndex = 4
        Me.pnlPDF.Visible = False
        '
        'pdvViewPDF
        '
        Me.pdvViewPDF.AutoScroll = True
        Me.pdvViewPDF.BackColor = System.Drawing.Color.White
        Me.pdvViewPDF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pdvViewPDF.Location = New System.Drawing.Point(0, 0)
        Me.pdvViewPDF.Name = "pdvViewPDF"
        Me.pdvViewPDF.PageBorderThickness = 1
        PdfViewerPrinterSettings1.PrintLocation = CType(resources.GetObject("PdfViewerPrinterSettings1.PrintLocation"), System.Drawing.PointF)
        Me.pdvViewPDF.PrinterSettings = PdfViewerPrinterSettings1
        Me.pdvViewPDF.ScrollDisplacementValue = 0
        Me.pdvViewPDF.ShowHorizontalScrollBar = True
        Me.pdvViewPDF.ShowVerticalScrollBar = True
        Me.pdvViewPDF.Size = New System.Drawing.Size(460, 204)
        Me.pdvViewPDF.TabIndex = 0
        Me.pdvViewPDF.ZoomMode = Syncfusion.Windows.Forms.PdfViewer.ZoomMode.[Default]
        '
        'pnlWEB
        '
        Me.pnlWEB.Controls.Add(Me.webViewImg)
        Me.pnlWEB.Location = New System.Drawing.Point(240, 264)
        Me.pnlWEB.Name = "pnlWEB"
        Me.pnlWEB.Size = New System.Drawing.Size(470, 228)
        Me.pnlWEB.TabIndex = 3
        Me.pnlWEB.Visible = False
        '
        'webViewImg
        '
        Me.webViewImg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webViewImg.IsWebBrowserContextMenuEnabled = False
        Me.webViewImg.Location = New System.Drawing.Point(0, 0)
        Me.webViewImg.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webViewImg.Name = "webViewImg"
        Me.webViewImg.Size = New System.Drawing.Size(470, 228)
        Me.webViewImg.TabIndex = 0
        Me.webViewImg.WebBrowserShortcutsEnabled = False
        '
        'tbcAttachments
        '
        Me.tbcAttachments.Controls.Add(Me.TabPageListAttachments)
        Me.tbcAttachments.Dock = System.Windows.Forms.DockStyle.Left
        Me.tbcAttachments.Location = New System.Drawing.Point(3, 4)
        Me.tbcAttachments.Name = "tbcAttachments"
        Me.tbcAttachments.SelectedIndex = 0
        Me.tbcAttachments.Size = New System.Drawing.Size(177, 862)
        Me.tbcAttachments.TabIndex = 1
        '
        'TabPageListAttachments
        '
        Me.TabPageListAttachments.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPageListAttachments.Controls.Add(Me.trwAttachments)
        Me.TabPageListAttachments.Location = New System.Drawing.Point(4, 25)
        Me.TabPageListAttachments.Name = "TabPageListAttachments"
        Me.TabPageListAttachments.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageListAttachments.Size = New System.Drawing.Size(169, 833)
        Me.TabPageListAttachments.TabIndex = 0
        Me.TabPageListAttachments.Text = "Allegati"
        Me.TabPageListAttachments.UseVisualStyleBackColor = True
        '
        'trwAttachments
        '
        Me.trwAttachments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trwAttachments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwAttachments.HideSelection = False
        Me.trwAttachments.Location = New System.Drawing.Point(3, 3)
        Me.trwAttachments.Name = "trwAttachments"
        Me.trwAttachments.ShowLines = False
        Me.trwAttachments.ShowRootLines = False
        Me.trwAttachments.Size = New System.Drawing.Size(159, 823)
        Me.trwAttachments.TabIndex = 0
        '
        '_BNWebBrowser_Toolbars_Dock_Area_Left
        '
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 34)
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.Name = "_BNWebBrowser_Toolbars_Dock_Area_Left"
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 878)
        Me._BNWebBrowser_Toolbars_Dock_Area_Left.ToolbarsManager = Me.tlbMgr
        '
        'tlbMgr
        '
        Appearance1.FontData.Name = "Arial"
        Appearance1.FontData.SizeInPoints = 10.0!
        Me.tlbMgr.Appearance = Appearance1
        Me.tlbMgr.DesignerFlags = 1
        Appearance2.BorderColor = System.Drawing.Color.Gray
        Me.tlbMgr.DockAreaAppearance = Appearance2
        Me.tlbMgr.DockWithinContainer = Me
        Me.tlbMgr.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.tlbMgr.ImageListSmall = Me.ilMain
        Me.tlbMgr.ImageSizeSmall = New System.Drawing.Size(24, 24)
        Me.tlbMgr.ImageTransparentColor = System.Drawing.Color.White
        Me.tlbMgr.LockToolbars = True
        Me.tlbMgr.RuntimeCustomizationOptions = Infragistics.Win.UltraWinToolbars.RuntimeCustomizationOptions.None
        Me.tlbMgr.ShowFullMenusDelay = 500
        Me.tlbMgr.ShowQuickCustomizeButton = False
        Me.tlbMgr.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2000
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.FloatingLocation = New System.Drawing.Point(1960, 153)
        UltraToolbar1.FloatingSize = New System.Drawing.Size(1054, 30)
        Appearance10.BorderAlpha = Infragistics.Win.Alpha.Opaque
        Appearance10.BorderColor = System.Drawing.Color.Black
        Appearance10.BorderColor2 = System.Drawing.Color.Black
        Appearance10.BorderColor3DBase = System.Drawing.Color.Black
        ComboBoxTool1.InstanceProps.AppearancesSmall.Appearance = Appearance10
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, LabelTool1, ButtonTool1, ButtonTool10, ButtonTool11, ButtonTool12, ComboBoxTool1, ButtonTool13})
        UltraToolbar1.Text = "tlbVisualizzatore"
        Me.tlbMgr.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.tlbMgr.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.tlbMgr.ToolbarSettings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
        Me.tlbMgr.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance4.Image = CType(0, Object)
        PopupMenuTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        PopupMenuTool3.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Appearance5.Image = "Stampa.bmp"
        ButtonTool15.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool15.SharedPropsInternal.Caption = "Stampa"
        ButtonTool15.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool15.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.F8
        ButtonTool15.SharedPropsInternal.ToolTipText = "Stampa (F8)"
        Appearance6.Image = "Aumenta Zoom.bmp"
        ButtonTool16.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool16.SharedPropsInternal.Caption = "Aumenta Zoom"
        ButtonTool16.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool16.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        ButtonTool16.SharedPropsInternal.ToolTipText = "Aumenta Zoom (CtrlA)"
        Appearance7.Image = "Diminuisci Zoom.bmp"
        ButtonTool17.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool17.SharedPropsInternal.Caption = "Diminuisci Zoom"
        ButtonTool17.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool17.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        ButtonTool17.SharedPropsInternal.ToolTipText = "Diminuisci Zoom (CtrlD)"
        Appearance8.BackColorDisabled = System.Drawing.Color.White
        Appearance8.BorderColor = System.Drawing.Color.Black
        Appearance8.ForeColorDisabled = System.Drawing.Color.Gray
        ComboBoxTool2.EditAppearance = Appearance8
        ComboBoxTool2.SharedPropsInternal.Caption = "Larghezza Pagina"
        ComboBoxTool2.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        ComboBoxTool2.SharedPropsInternal.ToolTipText = "Zoom (CtrlZ)"
        ValueList1.DisplayStyle = Infragistics.Win.ValueListDisplayStyle.DisplayText
        ValueList1.DropDownListAlignment = Infragistics.Win.DropDownListAlignment.Left
        ComboBoxTool2.ValueList = ValueList1
        Appearance9.Image = "Esci.bmp"
        ButtonTool18.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
        ButtonTool18.SharedPropsInternal.Caption = "Esci"
        ButtonTool18.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool18.SharedPropsInternal.StatusText = "Esci (Esc)"
        Appearance3.Image = "Salva.bmp"
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool2.SharedPropsInternal.Caption = "Salva Allegati"
        ButtonTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Me.tlbMgr.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool3, LabelTool2, ButtonTool15, ButtonTool16, ButtonTool17, ComboBoxTool2, ButtonTool18, ButtonTool2})
        Me.tlbMgr.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.tlbMgr.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        '_BNWebBrowser_Toolbars_Dock_Area_Right
        '
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(814, 34)
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.Name = "_BNWebBrowser_Toolbars_Dock_Area_Right"
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 878)
        Me._BNWebBrowser_Toolbars_Dock_Area_Right.ToolbarsManager = Me.tlbMgr
        '
        '_BNWebBrowser_Toolbars_Dock_Area_Top
        '
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.Name = "_BNWebBrowser_Toolbars_Dock_Area_Top"
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(814, 34)
        Me._BNWebBrowser_Toolbars_Dock_Area_Top.ToolbarsManager = Me.tlbMgr
        '
        '_BNWebBrowser_Toolbars_Dock_Area_Bottom
        '
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 912)
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.Name = "_BNWebBrowser_Toolbars_Dock_Area_Bottom"
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(814, 0)
        Me._BNWebBrowser_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.tlbMgr
        '
        'BNWebBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 912)
        Me.Controls.Add(Me.BNWebBrowser_Fill_Panel)
        Me.Controls.Add(Me._BNWebBrowser_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._BNWebBrowser_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._BNWebBrowser_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._BNWebBrowser_Toolbars_Dock_Area_Bottom)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "BNWebBrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.BNWebBrowser_Fill_Panel.ResumeLayout(False)
        Me.tbc.ResumeLayout(False)
        Me.TabPageDocXml.ResumeLayout(False)
        Me.TabPageAttachments.ResumeLayout(False)
        Me.pnlPDF.ResumeLayout(False)
        Me.pnlWEB.ResumeLayout(False)
        Me.tbcAttachments.ResumeLayout(False)
        Me.TabPageListAttachments.ResumeLayout(False)
        CType(Me.tlbMgr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ilMain As System.Windows.Forms.ImageList
    Friend WithEvents tlbMgr As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents BNWebBrowser_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _BNWebBrowser_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _BNWebBrowser_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _BNWebBrowser_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _BNWebBrowser_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents TabPageDocXml As System.Windows.Forms.TabPage
    Friend WithEvents webXml As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPageAttachments As System.Windows.Forms.TabPage
    Friend WithEvents pnlPDF As System.Windows.Forms.Panel
    Friend WithEvents pdvViewPDF As Syncfusion.Windows.Forms.PdfViewer.PdfDocumentView
    Friend WithEvents pnlWEB As System.Windows.Forms.Panel
    Friend WithEvents webViewImg As System.Windows.Forms.WebBrowser
    Friend WithEvents tbcAttachments As System.Windows.Forms.TabControl
    Friend WithEvents TabPageListAttachments As System.Windows.Forms.TabPage
    Friend WithEvents trwAttachments As System.Windows.Forms.TreeView
End Class
