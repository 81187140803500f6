Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports Media.B2B.Framework

Partial Class XfrmReferto
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmReferto))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions15 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject57 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject58 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject59 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject60 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions16 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions17 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject65 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject66 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject67 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject68 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions18 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject69 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject70 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject71 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject72 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMedico = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtEmissioneDA = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPaziente = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCerca = New DevExpress.XtraEditors.SimpleButton()
        Me.txtModalita = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtClassificazione = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtConfidenzialita = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtTipologiaAttivita = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.SeparatorControl1 = New DevExpress.XtraEditors.SeparatorControl()
        Me.cmbOscuramento = New System.Windows.Forms.ComboBox()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.btnEliminaReferto = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPulisciCampi = New DevExpress.XtraEditors.SimpleButton()
        Me.tab = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tabPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.chkFirma = New DevExpress.XtraEditors.CheckEdit()
        Me.txtModulo = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNRE = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCercaRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.mnuGriglia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuEliminaRigo = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.idDettaglio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codiceesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.descesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.qta = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Prezzo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dataFineErog = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDiagnosi = New DevExpress.XtraEditors.ButtonEdit()
        Me.tabPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.txtConclusioni = New DevExpress.XtraEditors.MemoEdit()
        Me.txtDescDiagnosi = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtReferto = New DevExpress.XtraEditors.MemoEdit()
        Me.tabPage4 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.txtFileReferto = New DevExpress.XtraEditors.ButtonEdit()
        Me.tabPage3 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.txtControlli = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSuggerimenti = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.btnEsegui = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModalita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClassificazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConfidenzialita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipologiaAttivita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        CType(Me.chkFirma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModulo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNRE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuGriglia.SuspendLayout()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiagnosi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage2.SuspendLayout()
        CType(Me.txtConclusioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescDiagnosi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReferto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage4.SuspendLayout()
        CType(Me.txtFileReferto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage3.SuspendLayout()
        CType(Me.txtControlli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSuggerimenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(143, 12)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl3.TabIndex = 77
        Me.LabelControl3.Text = "Medico "
        '
        'txtMedico
        '
        Me.txtMedico.Location = New System.Drawing.Point(143, 30)
        Me.txtMedico.Name = "txtMedico"
        Me.txtMedico.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedico.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtMedico.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtMedico.Properties.ReadOnly = True
        Me.txtMedico.Size = New System.Drawing.Size(422, 24)
        Me.txtMedico.TabIndex = 76
        '
        'dtEmissioneDA
        '
        Me.dtEmissioneDA.EditValue = Nothing
        Me.dtEmissioneDA.EnterMoveNextControl = True
        Me.dtEmissioneDA.Location = New System.Drawing.Point(12, 30)
        Me.dtEmissioneDA.Name = "dtEmissioneDA"
        Me.dtEmissioneDA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEmissioneDA.Properties.Appearance.Options.UseFont = True
        Me.dtEmissioneDA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtEmissioneDA.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.dtEmissioneDA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.dtEmissioneDA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtEmissioneDA.Size = New System.Drawing.Size(125, 26)
        Me.dtEmissioneDA.TabIndex = 71
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseTextOptions = True
        Me.LabelControl8.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(12, 7)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(121, 23)
        Me.LabelControl8.TabIndex = 72
        Me.LabelControl8.Text = "Data Referto"
        '
        'txtPaziente
        '
        Me.txtPaziente.Location = New System.Drawing.Point(12, 78)
        Me.txtPaziente.Name = "txtPaziente"
        Me.txtPaziente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaziente.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        Me.txtPaziente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtPaziente.Properties.ReadOnly = True
        Me.txtPaziente.Size = New System.Drawing.Size(553, 24)
        Me.txtPaziente.TabIndex = 78
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 58)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl1.TabIndex = 79
        Me.LabelControl1.Text = "Paziente"
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnEsci.Location = New System.Drawing.Point(769, 656)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(105, 56)
        Me.btnEsci.TabIndex = 83
        Me.btnEsci.Text = "Esci"
        '
        'btnCerca
        '
        Me.btnCerca.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerca.ImageOptions.Image = CType(resources.GetObject("btnCerca.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCerca.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnCerca.Location = New System.Drawing.Point(535, 656)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(105, 56)
        Me.btnCerca.TabIndex = 85
        Me.btnCerca.Text = "Cerca "
        '
        'txtModalita
        '
        Me.txtModalita.Location = New System.Drawing.Point(12, 483)
        Me.txtModalita.Name = "txtModalita"
        Me.txtModalita.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModalita.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions6.Image = CType(resources.GetObject("EditorButtonImageOptions6.Image"), System.Drawing.Image)
        EditorButtonImageOptions7.Image = CType(resources.GetObject("EditorButtonImageOptions7.Image"), System.Drawing.Image)
        Me.txtModalita.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtModalita.Properties.ReadOnly = True
        Me.txtModalita.Size = New System.Drawing.Size(407, 24)
        Me.txtModalita.TabIndex = 87
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(12, 462)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(139, 14)
        Me.LabelControl2.TabIndex = 86
        Me.LabelControl2.Text = "Modalita Organizzativa"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseTextOptions = True
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl4.AutoEllipsis = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(438, 456)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(298, 25)
        Me.LabelControl4.TabIndex = 88
        Me.LabelControl4.Text = "Classificazione pratica clinica o specialistica"
        '
        'txtClassificazione
        '
        Me.txtClassificazione.Location = New System.Drawing.Point(438, 483)
        Me.txtClassificazione.Name = "txtClassificazione"
        Me.txtClassificazione.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClassificazione.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions8.Image = CType(resources.GetObject("EditorButtonImageOptions8.Image"), System.Drawing.Image)
        EditorButtonImageOptions9.Image = CType(resources.GetObject("EditorButtonImageOptions9.Image"), System.Drawing.Image)
        Me.txtClassificazione.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtClassificazione.Properties.ReadOnly = True
        Me.txtClassificazione.Size = New System.Drawing.Size(407, 24)
        Me.txtClassificazione.TabIndex = 89
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(438, 519)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(132, 14)
        Me.LabelControl5.TabIndex = 90
        Me.LabelControl5.Text = "Livello Confidenzialità"
        '
        'txtConfidenzialita
        '
        Me.txtConfidenzialita.Location = New System.Drawing.Point(438, 536)
        Me.txtConfidenzialita.Name = "txtConfidenzialita"
        Me.txtConfidenzialita.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfidenzialita.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions10.Image = CType(resources.GetObject("EditorButtonImageOptions10.Image"), System.Drawing.Image)
        EditorButtonImageOptions11.Image = CType(resources.GetObject("EditorButtonImageOptions11.Image"), System.Drawing.Image)
        Me.txtConfidenzialita.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtConfidenzialita.Properties.ReadOnly = True
        Me.txtConfidenzialita.Size = New System.Drawing.Size(407, 24)
        Me.txtConfidenzialita.TabIndex = 91
        '
        'txtTipologiaAttivita
        '
        Me.txtTipologiaAttivita.Location = New System.Drawing.Point(12, 536)
        Me.txtTipologiaAttivita.Name = "txtTipologiaAttivita"
        Me.txtTipologiaAttivita.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipologiaAttivita.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions12.Image = CType(resources.GetObject("EditorButtonImageOptions12.Image"), System.Drawing.Image)
        EditorButtonImageOptions13.Image = CType(resources.GetObject("EditorButtonImageOptions13.Image"), System.Drawing.Image)
        Me.txtTipologiaAttivita.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtTipologiaAttivita.Properties.ReadOnly = True
        Me.txtTipologiaAttivita.Size = New System.Drawing.Size(407, 24)
        Me.txtTipologiaAttivita.TabIndex = 93
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseTextOptions = True
        Me.LabelControl6.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl6.AutoEllipsis = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(12, 513)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(272, 26)
        Me.LabelControl6.TabIndex = 92
        Me.LabelControl6.Text = "Tipologia di attività clinica/organizzativa"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(388, 436)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(166, 14)
        Me.LabelControl7.TabIndex = 94
        Me.LabelControl7.Text = "Dati Classificazione Referto"
        '
        'SeparatorControl1
        '
        Me.SeparatorControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.SeparatorControl1.LineThickness = 3
        Me.SeparatorControl1.Location = New System.Drawing.Point(12, 424)
        Me.SeparatorControl1.Name = "SeparatorControl1"
        Me.SeparatorControl1.Size = New System.Drawing.Size(838, 35)
        Me.SeparatorControl1.TabIndex = 95
        '
        'cmbOscuramento
        '
        Me.cmbOscuramento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOscuramento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmbOscuramento.FormattingEnabled = True
        Me.cmbOscuramento.Items.AddRange(New Object() {"", "Oscuramento del docuemnto.", "Oscuramento al genitore.", "Oscuramento all'assistito."})
        Me.cmbOscuramento.Location = New System.Drawing.Point(12, 586)
        Me.cmbOscuramento.Name = "cmbOscuramento"
        Me.cmbOscuramento.Size = New System.Drawing.Size(407, 21)
        Me.cmbOscuramento.TabIndex = 96
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(12, 566)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl9.TabIndex = 97
        Me.LabelControl9.Text = "Oscuramento dati"
        '
        'btnEliminaReferto
        '
        Me.btnEliminaReferto.ImageOptions.Image = CType(resources.GetObject("btnEliminaReferto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEliminaReferto.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnEliminaReferto.Location = New System.Drawing.Point(649, 656)
        Me.btnEliminaReferto.Name = "btnEliminaReferto"
        Me.btnEliminaReferto.Size = New System.Drawing.Size(105, 56)
        Me.btnEliminaReferto.TabIndex = 98
        Me.btnEliminaReferto.Text = "Elimina"
        '
        'btnPulisciCampi
        '
        Me.btnPulisciCampi.ImageOptions.Image = CType(resources.GetObject("btnPulisciCampi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPulisciCampi.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnPulisciCampi.Location = New System.Drawing.Point(12, 656)
        Me.btnPulisciCampi.Name = "btnPulisciCampi"
        Me.btnPulisciCampi.Size = New System.Drawing.Size(105, 56)
        Me.btnPulisciCampi.TabIndex = 99
        Me.btnPulisciCampi.Text = "Pulisci Campi"
        '
        'tab
        '
        Me.tab.Controls.Add(Me.tabPage1)
        Me.tab.Controls.Add(Me.tabPage2)
        Me.tab.Controls.Add(Me.tabPage4)
        Me.tab.Controls.Add(Me.tabPage3)
        Me.tab.Location = New System.Drawing.Point(7, 4)
        Me.tab.Name = "tab"
        Me.tab.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tabPage1, Me.tabPage2, Me.tabPage3, Me.tabPage4})
        Me.tab.RegularSize = New System.Drawing.Size(867, 646)
        Me.tab.SelectedPage = Me.tabPage1
        Me.tab.Size = New System.Drawing.Size(867, 646)
        Me.tab.TabIndex = 128
        Me.tab.Text = "TabPane1"
        '
        'tabPage1
        '
        Me.tabPage1.Caption = "Dati Generali"
        Me.tabPage1.Controls.Add(Me.chkFirma)
        Me.tabPage1.Controls.Add(Me.txtModulo)
        Me.tabPage1.Controls.Add(Me.LabelControl18)
        Me.tabPage1.Controls.Add(Me.txtNRE)
        Me.tabPage1.Controls.Add(Me.LabelControl17)
        Me.tabPage1.Controls.Add(Me.btnCercaRicetta)
        Me.tabPage1.Controls.Add(Me.gridVista)
        Me.tabPage1.Controls.Add(Me.LabelControl15)
        Me.tabPage1.Controls.Add(Me.LabelControl14)
        Me.tabPage1.Controls.Add(Me.txtPaziente)
        Me.tabPage1.Controls.Add(Me.LabelControl8)
        Me.tabPage1.Controls.Add(Me.dtEmissioneDA)
        Me.tabPage1.Controls.Add(Me.LabelControl9)
        Me.tabPage1.Controls.Add(Me.txtMedico)
        Me.tabPage1.Controls.Add(Me.cmbOscuramento)
        Me.tabPage1.Controls.Add(Me.LabelControl3)
        Me.tabPage1.Controls.Add(Me.LabelControl7)
        Me.tabPage1.Controls.Add(Me.LabelControl1)
        Me.tabPage1.Controls.Add(Me.txtTipologiaAttivita)
        Me.tabPage1.Controls.Add(Me.txtModalita)
        Me.tabPage1.Controls.Add(Me.LabelControl6)
        Me.tabPage1.Controls.Add(Me.SeparatorControl1)
        Me.tabPage1.Controls.Add(Me.txtConfidenzialita)
        Me.tabPage1.Controls.Add(Me.LabelControl2)
        Me.tabPage1.Controls.Add(Me.LabelControl5)
        Me.tabPage1.Controls.Add(Me.LabelControl4)
        Me.tabPage1.Controls.Add(Me.txtClassificazione)
        Me.tabPage1.Controls.Add(Me.txtDiagnosi)
        Me.tabPage1.ImageOptions.Image = CType(resources.GetObject("tabPage1.ImageOptions.Image"), System.Drawing.Image)
        Me.tabPage1.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage1.Size = New System.Drawing.Size(867, 614)
        '
        'chkFirma
        '
        Me.chkFirma.Location = New System.Drawing.Point(707, 582)
        Me.chkFirma.Name = "chkFirma"
        Me.chkFirma.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFirma.Properties.Appearance.Options.UseFont = True
        Me.chkFirma.Properties.Caption = "Firma del referto"
        Me.chkFirma.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.chkFirma.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkFirma.Size = New System.Drawing.Size(138, 22)
        Me.chkFirma.TabIndex = 126
        '
        'txtModulo
        '
        Me.txtModulo.Location = New System.Drawing.Point(571, 30)
        Me.txtModulo.Name = "txtModulo"
        Me.txtModulo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModulo.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions14.Image = CType(resources.GetObject("EditorButtonImageOptions14.Image"), System.Drawing.Image)
        EditorButtonImageOptions15.Image = CType(resources.GetObject("EditorButtonImageOptions15.Image"), System.Drawing.Image)
        Me.txtModulo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject57, SerializableAppearanceObject58, SerializableAppearanceObject59, SerializableAppearanceObject60, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtModulo.Properties.ReadOnly = True
        Me.txtModulo.Size = New System.Drawing.Size(293, 24)
        Me.txtModulo.TabIndex = 129
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Location = New System.Drawing.Point(571, 12)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(97, 14)
        Me.LabelControl18.TabIndex = 130
        Me.LabelControl18.Text = "Modulo Referto"
        '
        'txtNRE
        '
        Me.txtNRE.Location = New System.Drawing.Point(571, 124)
        Me.txtNRE.Name = "txtNRE"
        Me.txtNRE.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNRE.Properties.Appearance.Options.UseFont = True
        Me.txtNRE.Properties.ReadOnly = True
        Me.txtNRE.Size = New System.Drawing.Size(279, 24)
        Me.txtNRE.TabIndex = 128
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Location = New System.Drawing.Point(571, 105)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(24, 14)
        Me.LabelControl17.TabIndex = 127
        Me.LabelControl17.Text = "NRE"
        '
        'btnCercaRicetta
        '
        Me.btnCercaRicetta.ImageOptions.Image = CType(resources.GetObject("btnCercaRicetta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCercaRicetta.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCercaRicetta.Location = New System.Drawing.Point(571, 77)
        Me.btnCercaRicetta.Name = "btnCercaRicetta"
        Me.btnCercaRicetta.Size = New System.Drawing.Size(188, 25)
        Me.btnCercaRicetta.TabIndex = 102
        Me.btnCercaRicetta.Text = "Carica Ricetta da Refertare"
        Me.btnCercaRicetta.ToolTip = "Cerca Ricette"
        '
        'gridVista
        '
        Me.gridVista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridVista.EmbeddedNavigator.ContextMenuStrip = Me.mnuGriglia
        Me.gridVista.Location = New System.Drawing.Point(12, 173)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(838, 257)
        Me.gridVista.TabIndex = 100
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'mnuGriglia
        '
        Me.mnuGriglia.BackColor = System.Drawing.SystemColors.Control
        Me.mnuGriglia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuGriglia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEliminaRigo})
        Me.mnuGriglia.Name = "mnuErogazione"
        Me.mnuGriglia.Size = New System.Drawing.Size(247, 26)
        '
        'mnuEliminaRigo
        '
        Me.mnuEliminaRigo.Image = CType(resources.GetObject("mnuEliminaRigo.Image"), System.Drawing.Image)
        Me.mnuEliminaRigo.Name = "mnuEliminaRigo"
        Me.mnuEliminaRigo.Size = New System.Drawing.Size(246, 22)
        Me.mnuEliminaRigo.Text = "Elimina prestazione selezionata"
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.idDettaglio, Me.codiceesame, Me.descesame, Me.qta, Me.Prezzo, Me.Stato, Me.dataFineErog})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.Editable = False
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'idDettaglio
        '
        Me.idDettaglio.Caption = "idProg"
        Me.idDettaglio.FieldName = "idDettaglio"
        Me.idDettaglio.Name = "idDettaglio"
        '
        'codiceesame
        '
        Me.codiceesame.Caption = "Cod.Esame"
        Me.codiceesame.FieldName = "codiceesame"
        Me.codiceesame.Name = "codiceesame"
        Me.codiceesame.Visible = True
        Me.codiceesame.VisibleIndex = 0
        Me.codiceesame.Width = 100
        '
        'descesame
        '
        Me.descesame.Caption = "Descrizione Esame"
        Me.descesame.FieldName = "descesame"
        Me.descesame.Name = "descesame"
        Me.descesame.Visible = True
        Me.descesame.VisibleIndex = 1
        Me.descesame.Width = 350
        '
        'qta
        '
        Me.qta.Caption = "Qta"
        Me.qta.FieldName = "qtaErogata"
        Me.qta.Name = "qta"
        Me.qta.Visible = True
        Me.qta.VisibleIndex = 2
        Me.qta.Width = 60
        '
        'Prezzo
        '
        Me.Prezzo.Caption = "Prezzo"
        Me.Prezzo.FieldName = "prezzo"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Visible = True
        Me.Prezzo.VisibleIndex = 3
        '
        'Stato
        '
        Me.Stato.Caption = "Stato Prescrizione"
        Me.Stato.FieldName = "statoDesc"
        Me.Stato.Name = "Stato"
        Me.Stato.Visible = True
        Me.Stato.VisibleIndex = 4
        Me.Stato.Width = 130
        '
        'dataFineErog
        '
        Me.dataFineErog.Caption = "Data Esame"
        Me.dataFineErog.FieldName = "dataFineErog"
        Me.dataFineErog.Name = "dataFineErog"
        Me.dataFineErog.Visible = True
        Me.dataFineErog.VisibleIndex = 5
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Location = New System.Drawing.Point(12, 153)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(121, 14)
        Me.LabelControl15.TabIndex = 99
        Me.LabelControl15.Text = "Prestazioni Mediche"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Location = New System.Drawing.Point(12, 105)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl14.TabIndex = 98
        Me.LabelControl14.Text = "Diagnosi"
        '
        'txtDiagnosi
        '
        Me.txtDiagnosi.Location = New System.Drawing.Point(12, 125)
        Me.txtDiagnosi.Name = "txtDiagnosi"
        Me.txtDiagnosi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiagnosi.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions16.Image = CType(resources.GetObject("EditorButtonImageOptions16.Image"), System.Drawing.Image)
        Me.txtDiagnosi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject61, SerializableAppearanceObject62, SerializableAppearanceObject63, SerializableAppearanceObject64, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtDiagnosi.Properties.ReadOnly = True
        Me.txtDiagnosi.Size = New System.Drawing.Size(553, 24)
        Me.txtDiagnosi.TabIndex = 101
        '
        'tabPage2
        '
        Me.tabPage2.Caption = "Referto/Diagnosi/Conclusioni"
        Me.tabPage2.Controls.Add(Me.txtConclusioni)
        Me.tabPage2.Controls.Add(Me.txtDescDiagnosi)
        Me.tabPage2.Controls.Add(Me.LabelControl12)
        Me.tabPage2.Controls.Add(Me.LabelControl11)
        Me.tabPage2.Controls.Add(Me.LabelControl10)
        Me.tabPage2.Controls.Add(Me.txtReferto)
        Me.tabPage2.ImageOptions.Image = CType(resources.GetObject("tabPage2.ImageOptions.Image"), System.Drawing.Image)
        Me.tabPage2.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage2.Size = New System.Drawing.Size(867, 614)
        '
        'txtConclusioni
        '
        Me.txtConclusioni.EditValue = ""
        Me.txtConclusioni.Location = New System.Drawing.Point(3, 380)
        Me.txtConclusioni.Name = "txtConclusioni"
        Me.txtConclusioni.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConclusioni.Properties.Appearance.Options.UseFont = True
        Me.txtConclusioni.Size = New System.Drawing.Size(846, 141)
        Me.txtConclusioni.TabIndex = 2
        '
        'txtDescDiagnosi
        '
        Me.txtDescDiagnosi.EditValue = ""
        Me.txtDescDiagnosi.Location = New System.Drawing.Point(5, 23)
        Me.txtDescDiagnosi.Name = "txtDescDiagnosi"
        Me.txtDescDiagnosi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescDiagnosi.Properties.Appearance.Options.UseFont = True
        Me.txtDescDiagnosi.Size = New System.Drawing.Size(844, 123)
        Me.txtDescDiagnosi.TabIndex = 0
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(5, 360)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(214, 14)
        Me.LabelControl12.TabIndex = 101
        Me.LabelControl12.Text = "Descrizione Conclusioni (Opzionale)"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Location = New System.Drawing.Point(7, 3)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(197, 14)
        Me.LabelControl11.TabIndex = 100
        Me.LabelControl11.Text = "Descrizione Diagnosi (Opzionale)"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(5, 164)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(119, 14)
        Me.LabelControl10.TabIndex = 99
        Me.LabelControl10.Text = "Descrizione Referto"
        '
        'txtReferto
        '
        Me.txtReferto.EditValue = ""
        Me.txtReferto.Location = New System.Drawing.Point(5, 184)
        Me.txtReferto.Name = "txtReferto"
        Me.txtReferto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferto.Properties.Appearance.Options.UseFont = True
        Me.txtReferto.Size = New System.Drawing.Size(844, 153)
        Me.txtReferto.TabIndex = 1
        '
        'tabPage4
        '
        Me.tabPage4.Caption = "Import PDF"
        Me.tabPage4.Controls.Add(Me.PdfViewer)
        Me.tabPage4.Controls.Add(Me.txtFileReferto)
        Me.tabPage4.ImageOptions.Image = CType(resources.GetObject("tabPage4.ImageOptions.Image"), System.Drawing.Image)
        Me.tabPage4.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage4.Name = "tabPage4"
        Me.tabPage4.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage4.Size = New System.Drawing.Size(867, 614)
        '
        'PdfViewer
        '
        Me.PdfViewer.AllowDrop = True
        Me.PdfViewer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PdfViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PdfViewer.Location = New System.Drawing.Point(19, 47)
        Me.PdfViewer.Name = "PdfViewer"
        Me.PdfViewer.Size = New System.Drawing.Size(833, 550)
        Me.PdfViewer.TabIndex = 128
        Me.PdfViewer.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.FitToWidth
        '
        'txtFileReferto
        '
        Me.txtFileReferto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileReferto.Location = New System.Drawing.Point(19, 17)
        Me.txtFileReferto.Name = "txtFileReferto"
        Me.txtFileReferto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileReferto.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions17.Image = CType(resources.GetObject("EditorButtonImageOptions17.Image"), System.Drawing.Image)
        EditorButtonImageOptions18.Image = CType(resources.GetObject("EditorButtonImageOptions18.Image"), System.Drawing.Image)
        Me.txtFileReferto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions17, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject65, SerializableAppearanceObject66, SerializableAppearanceObject67, SerializableAppearanceObject68, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions18, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject69, SerializableAppearanceObject70, SerializableAppearanceObject71, SerializableAppearanceObject72, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtFileReferto.Properties.ReadOnly = True
        Me.txtFileReferto.Size = New System.Drawing.Size(833, 24)
        Me.txtFileReferto.TabIndex = 127
        '
        'tabPage3
        '
        Me.tabPage3.Caption = "Suggerimenti/Controlli Consigliati"
        Me.tabPage3.Controls.Add(Me.txtControlli)
        Me.tabPage3.Controls.Add(Me.LabelControl16)
        Me.tabPage3.Controls.Add(Me.txtSuggerimenti)
        Me.tabPage3.Controls.Add(Me.LabelControl13)
        Me.tabPage3.ImageOptions.Image = CType(resources.GetObject("tabPage3.ImageOptions.Image"), System.Drawing.Image)
        Me.tabPage3.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage3.Name = "tabPage3"
        Me.tabPage3.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPage3.Size = New System.Drawing.Size(867, 614)
        '
        'txtControlli
        '
        Me.txtControlli.EditValue = ""
        Me.txtControlli.Location = New System.Drawing.Point(5, 294)
        Me.txtControlli.Name = "txtControlli"
        Me.txtControlli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtControlli.Properties.Appearance.Options.UseFont = True
        Me.txtControlli.Size = New System.Drawing.Size(844, 268)
        Me.txtControlli.TabIndex = 103
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Location = New System.Drawing.Point(7, 274)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(188, 14)
        Me.LabelControl16.TabIndex = 104
        Me.LabelControl16.Text = "Controlli Consigliati(Opzionale)"
        '
        'txtSuggerimenti
        '
        Me.txtSuggerimenti.EditValue = ""
        Me.txtSuggerimenti.Location = New System.Drawing.Point(3, 29)
        Me.txtSuggerimenti.Name = "txtSuggerimenti"
        Me.txtSuggerimenti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuggerimenti.Properties.Appearance.Options.UseFont = True
        Me.txtSuggerimenti.Size = New System.Drawing.Size(844, 239)
        Me.txtSuggerimenti.TabIndex = 101
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Location = New System.Drawing.Point(5, 9)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(155, 14)
        Me.LabelControl13.TabIndex = 102
        Me.LabelControl13.Text = "Suggerimenti (Opzionale)"
        '
        'btnEsegui
        '
        Me.btnEsegui.ImageOptions.Image = CType(resources.GetObject("btnEsegui.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsegui.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnEsegui.Location = New System.Drawing.Point(236, 656)
        Me.btnEsegui.Name = "btnEsegui"
        Me.btnEsegui.Size = New System.Drawing.Size(105, 56)
        Me.btnEsegui.TabIndex = 130
        Me.btnEsegui.Text = "Esegui"
        '
        'XfrmReferto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 718)
        Me.Controls.Add(Me.btnEsegui)
        Me.Controls.Add(Me.tab)
        Me.Controls.Add(Me.btnPulisciCampi)
        Me.Controls.Add(Me.btnEliminaReferto)
        Me.Controls.Add(Me.btnCerca)
        Me.Controls.Add(Me.btnEsci)
        Me.IconOptions.Image = CType(resources.GetObject("XfrmReferto.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "XfrmReferto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Referto"
        CType(Me.txtMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModalita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClassificazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConfidenzialita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipologiaAttivita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.tabPage1.PerformLayout()
        CType(Me.chkFirma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModulo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNRE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuGriglia.ResumeLayout(False)
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiagnosi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage2.ResumeLayout(False)
        Me.tabPage2.PerformLayout()
        CType(Me.txtConclusioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescDiagnosi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReferto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage4.ResumeLayout(False)
        CType(Me.txtFileReferto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage3.ResumeLayout(False)
        Me.tabPage3.PerformLayout()
        CType(Me.txtControlli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSuggerimenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
