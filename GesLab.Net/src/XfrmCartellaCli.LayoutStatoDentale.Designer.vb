Partial Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmCartellaCli))
        Me.grpStatoDentale.Controls.Add(Me.LabelControl54)
        Me.grpStatoDentale.Controls.Add(Me.txtDente38)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl55)
        Me.grpStatoDentale.Controls.Add(Me.txtDente48)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl56)
        Me.grpStatoDentale.Controls.Add(Me.txtDente28)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl38)
        Me.grpStatoDentale.Controls.Add(Me.txtDente18)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl40)
        Me.grpStatoDentale.Controls.Add(Me.txtDente27)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl36)
        Me.grpStatoDentale.Controls.Add(Me.txtDente17)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl37)
        Me.grpStatoDentale.Controls.Add(Me.txtDente26)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl34)
        Me.grpStatoDentale.Controls.Add(Me.txtDente16)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl35)
        Me.grpStatoDentale.Controls.Add(Me.txtDente25)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl32)
        Me.grpStatoDentale.Controls.Add(Me.txtDente15)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl33)
        Me.grpStatoDentale.Controls.Add(Me.txtDente24)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl28)
        Me.grpStatoDentale.Controls.Add(Me.txtDente14)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl29)
        Me.grpStatoDentale.Controls.Add(Me.txtDente23)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl26)
        Me.grpStatoDentale.Controls.Add(Me.txtDente13)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl27)
        Me.grpStatoDentale.Controls.Add(Me.txtDente22)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl7)
        Me.grpStatoDentale.Controls.Add(Me.txtDente12)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl25)
        Me.grpStatoDentale.Controls.Add(Me.txtDente21)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl31)
        Me.grpStatoDentale.Controls.Add(Me.txtDente11)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl30)
        Me.grpStatoDentale.Controls.Add(Me.LabelControl39)
        Me.grpStatoDentale.Controls.Add(Me.pic47)
        Me.grpStatoDentale.Controls.Add(Me.picGenerale)
        Me.grpStatoDentale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpStatoDentale.Location = New System.Drawing.Point(0, 0)
        Me.grpStatoDentale.Name = "grpStatoDentale"
        Me.grpStatoDentale.Size = New System.Drawing.Size(986, 608)
        Me.grpStatoDentale.TabIndex = 64
        Me.grpStatoDentale.Text = "Stato Dentale"
        '
        'pic41
        '
        Me.pic41.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic41.EditValue = resources.GetObject("pic41.EditValue")
        Me.pic41.Location = New System.Drawing.Point(790, 468)
        Me.pic41.Name = "pic41"
        Me.pic41.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic41.Properties.Appearance.Options.UseBackColor = True
        Me.pic41.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic41.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic41.Size = New System.Drawing.Size(16, 16)
        Me.pic41.TabIndex = 165
        Me.pic41.Visible = False
        '
        'pic31
        '
        Me.pic31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic31.EditValue = resources.GetObject("pic31.EditValue")
        Me.pic31.Location = New System.Drawing.Point(812, 468)
        Me.pic31.Name = "pic31"
        Me.pic31.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic31.Properties.Appearance.Options.UseBackColor = True
        Me.pic31.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic31.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic31.Size = New System.Drawing.Size(16, 16)
        Me.pic31.TabIndex = 164
        Me.pic31.Visible = False
        '
        'pic32
        '
        Me.pic32.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic32.EditValue = resources.GetObject("pic32.EditValue")
        Me.pic32.Location = New System.Drawing.Point(836, 462)
        Me.pic32.Name = "pic32"
        Me.pic32.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic32.Properties.Appearance.Options.UseBackColor = True
        Me.pic32.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic32.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic32.Size = New System.Drawing.Size(16, 16)
        Me.pic32.TabIndex = 163
        Me.pic32.Visible = False
        '
        'pic33
        '
        Me.pic33.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic33.EditValue = resources.GetObject("pic33.EditValue")
        Me.pic33.Location = New System.Drawing.Point(857, 448)
        Me.pic33.Name = "pic33"
        Me.pic33.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic33.Properties.Appearance.Options.UseBackColor = True
        Me.pic33.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic33.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic33.Size = New System.Drawing.Size(16, 16)
        Me.pic33.TabIndex = 162
        Me.pic33.Visible = False
        '
        'pic34
        '
        Me.pic34.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic34.EditValue = resources.GetObject("pic34.EditValue")
        Me.pic34.Location = New System.Drawing.Point(868, 426)
        Me.pic34.Name = "pic34"
        Me.pic34.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic34.Properties.Appearance.Options.UseBackColor = True
        Me.pic34.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic34.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic34.Size = New System.Drawing.Size(16, 16)
        Me.pic34.TabIndex = 161
        Me.pic34.Visible = False
        '
        'pic35
        '
        Me.pic35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic35.EditValue = resources.GetObject("pic35.EditValue")
        Me.pic35.Location = New System.Drawing.Point(878, 404)
        Me.pic35.Name = "pic35"
        Me.pic35.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic35.Properties.Appearance.Options.UseBackColor = True
        Me.pic35.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic35.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic35.Size = New System.Drawing.Size(16, 16)
        Me.pic35.TabIndex = 160
        Me.pic35.Visible = False
        '
        'pic36
        '
        Me.pic36.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic36.EditValue = resources.GetObject("pic36.EditValue")
        Me.pic36.Location = New System.Drawing.Point(887, 379)
        Me.pic36.Name = "pic36"
        Me.pic36.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic36.Properties.Appearance.Options.UseBackColor = True
        Me.pic36.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic36.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic36.Size = New System.Drawing.Size(16, 16)
        Me.pic36.TabIndex = 159
        Me.pic36.Visible = False
        '
        'pic37
        '
        Me.pic37.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic37.EditValue = resources.GetObject("pic37.EditValue")
        Me.pic37.Location = New System.Drawing.Point(896, 352)
        Me.pic37.Name = "pic37"
        Me.pic37.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic37.Properties.Appearance.Options.UseBackColor = True
        Me.pic37.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic37.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic37.Size = New System.Drawing.Size(16, 16)
        Me.pic37.TabIndex = 158
        Me.pic37.Visible = False
        '
        'pic38
        '
        Me.pic38.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic38.EditValue = resources.GetObject("pic38.EditValue")
        Me.pic38.Location = New System.Drawing.Point(899, 321)
        Me.pic38.Name = "pic38"
        Me.pic38.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic38.Properties.Appearance.Options.UseBackColor = True
        Me.pic38.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic38.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic38.Size = New System.Drawing.Size(16, 16)
        Me.pic38.TabIndex = 157
        Me.pic38.Visible = False
        '
        'pic42
        '
        Me.pic42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic42.EditValue = resources.GetObject("pic42.EditValue")
        Me.pic42.Location = New System.Drawing.Point(770, 462)
        Me.pic42.Name = "pic42"
        Me.pic42.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic42.Properties.Appearance.Options.UseBackColor = True
        Me.pic42.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic42.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic42.Size = New System.Drawing.Size(16, 16)
        Me.pic42.TabIndex = 156
        Me.pic42.Visible = False
        '
        'pic43
        '
        Me.pic43.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic43.EditValue = resources.GetObject("pic43.EditValue")
        Me.pic43.Location = New System.Drawing.Point(750, 447)
        Me.pic43.Name = "pic43"
        Me.pic43.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic43.Properties.Appearance.Options.UseBackColor = True
        Me.pic43.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic43.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic43.Size = New System.Drawing.Size(16, 16)
        Me.pic43.TabIndex = 155
        Me.pic43.Visible = False
        '
        'pic44
        '
        Me.pic44.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic44.EditValue = resources.GetObject("pic44.EditValue")
        Me.pic44.Location = New System.Drawing.Point(734, 426)
        Me.pic44.Name = "pic44"
        Me.pic44.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic44.Properties.Appearance.Options.UseBackColor = True
        Me.pic44.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic44.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic44.Size = New System.Drawing.Size(16, 16)
        Me.pic44.TabIndex = 154
        Me.pic44.Visible = False
        '
        'pic45
        '
        Me.pic45.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic45.EditValue = resources.GetObject("pic45.EditValue")
        Me.pic45.Location = New System.Drawing.Point(722, 406)
        Me.pic45.Name = "pic45"
        Me.pic45.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic45.Properties.Appearance.Options.UseBackColor = True
        Me.pic45.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic45.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic45.Size = New System.Drawing.Size(16, 16)
        Me.pic45.TabIndex = 153
        Me.pic45.Visible = False
        '
        'pic46
        '
        Me.pic46.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic46.EditValue = resources.GetObject("pic46.EditValue")
        Me.pic46.Location = New System.Drawing.Point(713, 380)
        Me.pic46.Name = "pic46"
        Me.pic46.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic46.Properties.Appearance.Options.UseBackColor = True
        Me.pic46.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic46.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic46.Size = New System.Drawing.Size(16, 16)
        Me.pic46.TabIndex = 152
        Me.pic46.Visible = False
        '
        'pic48
        '
        Me.pic48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic48.EditValue = resources.GetObject("pic48.EditValue")
        Me.pic48.Location = New System.Drawing.Point(700, 325)
        Me.pic48.Name = "pic48"
        Me.pic48.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic48.Properties.Appearance.Options.UseBackColor = True
        Me.pic48.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic48.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic48.Size = New System.Drawing.Size(16, 16)
        Me.pic48.TabIndex = 150
        Me.pic48.Visible = False
        '
        'pic22
        '
        Me.pic22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic22.EditValue = resources.GetObject("pic22.EditValue")
        Me.pic22.Location = New System.Drawing.Point(834, 112)
        Me.pic22.Name = "pic22"
        Me.pic22.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic22.Properties.Appearance.Options.UseBackColor = True
        Me.pic22.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic22.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic22.Size = New System.Drawing.Size(16, 16)
        Me.pic22.TabIndex = 149
        Me.pic22.Visible = False
        '
        'pic24
        '
        Me.pic24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic24.EditValue = resources.GetObject("pic24.EditValue")
        Me.pic24.Location = New System.Drawing.Point(866, 148)
        Me.pic24.Name = "pic24"
        Me.pic24.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic24.Properties.Appearance.Options.UseBackColor = True
        Me.pic24.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic24.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic24.Size = New System.Drawing.Size(16, 16)
        Me.pic24.TabIndex = 148
        Me.pic24.Visible = False
        '
        'pic25
        '
        Me.pic25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic25.EditValue = resources.GetObject("pic25.EditValue")
        Me.pic25.Location = New System.Drawing.Point(876, 170)
        Me.pic25.Name = "pic25"
        Me.pic25.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic25.Properties.Appearance.Options.UseBackColor = True
        Me.pic25.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic25.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic25.Size = New System.Drawing.Size(16, 16)
        Me.pic25.TabIndex = 147
        Me.pic25.Visible = False
        '
        'pic26
        '
        Me.pic26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic26.EditValue = resources.GetObject("pic26.EditValue")
        Me.pic26.Location = New System.Drawing.Point(888, 196)
        Me.pic26.Name = "pic26"
        Me.pic26.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic26.Properties.Appearance.Options.UseBackColor = True
        Me.pic26.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic26.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic26.Size = New System.Drawing.Size(16, 16)
        Me.pic26.TabIndex = 146
        Me.pic26.Visible = False
        '
        'pic27
        '
        Me.pic27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic27.EditValue = resources.GetObject("pic27.EditValue")
        Me.pic27.Location = New System.Drawing.Point(894, 223)
        Me.pic27.Name = "pic27"
        Me.pic27.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic27.Properties.Appearance.Options.UseBackColor = True
        Me.pic27.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic27.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic27.Size = New System.Drawing.Size(16, 16)
        Me.pic27.TabIndex = 145
        Me.pic27.Visible = False
        '
        'pic28
        '
        Me.pic28.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic28.EditValue = resources.GetObject("pic28.EditValue")
        Me.pic28.Location = New System.Drawing.Point(899, 253)
        Me.pic28.Name = "pic28"
        Me.pic28.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic28.Properties.Appearance.Options.UseBackColor = True
        Me.pic28.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic28.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic28.Size = New System.Drawing.Size(16, 16)
        Me.pic28.TabIndex = 144
        Me.pic28.Visible = False
        '
        'pic23
        '
        Me.pic23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic23.EditValue = resources.GetObject("pic23.EditValue")
        Me.pic23.Location = New System.Drawing.Point(856, 126)
        Me.pic23.Name = "pic23"
        Me.pic23.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic23.Properties.Appearance.Options.UseBackColor = True
        Me.pic23.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic23.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic23.Size = New System.Drawing.Size(16, 16)
        Me.pic23.TabIndex = 143
        Me.pic23.Visible = False
        '
        'pic21
        '
        Me.pic21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic21.EditValue = resources.GetObject("pic21.EditValue")
        Me.pic21.Location = New System.Drawing.Point(812, 98)
        Me.pic21.Name = "pic21"
        Me.pic21.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic21.Properties.Appearance.Options.UseBackColor = True
        Me.pic21.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic21.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic21.Size = New System.Drawing.Size(16, 16)
        Me.pic21.TabIndex = 142
        Me.pic21.Visible = False
        '
        'pic11
        '
        Me.pic11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic11.EditValue = resources.GetObject("pic11.EditValue")
        Me.pic11.Location = New System.Drawing.Point(786, 98)
        Me.pic11.Name = "pic11"
        Me.pic11.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic11.Properties.Appearance.Options.UseBackColor = True
        Me.pic11.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic11.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic11.Size = New System.Drawing.Size(16, 16)
        Me.pic11.TabIndex = 141
        Me.pic11.Visible = False
        '
        'pic12
        '
        Me.pic12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic12.EditValue = resources.GetObject("pic12.EditValue")
        Me.pic12.Location = New System.Drawing.Point(759, 112)
        Me.pic12.Name = "pic12"
        Me.pic12.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic12.Properties.Appearance.Options.UseBackColor = True
        Me.pic12.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic12.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic12.Size = New System.Drawing.Size(16, 16)
        Me.pic12.TabIndex = 140
        Me.pic12.Visible = False
        '
        'pic13
        '
        Me.pic13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic13.EditValue = resources.GetObject("pic13.EditValue")
        Me.pic13.Location = New System.Drawing.Point(741, 126)
        Me.pic13.Name = "pic13"
        Me.pic13.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic13.Properties.Appearance.Options.UseBackColor = True
        Me.pic13.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic13.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic13.Size = New System.Drawing.Size(16, 16)
        Me.pic13.TabIndex = 139
        Me.pic13.Visible = False
        '
        'pic14
        '
        Me.pic14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic14.EditValue = resources.GetObject("pic14.EditValue")
        Me.pic14.Location = New System.Drawing.Point(722, 148)
        Me.pic14.Name = "pic14"
        Me.pic14.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic14.Properties.Appearance.Options.UseBackColor = True
        Me.pic14.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic14.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic14.Size = New System.Drawing.Size(16, 16)
        Me.pic14.TabIndex = 138
        Me.pic14.Visible = False
        '
        'pic18
        '
        Me.pic18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic18.EditValue = resources.GetObject("pic18.EditValue")
        Me.pic18.Location = New System.Drawing.Point(700, 253)
        Me.pic18.Name = "pic18"
        Me.pic18.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic18.Properties.Appearance.Options.UseBackColor = True
        Me.pic18.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic18.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic18.Size = New System.Drawing.Size(16, 16)
        Me.pic18.TabIndex = 137
        Me.pic18.Visible = False
        '
        'pic17
        '
        Me.pic17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic17.EditValue = resources.GetObject("pic17.EditValue")
        Me.pic17.Location = New System.Drawing.Point(702, 223)
        Me.pic17.Name = "pic17"
        Me.pic17.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic17.Properties.Appearance.Options.UseBackColor = True
        Me.pic17.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic17.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic17.Size = New System.Drawing.Size(16, 16)
        Me.pic17.TabIndex = 136
        Me.pic17.Visible = False
        '
        'pic16
        '
        Me.pic16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic16.EditValue = resources.GetObject("pic16.EditValue")
        Me.pic16.Location = New System.Drawing.Point(706, 196)
        Me.pic16.Name = "pic16"
        Me.pic16.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic16.Properties.Appearance.Options.UseBackColor = True
        Me.pic16.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic16.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic16.Size = New System.Drawing.Size(16, 16)
        Me.pic16.TabIndex = 135
        Me.pic16.Visible = False
        '
        'pic15
        '
        Me.pic15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pic15.EditValue = resources.GetObject("pic15.EditValue")
        Me.pic15.Location = New System.Drawing.Point(714, 170)
        Me.pic15.Name = "pic15"
        Me.pic15.Properties.Appearance.BackColor = System.Drawing.Color.Red
        Me.pic15.Properties.Appearance.Options.UseBackColor = True
        Me.pic15.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic15.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pic15.Size = New System.Drawing.Size(16, 16)
        Me.pic15.TabIndex = 134
        Me.pic15.Visible = False
        '
        'SeparatorControl1
        '
        Me.SeparatorControl1.BackColor = System.Drawing.Color.Black
        Me.SeparatorControl1.Location = New System.Drawing.Point(5, 285)
        Me.SeparatorControl1.Name = "SeparatorControl1"
        Me.SeparatorControl1.Size = New System.Drawing.Size(634, 8)
        Me.SeparatorControl1.TabIndex = 130
        '
        'txtDente31
        '
        Me.txtDente31.Location = New System.Drawing.Point(344, 494)
        Me.txtDente31.Name = "txtDente31"
        Me.txtDente31.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente31.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente31.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente31.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente31.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente31.Properties.MaxLength = 50
        Me.txtDente31.Properties.ReadOnly = True
        Me.txtDente31.Size = New System.Drawing.Size(295, 20)
        Me.txtDente31.TabIndex = 129
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl41.Appearance.Options.UseFont = True
        Me.LabelControl41.Location = New System.Drawing.Point(326, 497)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl41.TabIndex = 128
        Me.LabelControl41.Text = "31"
        '
        'txtDente41
        '
        Me.txtDente41.Location = New System.Drawing.Point(22, 494)
        Me.txtDente41.Name = "txtDente41"
        Me.txtDente41.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente41.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente41.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente41.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente41.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente41.Properties.MaxLength = 50
        Me.txtDente41.Properties.ReadOnly = True
        Me.txtDente41.Size = New System.Drawing.Size(295, 20)
        Me.txtDente41.TabIndex = 127
        '
        'LabelControl42
        '
        Me.LabelControl42.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl42.Appearance.Options.UseFont = True
        Me.LabelControl42.Location = New System.Drawing.Point(3, 497)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl42.TabIndex = 126
        Me.LabelControl42.Text = "41"
        '
        'txtDente32
        '
        Me.txtDente32.Location = New System.Drawing.Point(344, 468)
        Me.txtDente32.Name = "txtDente32"
        Me.txtDente32.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente32.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente32.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente32.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente32.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente32.Properties.MaxLength = 50
        Me.txtDente32.Properties.ReadOnly = True
        Me.txtDente32.Size = New System.Drawing.Size(295, 20)
        Me.txtDente32.TabIndex = 125
        '
        'LabelControl43
        '
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl43.Appearance.Options.UseFont = True
        Me.LabelControl43.Location = New System.Drawing.Point(326, 471)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl43.TabIndex = 124
        Me.LabelControl43.Text = "32"
        '
        'txtDente42
        '
        Me.txtDente42.Location = New System.Drawing.Point(22, 468)
        Me.txtDente42.Name = "txtDente42"
        Me.txtDente42.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente42.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente42.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente42.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente42.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente42.Properties.MaxLength = 50
        Me.txtDente42.Properties.ReadOnly = True
        Me.txtDente42.Size = New System.Drawing.Size(295, 20)
        Me.txtDente42.TabIndex = 123
        '
        'LabelControl44
        '
        Me.LabelControl44.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl44.Appearance.Options.UseFont = True
        Me.LabelControl44.Location = New System.Drawing.Point(3, 471)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl44.TabIndex = 122
        Me.LabelControl44.Text = "42"
        '
        'txtDente33
        '
        Me.txtDente33.Location = New System.Drawing.Point(344, 442)
        Me.txtDente33.Name = "txtDente33"
        Me.txtDente33.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente33.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente33.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente33.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente33.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente33.Properties.MaxLength = 50
        Me.txtDente33.Properties.ReadOnly = True
        Me.txtDente33.Size = New System.Drawing.Size(295, 20)
        Me.txtDente33.TabIndex = 121
        '
        'LabelControl45
        '
        Me.LabelControl45.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl45.Appearance.Options.UseFont = True
        Me.LabelControl45.Location = New System.Drawing.Point(326, 445)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl45.TabIndex = 120
        Me.LabelControl45.Text = "33"
        '
        'txtDente43
        '
        Me.txtDente43.Location = New System.Drawing.Point(22, 442)
        Me.txtDente43.Name = "txtDente43"
        Me.txtDente43.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente43.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente43.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente43.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente43.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente43.Properties.MaxLength = 50
        Me.txtDente43.Properties.ReadOnly = True
        Me.txtDente43.Size = New System.Drawing.Size(295, 20)
        Me.txtDente43.TabIndex = 119
        '
        'LabelControl46
        '
        Me.LabelControl46.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl46.Appearance.Options.UseFont = True
        Me.LabelControl46.Location = New System.Drawing.Point(3, 445)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl46.TabIndex = 118
        Me.LabelControl46.Text = "43"
        '
        'txtDente34
        '
        Me.txtDente34.Location = New System.Drawing.Point(344, 416)
        Me.txtDente34.Name = "txtDente34"
        Me.txtDente34.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente34.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente34.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente34.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente34.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente34.Properties.MaxLength = 50
        Me.txtDente34.Properties.ReadOnly = True
        Me.txtDente34.Size = New System.Drawing.Size(295, 20)
        Me.txtDente34.TabIndex = 117
        '
        'LabelControl47
        '
        Me.LabelControl47.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl47.Appearance.Options.UseFont = True
        Me.LabelControl47.Location = New System.Drawing.Point(326, 419)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl47.TabIndex = 116
        Me.LabelControl47.Text = "34"
        '
        'txtDente44
        '
        Me.txtDente44.Location = New System.Drawing.Point(22, 416)
        Me.txtDente44.Name = "txtDente44"
        Me.txtDente44.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente44.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente44.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente44.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente44.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente44.Properties.MaxLength = 50
        Me.txtDente44.Properties.ReadOnly = True
        Me.txtDente44.Size = New System.Drawing.Size(295, 20)
        Me.txtDente44.TabIndex = 115
        '
        'LabelControl48
        '
        Me.LabelControl48.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl48.Appearance.Options.UseFont = True
        Me.LabelControl48.Location = New System.Drawing.Point(3, 419)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl48.TabIndex = 114
        Me.LabelControl48.Text = "44"
        '
        'txtDente35
        '
        Me.txtDente35.Location = New System.Drawing.Point(344, 390)
        Me.txtDente35.Name = "txtDente35"
        Me.txtDente35.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDente35.Properties.Appearance.Options.UseBackColor = True
        Me.txtDente35.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDente35.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDente35.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDente35.Properties.MaxLength = 50
        Me.txtDente35.Properties.ReadOnly = True
        Me.txtDente35.Size = New System.Drawing.Size(295, 20)
    End Sub

End Class
