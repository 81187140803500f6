<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class XfrmExport
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmExport))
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
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAzienda = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtEmissioneA = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.dtEmissioneDA = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.btnEsporta = New System.Windows.Forms.Button()
        Me.chkTrasferito = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNumDocA = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNumDocDa = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTrasferito.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumDocA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumDocDa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(4, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl1.TabIndex = 49
        Me.LabelControl1.Text = "Struttura"
        '
        'txtAzienda
        '
        Me.txtAzienda.Location = New System.Drawing.Point(54, 25)
        Me.txtAzienda.Name = "txtAzienda"
        Me.txtAzienda.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAzienda.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtAzienda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtAzienda.Properties.ReadOnly = True
        Me.txtAzienda.Size = New System.Drawing.Size(483, 26)
        Me.txtAzienda.TabIndex = 48
        '
        'dtEmissioneA
        '
        Me.dtEmissioneA.EditValue = Nothing
        Me.dtEmissioneA.EnterMoveNextControl = True
        Me.dtEmissioneA.Location = New System.Drawing.Point(311, 67)
        Me.dtEmissioneA.Name = "dtEmissioneA"
        Me.dtEmissioneA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEmissioneA.Properties.Appearance.Options.UseFont = True
        Me.dtEmissioneA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtEmissioneA.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.dtEmissioneA.Properties.BeepOnError = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.dtEmissioneA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.dtEmissioneA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtEmissioneA.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.ClassicNew
        Me.dtEmissioneA.Properties.MaskSettings.Set("mask", "d")
        Me.dtEmissioneA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtEmissioneA.Size = New System.Drawing.Size(125, 26)
        Me.dtEmissioneA.TabIndex = 54
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(286, 79)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl2.TabIndex = 53
        Me.LabelControl2.Text = "a"
        '
        'dtEmissioneDA
        '
        Me.dtEmissioneDA.EditValue = Nothing
        Me.dtEmissioneDA.EnterMoveNextControl = True
        Me.dtEmissioneDA.Location = New System.Drawing.Point(140, 67)
        Me.dtEmissioneDA.Name = "dtEmissioneDA"
        Me.dtEmissioneDA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEmissioneDA.Properties.Appearance.Options.UseFont = True
        Me.dtEmissioneDA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtEmissioneDA.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.dtEmissioneDA.Properties.BeepOnError = False
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.dtEmissioneDA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.dtEmissioneDA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtEmissioneDA.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.ClassicNew
        Me.dtEmissioneDA.Properties.MaskSettings.Set("mask", "d")
        Me.dtEmissioneDA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtEmissioneDA.Size = New System.Drawing.Size(125, 26)
        Me.dtEmissioneDA.TabIndex = 51
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(8, 79)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(111, 14)
        Me.LabelControl8.TabIndex = 52
        Me.LabelControl8.Text = "Data Emissione da"
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"), System.Drawing.Image)
        Me.btnEsci.Location = New System.Drawing.Point(330, 219)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(87, 56)
        Me.btnEsci.TabIndex = 61
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'btnEsporta
        '
        Me.btnEsporta.Image = CType(resources.GetObject("btnEsporta.Image"), System.Drawing.Image)
        Me.btnEsporta.Location = New System.Drawing.Point(150, 219)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(92, 56)
        Me.btnEsporta.TabIndex = 60
        Me.btnEsporta.UseVisualStyleBackColor = True
        '
        'chkTrasferito
        '
        Me.chkTrasferito.Location = New System.Drawing.Point(347, 177)
        Me.chkTrasferito.Name = "chkTrasferito"
        Me.chkTrasferito.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTrasferito.Properties.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.chkTrasferito.Properties.Appearance.Options.UseFont = True
        Me.chkTrasferito.Properties.Appearance.Options.UseForeColor = True
        Me.chkTrasferito.Properties.Caption = "Includi spese già trasferite"
        Me.chkTrasferito.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Far]
        Me.chkTrasferito.Size = New System.Drawing.Size(194, 19)
        Me.chkTrasferito.TabIndex = 62
        '
        'txtNumDocA
        '
        Me.txtNumDocA.EnterMoveNextControl = True
        Me.txtNumDocA.Location = New System.Drawing.Point(312, 121)
        Me.txtNumDocA.Name = "txtNumDocA"
        Me.txtNumDocA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDocA.Properties.Appearance.Options.UseFont = True
        Me.txtNumDocA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtNumDocA.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtNumDocA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtNumDocA.Size = New System.Drawing.Size(124, 24)
        Me.txtNumDocA.TabIndex = 73
        '
        'txtNumDocDa
        '
        Me.txtNumDocDa.EnterMoveNextControl = True
        Me.txtNumDocDa.Location = New System.Drawing.Point(140, 121)
        Me.txtNumDocDa.Name = "txtNumDocDa"
        Me.txtNumDocDa.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDocDa.Properties.Appearance.Options.UseFont = True
        Me.txtNumDocDa.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtNumDocDa.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        Me.txtNumDocDa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtNumDocDa.Size = New System.Drawing.Size(124, 24)
        Me.txtNumDocDa.TabIndex = 72
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(286, 131)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl5.TabIndex = 71
        Me.LabelControl5.Text = "a"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(7, 127)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(108, 14)
        Me.LabelControl3.TabIndex = 70
        Me.LabelControl3.Text = "N° Documento da"
        '
        'XfrmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnEsci
        Me.ClientSize = New System.Drawing.Size(553, 296)
        Me.Controls.Add(Me.txtNumDocA)
        Me.Controls.Add(Me.txtNumDocDa)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.chkTrasferito)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnEsporta)
        Me.Controls.Add(Me.dtEmissioneA)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.dtEmissioneDA)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtAzienda)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmExport.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XfrmExport"
        Me.Text = "Crea File XML"
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTrasferito.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumDocA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumDocDa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAzienda As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtEmissioneA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtEmissioneDA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents btnEsporta As System.Windows.Forms.Button
    Friend WithEvents chkTrasferito As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtNumDocA As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNumDocDa As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
