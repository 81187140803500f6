<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelFile
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelFile))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.chkOpenReadOnly = New System.Windows.Forms.CheckBox()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.lblSaveType = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.cmbExtension = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tvwFolders = New Bridator.Framework.Base.Pres_FileDialog.MyDialogTreeView()
        Me.ilFolders = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lvwExplorer = New Bridator.Framework.Base.Pres_FileDialog.MyDialogListView()
        Me.ilExplorerLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilExplorerSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.tlsMain = New System.Windows.Forms.ToolStrip()
        Me.tlbDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsiLarge = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsiSmall = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsiList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsiDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsiTiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlbNewFolder = New System.Windows.Forms.ToolStripButton()
        Me.pnlBottom.SuspendLayout()
        Me.tlsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.chkOpenReadOnly)
        Me.pnlBottom.Controls.Add(Me.txtFileName)
        Me.pnlBottom.Controls.Add(Me.lblSaveType)
        Me.pnlBottom.Controls.Add(Me.lblFileName)
        Me.pnlBottom.Controls.Add(Me.cmbExtension)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 429)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(822, 80)
        Me.pnlBottom.TabIndex = 3
        '
        'chkOpenReadOnly
        '
        Me.chkOpenReadOnly.Location = New System.Drawing.Point(200, 44)
        Me.chkOpenReadOnly.Name = "chkOpenReadOnly"
        Me.chkOpenReadOnly.Size = New System.Drawing.Size(130, 24)
        Me.chkOpenReadOnly.TabIndex = 4
        Me.chkOpenReadOnly.Text = "Open as read-only"
        Me.chkOpenReadOnly.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(200, 14)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(410, 20)
        Me.txtFileName.TabIndex = 1
        '
        'lblSaveType
        '
        Me.lblSaveType.AutoSize = True
        Me.lblSaveType.Location = New System.Drawing.Point(123, 50)
        Me.lblSaveType.Name = "lblSaveType"
        Me.lblSaveType.Size = New System.Drawing.Size(72, 13)
        Me.lblSaveType.TabIndex = 3
        Me.lblSaveType.Text = "Save as type:"
        Me.lblSaveType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Location = New System.Drawing.Point(140, 18)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(55, 13)
        Me.lblFileName.TabIndex = 0
        Me.lblFileName.Text = "File name:"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbExtension
        '
        Me.cmbExtension.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbExtension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExtension.FormattingEnabled = True
        Me.cmbExtension.Location = New System.Drawing.Point(617, 14)
        Me.cmbExtension.Name = "cmbExtension"
        Me.cmbExtension.Size = New System.Drawing.Size(188, 21)
        Me.cmbExtension.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(617, 43)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 26)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Apri"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(717, 43)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 26)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Annulla"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tvwFolders
        '
        Me.tvwFolders.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvwFolders.ImageIndex = 0
        Me.tvwFolders.ImageList = Me.ilFolders
        Me.tvwFolders.LabelEdit = True
        Me.tvwFolders.Location = New System.Drawing.Point(0, 25)
        Me.tvwFolders.Name = "tvwFolders"
        Me.tvwFolders.SelectedImageIndex = 0
        Me.tvwFolders.ShowLines = False
        Me.tvwFolders.Size = New System.Drawing.Size(160, 404)
        Me.tvwFolders.TabIndex = 1
        '
        'ilFolders
        '
        Me.ilFolders.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilFolders.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilFolders.TransparentColor = System.Drawing.Color.Transparent
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(160, 25)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 404)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'lvwExplorer
        '
        Me.lvwExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwExplorer.FullRowSelect = True
        Me.lvwExplorer.LargeImageList = Me.ilExplorerLarge
        Me.lvwExplorer.Location = New System.Drawing.Point(163, 25)
        Me.lvwExplorer.MultiSelect = False
        Me.lvwExplorer.Name = "lvwExplorer"
        Me.lvwExplorer.Size = New System.Drawing.Size(659, 404)
        Me.lvwExplorer.SmallImageList = Me.ilExplorerSmall
        Me.lvwExplorer.TabIndex = 2
        Me.lvwExplorer.UseCompatibleStateImageBehavior = False
        '
        'ilExplorerLarge
        '
        Me.ilExplorerLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilExplorerLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilExplorerLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilExplorerSmall
        '
        Me.ilExplorerSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilExplorerSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilExplorerSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'tlsMain
        '
        Me.tlsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbDropDown, Me.tlbNewFolder})
        Me.tlsMain.Location = New System.Drawing.Point(0, 0)
        Me.tlsMain.Name = "tlsMain"
        Me.tlsMain.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tlsMain.Size = New System.Drawing.Size(822, 25)
        Me.tlsMain.TabIndex = 0
        Me.tlsMain.Text = "tlsMain"
        '
        'tlbDropDown
        '
        Me.tlbDropDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlbDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsiLarge, Me.tsiSmall, Me.tsiList, Me.tsiDetail, Me.tsiTiles})
        Me.tlbDropDown.Image = CType(resources.GetObject("tlbDropDown.Image"), System.Drawing.Image)
        Me.tlbDropDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbDropDown.Name = "tlbDropDown"
        Me.tlbDropDown.Size = New System.Drawing.Size(45, 22)
        Me.tlbDropDown.Text = "View"
        '
        'tsiLarge
        '
        Me.tsiLarge.Name = "tsiLarge"
        Me.tsiLarge.Size = New System.Drawing.Size(134, 22)
        Me.tsiLarge.Text = "Large Icons"
        '
        'tsiSmall
        '
        Me.tsiSmall.Name = "tsiSmall"
        Me.tsiSmall.Size = New System.Drawing.Size(134, 22)
        Me.tsiSmall.Text = "Small Icons"
        '
        'tsiList
        '
        Me.tsiList.Name = "tsiList"
        Me.tsiList.Size = New System.Drawing.Size(134, 22)
        Me.tsiList.Text = "List"
        '
        'tsiDetail
        '
        Me.tsiDetail.Checked = True
        Me.tsiDetail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsiDetail.Name = "tsiDetail"
        Me.tsiDetail.Size = New System.Drawing.Size(134, 22)
        Me.tsiDetail.Text = "Details"
        '
        'tsiTiles
        '
        Me.tsiTiles.Name = "tsiTiles"
        Me.tsiTiles.Size = New System.Drawing.Size(134, 22)
        Me.tsiTiles.Text = "Tiles"
        '
        'tlbNewFolder
        '
        Me.tlbNewFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlbNewFolder.Image = CType(resources.GetObject("tlbNewFolder.Image"), System.Drawing.Image)
        Me.tlbNewFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbNewFolder.Name = "tlbNewFolder"
        Me.tlbNewFolder.Size = New System.Drawing.Size(71, 22)
        Me.tlbNewFolder.Text = "New Folder"
        '
        'frmSelFile
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(822, 509)
        Me.Controls.Add(Me.lvwExplorer)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.tvwFolders)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tlsMain)
        Me.Name = "frmSelFile"
        Me.Text = "frmSelFile"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.tlsMain.ResumeLayout(False)
        Me.tlsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbExtension As System.Windows.Forms.ComboBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblSaveType As System.Windows.Forms.Label
    Friend WithEvents tvwFolders As Bridator.Framework.Base.Pres_FileDialog.MyDialogTreeView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lvwExplorer As Bridator.Framework.Base.Pres_FileDialog.MyDialogListView
    Friend WithEvents ilFolders As System.Windows.Forms.ImageList
    Friend WithEvents ilExplorerSmall As System.Windows.Forms.ImageList
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents chkOpenReadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents tlsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsiLarge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiSmall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiTiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilExplorerLarge As System.Windows.Forms.ImageList
    Friend WithEvents tlbNewFolder As System.Windows.Forms.ToolStripButton
End Class
