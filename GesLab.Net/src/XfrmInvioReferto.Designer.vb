<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmInvioReferto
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmInvioReferto))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.btnFiltra = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.txtResponsabileInvio = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.datareferto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.medicorefertante = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.paziente = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnInvia = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtResponsabileInvio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(9, 17)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(115, 14)
        Me.LabelControl3.TabIndex = 89
        Me.LabelControl3.Text = "Responsabile Invio"
        '
        'btnFiltra
        '
        Me.btnFiltra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltra.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFiltra.ImageOptions.Image = CType(resources.GetObject("btnFiltra.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFiltra.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnFiltra.Location = New System.Drawing.Point(828, 17)
        Me.btnFiltra.Name = "btnFiltra"
        Me.btnFiltra.Size = New System.Drawing.Size(154, 51)
        Me.btnFiltra.TabIndex = 94
        Me.btnFiltra.Text = "Filtra"
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnEsci.Location = New System.Drawing.Point(824, 518)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(154, 56)
        Me.btnEsci.TabIndex = 93
        Me.btnEsci.Text = "Esci"
        '
        'txtResponsabileInvio
        '
        Me.txtResponsabileInvio.Location = New System.Drawing.Point(130, 14)
        Me.txtResponsabileInvio.Name = "txtResponsabileInvio"
        Me.txtResponsabileInvio.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponsabileInvio.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtResponsabileInvio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtResponsabileInvio.Properties.ReadOnly = True
        Me.txtResponsabileInvio.Size = New System.Drawing.Size(682, 24)
        Me.txtResponsabileInvio.TabIndex = 88
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.gridVista)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 42)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(801, 532)
        Me.GroupBox3.TabIndex = 96
        Me.GroupBox3.TabStop = False
        '
        'gridVista
        '
        Me.gridVista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVista.Location = New System.Drawing.Point(3, 17)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(795, 512)
        Me.gridVista.TabIndex = 56
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Id, Me.datareferto, Me.medicorefertante, Me.paziente})
        Me.grdVista.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsSelection.MultiSelect = True
        Me.grdVista.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.EnableAppearanceEvenRow = True
        Me.grdVista.OptionsView.EnableAppearanceOddRow = True
        Me.grdVista.OptionsView.ShowAutoFilterRow = True
        Me.grdVista.OptionsView.ShowFooter = True
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'Id
        '
        Me.Id.Caption = "IdReferto"
        Me.Id.FieldName = "IdReferto"
        Me.Id.Name = "Id"
        '
        'datareferto
        '
        Me.datareferto.Caption = "Data Referto"
        Me.datareferto.FieldName = "DataReferto"
        Me.datareferto.Name = "datareferto"
        Me.datareferto.OptionsColumn.ReadOnly = True
        Me.datareferto.Visible = True
        Me.datareferto.VisibleIndex = 1
        Me.datareferto.Width = 100
        '
        'medicorefertante
        '
        Me.medicorefertante.Caption = "Medico Refertante"
        Me.medicorefertante.FieldName = "MedicoRefertante"
        Me.medicorefertante.Name = "medicorefertante"
        Me.medicorefertante.OptionsColumn.ReadOnly = True
        Me.medicorefertante.Visible = True
        Me.medicorefertante.VisibleIndex = 2
        Me.medicorefertante.Width = 250
        '
        'paziente
        '
        Me.paziente.Caption = "Nominativo Paziente"
        Me.paziente.FieldName = "Paziente"
        Me.paziente.Name = "paziente"
        Me.paziente.Visible = True
        Me.paziente.VisibleIndex = 3
        Me.paziente.Width = 330
        '
        'btnInvia
        '
        Me.btnInvia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInvia.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnInvia.ImageOptions.Image = CType(resources.GetObject("btnInvia.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInvia.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnInvia.Location = New System.Drawing.Point(824, 444)
        Me.btnInvia.Name = "btnInvia"
        Me.btnInvia.Size = New System.Drawing.Size(154, 56)
        Me.btnInvia.TabIndex = 97
        Me.btnInvia.Text = "Invia"
        '
        'XfrmInvioReferto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 586)
        Me.Controls.Add(Me.btnInvia)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnFiltra)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.txtResponsabileInvio)
        Me.Name = "XfrmInvioReferto"
        Me.Text = "Invio Referti"
        CType(Me.txtResponsabileInvio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents btnFiltra As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtResponsabileInvio As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents datareferto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents medicorefertante As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents paziente As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnInvia As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Id As DevExpress.XtraGrid.Columns.GridColumn
End Class
