<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmCercaAppuntamento
    Inherits DevExpress.XtraEditors.XtraForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmCercaAppuntamento))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.txtData = New DevExpress.XtraEditors.DateEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DataAppuntamento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.OraAppuntamento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Nominativo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Descrizione = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Medico = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.btnCerca = New DevExpress.XtraEditors.SimpleButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFiltro = New DevExpress.XtraEditors.TextEdit()
        Me.btnChiudi = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtFiltro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtData
        '
        Me.txtData.EditValue = Nothing
        Me.txtData.Location = New System.Drawing.Point(758, 5)
        Me.txtData.Name = "txtData"
        Me.txtData.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtData.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.Properties.Appearance.Options.UseBackColor = True
        Me.txtData.Properties.Appearance.Options.UseFont = True
        Me.txtData.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtData.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtData.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtData.Properties.Mask.EditMask = ""
        Me.txtData.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtData.Size = New System.Drawing.Size(97, 24)
        Me.txtData.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(654, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Data di Partenza"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.gridVista)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 54)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1067, 503)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Elenco Appuntamenti Trovati"
        '
        'gridVista
        '
        Me.gridVista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVista.Location = New System.Drawing.Point(2, 23)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(1063, 478)
        Me.gridVista.TabIndex = 0
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.DataAppuntamento, Me.OraAppuntamento, Me.Nominativo, Me.Descrizione, Me.Medico})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.ReadOnly = True
        Me.grdVista.OptionsMenu.EnableColumnMenu = False
        Me.grdVista.OptionsMenu.EnableFooterMenu = False
        Me.grdVista.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdVista.OptionsView.EnableAppearanceEvenRow = True
        Me.grdVista.OptionsView.EnableAppearanceOddRow = True
        Me.grdVista.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways
        Me.grdVista.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.DataAppuntamento, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.OraAppuntamento, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'DataAppuntamento
        '
        Me.DataAppuntamento.Caption = "Data"
        Me.DataAppuntamento.DisplayFormat.FormatString = "D"
        Me.DataAppuntamento.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DataAppuntamento.FieldName = "StartTime"
        Me.DataAppuntamento.Name = "DataAppuntamento"
        Me.DataAppuntamento.Visible = True
        Me.DataAppuntamento.VisibleIndex = 0
        Me.DataAppuntamento.Width = 161
        '
        'OraAppuntamento
        '
        Me.OraAppuntamento.Caption = "Ora"
        Me.OraAppuntamento.FieldName = "OraAppuntamento"
        Me.OraAppuntamento.Name = "OraAppuntamento"
        Me.OraAppuntamento.Visible = True
        Me.OraAppuntamento.VisibleIndex = 1
        Me.OraAppuntamento.Width = 80
        '
        'Nominativo
        '
        Me.Nominativo.Caption = "Paziente"
        Me.Nominativo.FieldName = "Soggetto"
        Me.Nominativo.Name = "Nominativo"
        Me.Nominativo.Visible = True
        Me.Nominativo.VisibleIndex = 2
        Me.Nominativo.Width = 399
        '
        'Descrizione
        '
        Me.Descrizione.Caption = "Descrizione Appuntamento"
        Me.Descrizione.FieldName = "Descrizione"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Visible = True
        Me.Descrizione.VisibleIndex = 3
        Me.Descrizione.Width = 322
        '
        'Medico
        '
        Me.Medico.Caption = "Medico"
        Me.Medico.FieldName = "Medico"
        Me.Medico.Name = "Medico"
        Me.Medico.Visible = True
        Me.Medico.VisibleIndex = 4
        Me.Medico.Width = 150
        '
        'PanelControl2
        '
        Me.PanelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl2.Controls.Add(Me.btnCerca)
        Me.PanelControl2.Controls.Add(Me.Label2)
        Me.PanelControl2.Controls.Add(Me.txtData)
        Me.PanelControl2.Controls.Add(Me.Label1)
        Me.PanelControl2.Controls.Add(Me.txtFiltro)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 12)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1067, 36)
        Me.PanelControl2.TabIndex = 1
        '
        'btnCerca
        '
        Me.btnCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerca.ImageOptions.Image = CType(resources.GetObject("btnCerca.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCerca.Location = New System.Drawing.Point(962, 5)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(100, 22)
        Me.btnCerca.TabIndex = 32
        Me.btnCerca.Text = "Cerca"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Nominativo"
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(87, 5)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiltro.Properties.Appearance.Options.UseFont = True
        Me.txtFiltro.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFiltro.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtFiltro.Properties.MaxLength = 50
        Me.txtFiltro.Size = New System.Drawing.Size(561, 22)
        Me.txtFiltro.TabIndex = 23
        Me.txtFiltro.ToolTip = "Inserire campo da ricercare. Per ricercare valore contenuto all'interno della str" &
    "inga, anteporre il carattere % al campo."
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.ImageOptions.Image = CType(resources.GetObject("btnChiudi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(12, 563)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(143, 40)
        Me.btnChiudi.TabIndex = 31
        Me.btnChiudi.Text = "Chiudi"
        '
        'XfrmCercaAppuntamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1093, 608)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "XfrmCercaAppuntamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cerca Appuntamento"
        Me.TopMost = True
        CType(Me.txtData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.txtFiltro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtData As DevExpress.XtraEditors.DateEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnChiudi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents DataAppuntamento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Nominativo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Descrizione As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents OraAppuntamento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Medico As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCerca As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtFiltro As DevExpress.XtraEditors.TextEdit
End Class
