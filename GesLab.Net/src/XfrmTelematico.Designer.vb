<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmTelematico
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
    'Può essere modificata con Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmTelematico))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAzienda = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtProtocollo = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnPrelevaCsv = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrelevaRic = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProtocollo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl1.TabIndex = 51
        Me.LabelControl1.Text = "Struttura"
        '
        'txtAzienda
        '
        Me.txtAzienda.Location = New System.Drawing.Point(94, 30)
        Me.txtAzienda.Name = "txtAzienda"
        Me.txtAzienda.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAzienda.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtAzienda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtAzienda.Properties.ReadOnly = True
        Me.txtAzienda.Size = New System.Drawing.Size(483, 26)
        Me.txtAzienda.TabIndex = 50
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 102)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl2.TabIndex = 52
        Me.LabelControl2.Text = "Protocollo Invio"
        '
        'txtProtocollo
        '
        Me.txtProtocollo.Location = New System.Drawing.Point(94, 89)
        Me.txtProtocollo.Name = "txtProtocollo"
        Me.txtProtocollo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocollo.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtProtocollo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtProtocollo.Size = New System.Drawing.Size(483, 26)
        Me.txtProtocollo.TabIndex = 53
        '
        'btnPrelevaCsv
        '
        Me.btnPrelevaCsv.ImageOptions.Image = CType(resources.GetObject("btnPrelevaCsv.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrelevaCsv.Location = New System.Drawing.Point(32, 163)
        Me.btnPrelevaCsv.Name = "btnPrelevaCsv"
        Me.btnPrelevaCsv.Size = New System.Drawing.Size(159, 56)
        Me.btnPrelevaCsv.TabIndex = 65
        Me.btnPrelevaCsv.Text = "Preleva Dettaglio Errori"
        '
        'btnPrelevaRic
        '
        Me.btnPrelevaRic.ImageOptions.Image = CType(resources.GetObject("btnPrelevaRic.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrelevaRic.Location = New System.Drawing.Point(224, 163)
        Me.btnPrelevaRic.Name = "btnPrelevaRic"
        Me.btnPrelevaRic.Size = New System.Drawing.Size(159, 56)
        Me.btnPrelevaRic.TabIndex = 66
        Me.btnPrelevaRic.Text = "Preleva Ricevuta"
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.Location = New System.Drawing.Point(418, 163)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(159, 56)
        Me.btnEsci.TabIndex = 67
        Me.btnEsci.Text = "Esci"
        '
        'XfrmTelematico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnEsci
        Me.ClientSize = New System.Drawing.Size(601, 255)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnPrelevaRic)
        Me.Controls.Add(Me.btnPrelevaCsv)
        Me.Controls.Add(Me.txtProtocollo)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtAzienda)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmTelematico.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XfrmTelematico"
        Me.Text = "Preleva Ricevute/Dettaglio Errori"
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProtocollo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAzienda As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtProtocollo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnPrelevaCsv As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrelevaRic As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
End Class
