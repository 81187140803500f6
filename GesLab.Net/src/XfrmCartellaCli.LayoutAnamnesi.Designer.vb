Partial Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmCartellaCli))
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LabelControl18.Size = New System.Drawing.Size(57, 13)
        Me.LabelControl18.TabIndex = 34
        Me.LabelControl18.Text = "Vaccinazioni"
        Me.txtASL.Location = New System.Drawing.Point(883, 294)
        Me.txtASL.Name = "txtASL"
        Me.txtASL.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtASL.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtASL.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtASL.Properties.ReadOnly = True
        Me.txtASL.Size = New System.Drawing.Size(91, 20)
        Me.txtASL.TabIndex = 31
        Me.txtGruppoSangue.Location = New System.Drawing.Point(185, 294)
        Me.txtGruppoSangue.Name = "txtGruppoSangue"
        Me.txtGruppoSangue.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGruppoSangue.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtGruppoSangue.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtGruppoSangue.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGruppoSangue.Properties.ReadOnly = True
        Me.txtGruppoSangue.Size = New System.Drawing.Size(131, 20)
        Me.txtGruppoSangue.TabIndex = 25
        Me.LabelControl17.Location = New System.Drawing.Point(327, 396)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl17.TabIndex = 40
        Me.LabelControl17.Text = "Interventi subiti"
        Me.LabelControl16.Location = New System.Drawing.Point(325, 460)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(101, 13)
        Me.LabelControl16.TabIndex = 46
        Me.LabelControl16.Text = "Handicap psicomotori"
        Me.LabelControl15.Location = New System.Drawing.Point(13, 460)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl15.TabIndex = 44
        Me.LabelControl15.Text = "Protesi"
        Me.LabelControl14.Location = New System.Drawing.Point(647, 460)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(95, 13)
        Me.LabelControl14.TabIndex = 48
        Me.LabelControl14.Text = "Disfunzioni articolari"
        Me.LabelControl13.Location = New System.Drawing.Point(885, 277)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl13.TabIndex = 30
        Me.LabelControl13.Text = "ASL"
        Me.LabelControl12.Location = New System.Drawing.Point(188, 275)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl12.TabIndex = 24
        Me.LabelControl12.Text = "Gruppo sanguigno"
        Me.LabelControl10.Location = New System.Drawing.Point(102, 275)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl10.TabIndex = 22
        Me.LabelControl10.Text = "Altezza"
        Me.LabelControl9.Location = New System.Drawing.Point(11, 275)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(23, 13)
        Me.LabelControl9.TabIndex = 20
        Me.LabelControl9.Text = "Peso"
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseBackColor = True
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl2.ImageOptions.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelControl2.Location = New System.Drawing.Point(359, 250)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(227, 20)
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Informazioni Mediche"
        Me.txtIndirizzo.Enabled = False
        Me.txtIndirizzo.Location = New System.Drawing.Point(8, 124)
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIndirizzo.Properties.Appearance.Options.UseBackColor = True
        Me.txtIndirizzo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtIndirizzo.Properties.ReadOnly = True
        Me.txtIndirizzo.Size = New System.Drawing.Size(483, 20)
        Me.txtIndirizzo.TabIndex = 8
        Me.LabelControl11.Location = New System.Drawing.Point(8, 108)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl11.TabIndex = 7
        Me.LabelControl11.Text = "Via e numero civico"
        Me.LabelControl8.Location = New System.Drawing.Point(828, 65)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl8.TabIndex = 5
        Me.LabelControl8.Text = "Codice Fiscale"
        Me.LabelControl6.Location = New System.Drawing.Point(8, 64)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(84, 13)
        Me.LabelControl6.TabIndex = 1
        Me.LabelControl6.Text = "Nome e Cognome"
        Me.LabelControl5.Location = New System.Drawing.Point(361, 150)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(23, 13)
        Me.LabelControl5.TabIndex = 25
        Me.LabelControl5.Text = "Note"
        Me.LabelControl4.Location = New System.Drawing.Point(8, 148)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl4.TabIndex = 24
        Me.LabelControl4.Text = "Data Nascita"
        Me.LabelControl3.Location = New System.Drawing.Point(157, 148)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(95, 13)
        Me.LabelControl3.TabIndex = 23
        Me.LabelControl3.Text = "Contatto Telefonico"
        Me.txtNote.Enabled = False
        Me.txtNote.Location = New System.Drawing.Point(361, 166)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Properties.ReadOnly = True
        Me.txtNote.Size = New System.Drawing.Size(609, 77)
        Me.txtNote.TabIndex = 14
        Me.txtTelefono.Enabled = False
        Me.txtTelefono.Location = New System.Drawing.Point(157, 167)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTelefono.Properties.Appearance.Options.UseBackColor = True
        Me.txtTelefono.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtTelefono.Properties.ReadOnly = True
        Me.txtTelefono.Size = New System.Drawing.Size(198, 20)
        Me.txtTelefono.TabIndex = 13
        Me.txtCF.EditValue = ""
        Me.txtCF.Enabled = False
        Me.txtCF.Location = New System.Drawing.Point(828, 84)
        Me.txtCF.Name = "txtCF"
        Me.txtCF.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCF.Properties.Appearance.Options.UseBackColor = True
        Me.txtCF.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtCF.Properties.ReadOnly = True
        Me.txtCF.Size = New System.Drawing.Size(142, 20)
        Me.txtCF.TabIndex = 6
        Me.txtPr.EditValue = ""
        Me.txtPr.Enabled = False
        Me.txtPr.Location = New System.Drawing.Point(948, 124)
        Me.txtPr.Name = "txtPr"
        Me.txtPr.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPr.Properties.Appearance.Options.UseBackColor = True
        Me.txtPr.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtPr.Properties.ReadOnly = True
        Me.txtPr.Size = New System.Drawing.Size(22, 20)
        Me.txtPr.TabIndex = 11
        Me.txtLocalita.Enabled = False
        Me.txtLocalita.Location = New System.Drawing.Point(555, 124)
        Me.txtLocalita.Name = "txtLocalita"
        Me.txtLocalita.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLocalita.Properties.Appearance.Options.UseBackColor = True
        Me.txtLocalita.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtLocalita.Properties.ReadOnly = True
        Me.txtLocalita.Size = New System.Drawing.Size(387, 20)
        Me.txtLocalita.TabIndex = 10
        Me.txtCap.EditValue = ""
        Me.txtCap.Enabled = False
        Me.txtCap.Location = New System.Drawing.Point(497, 124)
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCap.Properties.Appearance.Options.UseBackColor = True
        Me.txtCap.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtCap.Properties.ReadOnly = True
        Me.txtCap.Size = New System.Drawing.Size(52, 20)
        Me.txtCap.TabIndex = 9
        Me.txtDataNascita.Enabled = False
        Me.txtDataNascita.Location = New System.Drawing.Point(8, 167)
        Me.txtDataNascita.Name = "txtDataNascita"
        Me.txtDataNascita.Properties.Appearance.BackColor = System.Drawing.Color.SkyBlue
        Me.txtDataNascita.Properties.Appearance.Options.UseBackColor = True
        Me.txtDataNascita.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDataNascita.Properties.ReadOnly = True
        Me.txtDataNascita.Size = New System.Drawing.Size(140, 20)
        Me.txtDataNascita.TabIndex = 12
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.LabelControl1.Location = New System.Drawing.Point(5, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(965, 23)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Dati Anagrafici Paziente"
        Me.txtPeso.Location = New System.Drawing.Point(11, 294)
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPeso.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPeso.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtPeso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txtPeso.Properties.ReadOnly = True
        Me.txtPeso.Size = New System.Drawing.Size(81, 20)
        Me.txtPeso.TabIndex = 21
        Me.txtAltezza.Location = New System.Drawing.Point(98, 294)
        Me.txtAltezza.Name = "txtAltezza"
        Me.txtAltezza.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAltezza.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtAltezza.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtAltezza.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.txtAltezza.Properties.ReadOnly = True
        Me.txtAltezza.Size = New System.Drawing.Size(81, 20)
        Me.txtAltezza.TabIndex = 23
        Me.txtPaziente.EditValue = ""
        Me.txtPaziente.Location = New System.Drawing.Point(8, 83)
        Me.txtPaziente.Name = "txtPaziente"
        Me.txtPaziente.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPaziente.Properties.Appearance.Options.UseBackColor = True
        Me.txtPaziente.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtPaziente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtPaziente.Properties.ReadOnly = True
        Me.txtPaziente.Size = New System.Drawing.Size(814, 22)
        Me.txtPaziente.TabIndex = 2
        Me.txtVaccinazioni.EditValue = ""
        Me.txtVaccinazioni.Location = New System.Drawing.Point(320, 345)
        Me.txtVaccinazioni.Name = "txtVaccinazioni"
        Me.txtVaccinazioni.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtVaccinazioni.Properties.Appearance.Options.UseBackColor = True
        Me.txtVaccinazioni.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVaccinazioni.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtVaccinazioni.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtVaccinazioni.Properties.MaxLength = 150
        Me.txtVaccinazioni.Properties.ReadOnly = True
        Me.txtVaccinazioni.Size = New System.Drawing.Size(319, 46)
        Me.txtVaccinazioni.TabIndex = 35
        Me.txtInterventi.Location = New System.Drawing.Point(320, 410)
        Me.txtInterventi.Name = "txtInterventi"
        Me.txtInterventi.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtInterventi.Properties.Appearance.Options.UseBackColor = True
        Me.txtInterventi.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtInterventi.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtInterventi.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtInterventi.Properties.MaxLength = 150
        Me.txtInterventi.Properties.ReadOnly = True
        Me.txtInterventi.Size = New System.Drawing.Size(319, 46)
        Me.txtInterventi.TabIndex = 41
        Me.txtAllergie.Location = New System.Drawing.Point(645, 345)
        Me.txtAllergie.Name = "txtAllergie"
        Me.txtAllergie.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtAllergie.Properties.Appearance.Options.UseBackColor = True
        Me.txtAllergie.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAllergie.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtAllergie.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtAllergie.Properties.MaxLength = 150
        Me.txtAllergie.Properties.ReadOnly = True
        Me.txtAllergie.Size = New System.Drawing.Size(329, 46)
        Me.txtAllergie.TabIndex = 37
        Me.txtMalattie.Location = New System.Drawing.Point(11, 411)
        Me.txtMalattie.Name = "txtMalattie"
        Me.txtMalattie.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtMalattie.Properties.Appearance.Options.UseBackColor = True
        Me.txtMalattie.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMalattie.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtMalattie.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtMalattie.Properties.MaxLength = 150
        Me.txtMalattie.Properties.ReadOnly = True
        Me.txtMalattie.Size = New System.Drawing.Size(304, 46)
        Me.txtMalattie.TabIndex = 39
        Me.txtPatologie.Location = New System.Drawing.Point(645, 410)
        Me.txtPatologie.Name = "txtPatologie"
        Me.txtPatologie.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtPatologie.Properties.Appearance.Options.UseBackColor = True
        Me.txtPatologie.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPatologie.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPatologie.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtPatologie.Properties.MaxLength = 150
        Me.txtPatologie.Properties.ReadOnly = True
        Me.txtPatologie.Size = New System.Drawing.Size(329, 46)
        Me.txtPatologie.TabIndex = 43
        Me.txtProtesi.Location = New System.Drawing.Point(11, 475)
        Me.txtProtesi.Name = "txtProtesi"
        Me.txtProtesi.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtProtesi.Properties.Appearance.Options.UseBackColor = True
        Me.txtProtesi.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtProtesi.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtProtesi.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtProtesi.Properties.MaxLength = 150
        Me.txtProtesi.Properties.ReadOnly = True
        Me.txtProtesi.Size = New System.Drawing.Size(304, 46)
        Me.txtProtesi.TabIndex = 45
        Me.txtHandicap.Location = New System.Drawing.Point(320, 475)
        Me.txtHandicap.Name = "txtHandicap"
        Me.txtHandicap.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtHandicap.Properties.Appearance.Options.UseBackColor = True
        Me.txtHandicap.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHandicap.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtHandicap.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtHandicap.Properties.MaxLength = 150
        Me.txtHandicap.Properties.ReadOnly = True
        Me.txtHandicap.Size = New System.Drawing.Size(319, 46)
        Me.txtHandicap.TabIndex = 47
        Me.txtDisfunzioni.Location = New System.Drawing.Point(645, 474)
        Me.txtDisfunzioni.Name = "txtDisfunzioni"
        Me.txtDisfunzioni.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDisfunzioni.Properties.Appearance.Options.UseBackColor = True
        Me.txtDisfunzioni.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDisfunzioni.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDisfunzioni.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDisfunzioni.Properties.MaxLength = 150
        Me.txtDisfunzioni.Properties.ReadOnly = True
        Me.txtDisfunzioni.Size = New System.Drawing.Size(329, 46)
        Me.txtDisfunzioni.TabIndex = 49
        Me.txtRaccomandazioni.Location = New System.Drawing.Point(11, 545)
        Me.txtRaccomandazioni.Name = "txtRaccomandazioni"
        Me.txtRaccomandazioni.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtRaccomandazioni.Properties.Appearance.Options.UseBackColor = True
        Me.txtRaccomandazioni.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRaccomandazioni.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRaccomandazioni.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtRaccomandazioni.Properties.MaxLength = 150
        Me.txtRaccomandazioni.Properties.ReadOnly = True
        Me.txtRaccomandazioni.Size = New System.Drawing.Size(304, 46)
        Me.txtRaccomandazioni.TabIndex = 51
        Me.txtFarmaci.Location = New System.Drawing.Point(320, 545)
        Me.txtFarmaci.Name = "txtFarmaci"
        Me.txtFarmaci.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtFarmaci.Properties.Appearance.Options.UseBackColor = True
        Me.txtFarmaci.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFarmaci.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtFarmaci.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtFarmaci.Properties.MaxLength = 150
        Me.txtFarmaci.Properties.ReadOnly = True
        Me.txtFarmaci.Size = New System.Drawing.Size(319, 46)
        Me.txtFarmaci.TabIndex = 53
        Me.TabPage2.Caption = "Terapie"
        Me.TabPage2.Controls.Add(Me.grpDiagnosi)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(986, 608)
        Me.grpDiagnosi.Controls.Add(Me.LabelControl66)
        Me.grpDiagnosi.Controls.Add(Me.LabelControl65)
        Me.grpDiagnosi.Controls.Add(Me.LabelControl64)
        Me.grpDiagnosi.Controls.Add(Me.LabelControl63)
        Me.grpDiagnosi.Controls.Add(Me.LabelControl62)
        Me.grpDiagnosi.Controls.Add(Me.LabelControl61)
        Me.grpDiagnosi.Controls.Add(Me.txtTerapia5)
        Me.grpDiagnosi.Controls.Add(Me.txtTerapia6)
        Me.grpDiagnosi.Controls.Add(Me.txtTerapia4)
        Me.grpDiagnosi.Controls.Add(Me.txtTerapia3)
        Me.grpDiagnosi.Controls.Add(Me.txtTerapia2)
        Me.grpDiagnosi.Controls.Add(Me.txtTerapia1)
        Me.grpDiagnosi.Controls.Add(Me.lblTerapia6)
        Me.grpDiagnosi.Controls.Add(Me.lblTerapia5)
        Me.grpDiagnosi.Controls.Add(Me.lblTerapia4)
        Me.grpDiagnosi.Controls.Add(Me.lblTerapia3)
        Me.grpDiagnosi.Controls.Add(Me.lblTerapia2)
        Me.grpDiagnosi.Controls.Add(Me.lblTerapia1)
        Me.grpDiagnosi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDiagnosi.Location = New System.Drawing.Point(0, 0)
        Me.grpDiagnosi.Name = "grpDiagnosi"
        Me.grpDiagnosi.Size = New System.Drawing.Size(986, 608)
        Me.grpDiagnosi.TabIndex = 1
        Me.grpDiagnosi.Text = "Terapie"
        Me.txtTerapia5.EditValue = ""
        Me.txtTerapia5.Location = New System.Drawing.Point(12, 456)
        Me.txtTerapia5.Name = "txtTerapia5"
        Me.txtTerapia5.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtTerapia5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerapia5.Properties.Appearance.Options.UseBackColor = True
        Me.txtTerapia5.Properties.Appearance.Options.UseFont = True
        Me.txtTerapia5.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTerapia5.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTerapia5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtTerapia5.Properties.MaxLength = 200
        Me.txtTerapia5.Properties.ReadOnly = True
        Me.txtTerapia5.Size = New System.Drawing.Size(470, 140)
        Me.txtTerapia5.TabIndex = 46
        Me.txtTerapia6.EditValue = ""
        Me.txtTerapia6.Location = New System.Drawing.Point(488, 456)
        Me.txtTerapia6.Name = "txtTerapia6"
        Me.txtTerapia6.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtTerapia6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerapia6.Properties.Appearance.Options.UseBackColor = True
        Me.txtTerapia6.Properties.Appearance.Options.UseFont = True
        Me.txtTerapia6.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTerapia6.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTerapia6.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtTerapia6.Properties.MaxLength = 200
        Me.txtTerapia6.Properties.ReadOnly = True
        Me.txtTerapia6.Size = New System.Drawing.Size(479, 140)
        Me.txtTerapia6.TabIndex = 47
        Me.txtTerapia4.EditValue = ""
        Me.txtTerapia4.Location = New System.Drawing.Point(488, 248)
        Me.txtTerapia4.Name = "txtTerapia4"
        Me.txtTerapia4.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtTerapia4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerapia4.Properties.Appearance.Options.UseBackColor = True
        Me.txtTerapia4.Properties.Appearance.Options.UseFont = True
        Me.txtTerapia4.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTerapia4.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTerapia4.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtTerapia4.Properties.MaxLength = 200
        Me.txtTerapia4.Properties.ReadOnly = True
        Me.txtTerapia4.Size = New System.Drawing.Size(479, 140)
        Me.txtTerapia4.TabIndex = 45
        Me.txtTerapia3.EditValue = ""
        Me.txtTerapia3.Location = New System.Drawing.Point(12, 248)
        Me.txtTerapia3.Name = "txtTerapia3"
        Me.txtTerapia3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtTerapia3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerapia3.Properties.Appearance.Options.UseBackColor = True
        Me.txtTerapia3.Properties.Appearance.Options.UseFont = True
        Me.txtTerapia3.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTerapia3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTerapia3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtTerapia3.Properties.MaxLength = 200
        Me.txtTerapia3.Properties.ReadOnly = True
        Me.txtTerapia3.Size = New System.Drawing.Size(470, 140)
        Me.txtTerapia3.TabIndex = 44
        Me.txtTerapia2.EditValue = ""
        Me.txtTerapia2.Location = New System.Drawing.Point(488, 55)
        Me.txtTerapia2.Name = "txtTerapia2"
        Me.txtTerapia2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtTerapia2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerapia2.Properties.Appearance.Options.UseBackColor = True
        Me.txtTerapia2.Properties.Appearance.Options.UseFont = True
        Me.txtTerapia2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTerapia2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTerapia2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtTerapia2.Properties.MaxLength = 200
        Me.txtTerapia2.Properties.ReadOnly = True
        Me.txtTerapia2.Size = New System.Drawing.Size(479, 140)
        Me.txtTerapia2.TabIndex = 43
        Me.txtTerapia1.EditValue = ""
        Me.txtTerapia1.Location = New System.Drawing.Point(12, 55)
        Me.txtTerapia1.Name = "txtTerapia1"
        Me.txtTerapia1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtTerapia1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerapia1.Properties.Appearance.Options.UseBackColor = True
        Me.txtTerapia1.Properties.Appearance.Options.UseFont = True
        Me.txtTerapia1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTerapia1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTerapia1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtTerapia1.Properties.MaxLength = 200
        Me.txtTerapia1.Properties.ReadOnly = True
        Me.txtTerapia1.Size = New System.Drawing.Size(470, 140)
        Me.txtTerapia1.TabIndex = 42
        Me.lblTerapia6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerapia6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTerapia6.Appearance.Options.UseFont = True
        Me.lblTerapia6.Appearance.Options.UseForeColor = True
        Me.lblTerapia6.Location = New System.Drawing.Point(488, 437)
        Me.lblTerapia6.Name = "lblTerapia6"
        Me.lblTerapia6.Size = New System.Drawing.Size(55, 16)
        Me.lblTerapia6.TabIndex = 41
        Me.lblTerapia6.Text = "Terapia 6"
        Me.lblTerapia5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerapia5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTerapia5.Appearance.Options.UseFont = True
        Me.lblTerapia5.Appearance.Options.UseForeColor = True
        Me.lblTerapia5.Location = New System.Drawing.Point(12, 437)
        Me.lblTerapia5.Name = "lblTerapia5"
        Me.lblTerapia5.Size = New System.Drawing.Size(55, 16)
        Me.lblTerapia5.TabIndex = 40
        Me.lblTerapia5.Text = "Terapia 5"
        Me.lblTerapia4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerapia4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTerapia4.Appearance.Options.UseFont = True
        Me.lblTerapia4.Appearance.Options.UseForeColor = True
        Me.lblTerapia4.Location = New System.Drawing.Point(488, 229)
        Me.lblTerapia4.Name = "lblTerapia4"
        Me.lblTerapia4.Size = New System.Drawing.Size(55, 16)
        Me.lblTerapia4.TabIndex = 39
        Me.lblTerapia4.Text = "Terapia 4"
        Me.lblTerapia3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerapia3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTerapia3.Appearance.Options.UseFont = True
        Me.lblTerapia3.Appearance.Options.UseForeColor = True
        Me.lblTerapia3.Location = New System.Drawing.Point(12, 229)
        Me.lblTerapia3.Name = "lblTerapia3"
        Me.lblTerapia3.Size = New System.Drawing.Size(55, 16)
        Me.lblTerapia3.TabIndex = 38
        Me.lblTerapia3.Text = "Terapia 3"
        Me.lblTerapia2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerapia2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTerapia2.Appearance.Options.UseFont = True
        Me.lblTerapia2.Appearance.Options.UseForeColor = True
        Me.lblTerapia2.Location = New System.Drawing.Point(488, 36)
        Me.lblTerapia2.Name = "lblTerapia2"
        Me.lblTerapia2.Size = New System.Drawing.Size(55, 16)
        Me.lblTerapia2.TabIndex = 37
        Me.lblTerapia2.Text = "Terapia 2"
        Me.lblTerapia1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerapia1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTerapia1.Appearance.Options.UseFont = True
        Me.lblTerapia1.Appearance.Options.UseForeColor = True
        Me.lblTerapia1.Location = New System.Drawing.Point(12, 36)
        Me.lblTerapia1.Name = "lblTerapia1"
        Me.lblTerapia1.Size = New System.Drawing.Size(55, 16)
        Me.lblTerapia1.TabIndex = 36
        Me.lblTerapia1.Text = "Terapia 1"
        Me.TabPage3.Caption = "Stato Dentale"
        Me.TabPage3.Controls.Add(Me.grpStatoDentale)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(986, 608)
        Me.grpStatoDentale.Appearance.BackColor = System.Drawing.Color.White
        Me.grpStatoDentale.Appearance.Options.UseBackColor = True
        Me.grpStatoDentale.Controls.Add(Me.pic41)
        Me.grpStatoDentale.Controls.Add(Me.pic31)
        Me.grpStatoDentale.Controls.Add(Me.pic32)
        Me.grpStatoDentale.Controls.Add(Me.pic33)
        Me.grpStatoDentale.Controls.Add(Me.pic34)
        Me.grpStatoDentale.Controls.Add(Me.pic35)
        Me.grpStatoDentale.Controls.Add(Me.pic36)
        Me.grpStatoDentale.Controls.Add(Me.pic37)
        Me.grpStatoDentale.Controls.Add(Me.pic38)
        Me.grpStatoDentale.Controls.Add(Me.pic42)
        Me.grpStatoDentale.Controls.Add(Me.pic43)
        Me.grpStatoDentale.Controls.Add(Me.pic44)
        Me.grpStatoDentale.Controls.Add(Me.pic45)
        Me.grpStatoDentale.Controls.Add(Me.pic46)
        Me.grpStatoDentale.Controls.Add(Me.pic48)
        Me.grpStatoDentale.Controls.Add(Me.pic22)
        Me.grpStatoDentale.Controls.Add(Me.pic24)
        Me.grpStatoDentale.Controls.Add(Me.pic25)
        Me.grpStatoDentale.Controls.Add(Me.pic26)
        Me.grpStatoDentale.Controls.Add(Me.pic27)
        Me.grpStatoDentale.Controls.Add(Me.pic28)
        Me.grpStatoDentale.Controls.Add(Me.pic23)
        Me.grpStatoDentale.Controls.Add(Me.pic21)
        Me.grpStatoDentale.Controls.Add(Me.pic11)
        Me.grpStatoDentale.Controls.Add(Me.pic12)
        Me.grpStatoDentale.Controls.Add(Me.pic13)
        Me.grpStatoDentale.Controls.Add(Me.pic14)
        Me.grpStatoDentale.Controls.Add(Me.pic18)
        Me.grpStatoDentale.Controls.Add(Me.pic17)
        Me.grpStatoDentale.Controls.Add(Me.pic16)
        Me.grpStatoDentale.Controls.Add(Me.pic15)
        Me.grpStatoDentale.Controls.Add(Me.SeparatorControl1)
        Me.grpStatoDentale.Controls.Add(Me.txtDente31)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl41)
        Me.grpStatoDentale.Controls.Add(Me.txtDente41)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl42)
        Me.grpStatoDentale.Controls.Add(Me.txtDente32)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl43)
        Me.grpStatoDentale.Controls.Add(Me.txtDente42)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl44)
        Me.grpStatoDentale.Controls.Add(Me.txtDente33)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl45)
        Me.grpStatoDentale.Controls.Add(Me.txtDente43)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl46)
        Me.grpStatoDentale.Controls.Add(Me.txtDente34)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl47)
        Me.grpStatoDentale.Controls.Add(Me.txtDente44)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl48)
        Me.grpStatoDentale.Controls.Add(Me.txtDente35)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl49)
        Me.grpStatoDentale.Controls.Add(Me.txtDente45)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl50)
        Me.grpStatoDentale.Controls.Add(Me.txtDente36)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl51)
        Me.grpStatoDentale.Controls.Add(Me.txtDente46)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl52)
        Me.grpStatoDentale.Controls.Add(Me.txtDente37)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl53)
        Me.grpStatoDentale.Controls.Add(Me.txtDente47)
    End Sub
End Class
