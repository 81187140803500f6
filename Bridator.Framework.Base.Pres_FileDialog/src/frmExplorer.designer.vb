<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExplorer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExplorer))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.ilFolders = New System.Windows.Forms.ImageList(Me.components)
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
        Me.pnlExplorer = New System.Windows.Forms.Panel()
        Me.pnlRemote = New System.Windows.Forms.Panel()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.lvwExplorerRemote = New Bridator.Framework.Base.Pres_FileDialog.MyDialogListView()
        Me.tvwFoldersRemote = New Bridator.Framework.Base.Pres_FileDialog.MyDialogTreeView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlSaas = New System.Windows.Forms.Panel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.lvwExplorerSaas = New Bridator.Framework.Base.Pres_FileDialog.MyDialogListView()
        Me.tvwFoldersSaas = New Bridator.Framework.Base.Pres_FileDialog.MyDialogTreeView()
        Me.ilFoldersRemote = New System.Windows.Forms.ImageList(Me.components)
        Me.tlsMain.SuspendLayout()
        Me.pnlExplorer.SuspendLayout()
        Me.pnlRemote.SuspendLayout()
        Me.pnlSaas.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 459)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(822, 2)
        Me.pnlBottom.TabIndex = 3
        '
        'ilFolders
        '
        Me.ilFolders.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilFolders.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilFolders.TransparentColor = System.Drawing.Color.Transparent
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
        Me.tlbNewFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbNewFolder.Name = "tlbNewFolder"
        Me.tlbNewFolder.Size = New System.Drawing.Size(71, 22)
        Me.tlbNewFolder.Text = "New Folder"
        '
        'pnlExplorer
        '
        Me.pnlExplorer.Controls.Add(Me.pnlRemote)
        Me.pnlExplorer.Controls.Add(Me.Splitter1)
        Me.pnlExplorer.Controls.Add(Me.pnlSaas)
        Me.pnlExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlExplorer.Location = New System.Drawing.Point(0, 25)
        Me.pnlExplorer.Name = "pnlExplorer"
        Me.pnlExplorer.Size = New System.Drawing.Size(822, 434)
        Me.pnlExplorer.TabIndex = 4
        '
        'pnlRemote
        '
        Me.pnlRemote.Controls.Add(Me.Splitter3)
        Me.pnlRemote.Controls.Add(Me.lvwExplorerRemote)
        Me.pnlRemote.Controls.Add(Me.tvwFoldersRemote)
        Me.pnlRemote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRemote.Location = New System.Drawing.Point(0, 217)
        Me.pnlRemote.Name = "pnlRemote"
        Me.pnlRemote.Size = New System.Drawing.Size(822, 217)
        Me.pnlRemote.TabIndex = 7
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(160, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(3, 217)
        Me.Splitter3.TabIndex = 7
        Me.Splitter3.TabStop = False
        '
        'lvwExplorerRemote
        '
        Me.lvwExplorerRemote.AllowDrop = True
        Me.lvwExplorerRemote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwExplorerRemote.FullRowSelect = True
        Me.lvwExplorerRemote.LargeImageList = Me.ilExplorerLarge
        Me.lvwExplorerRemote.Location = New System.Drawing.Point(160, 0)
        Me.lvwExplorerRemote.MultiSelect = False
        Me.lvwExplorerRemote.Name = "lvwExplorerRemote"
        Me.lvwExplorerRemote.Path = Nothing
        Me.lvwExplorerRemote.ResizeListView = False
        Me.lvwExplorerRemote.Size = New System.Drawing.Size(662, 217)
        Me.lvwExplorerRemote.SmallImageList = Me.ilExplorerSmall
        Me.lvwExplorerRemote.TabIndex = 6
        Me.lvwExplorerRemote.UseCompatibleStateImageBehavior = False
        '
        'tvwFoldersRemote
        '
        Me.tvwFoldersRemote.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvwFoldersRemote.ImageIndex = 0
        Me.tvwFoldersRemote.ImageList = Me.ilFoldersRemote
        Me.tvwFoldersRemote.LabelEdit = True
        Me.tvwFoldersRemote.Location = New System.Drawing.Point(0, 0)
        Me.tvwFoldersRemote.Name = "tvwFoldersRemote"
        Me.tvwFoldersRemote.SelectedImageIndex = 0
        Me.tvwFoldersRemote.ShowLines = False
        Me.tvwFoldersRemote.Size = New System.Drawing.Size(160, 217)
        Me.tvwFoldersRemote.TabIndex = 5
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 214)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(822, 3)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'pnlSaas
        '
        Me.pnlSaas.Controls.Add(Me.Splitter2)
        Me.pnlSaas.Controls.Add(Me.lvwExplorerSaas)
        Me.pnlSaas.Controls.Add(Me.tvwFoldersSaas)
        Me.pnlSaas.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSaas.Location = New System.Drawing.Point(0, 0)
        Me.pnlSaas.Name = "pnlSaas"
        Me.pnlSaas.Size = New System.Drawing.Size(822, 214)
        Me.pnlSaas.TabIndex = 5
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(160, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 214)
        Me.Splitter2.TabIndex = 7
        Me.Splitter2.TabStop = False
        '
        'lvwExplorerSaas
        '
        Me.lvwExplorerSaas.AllowDrop = True
        Me.lvwExplorerSaas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwExplorerSaas.FullRowSelect = True
        Me.lvwExplorerSaas.LabelEdit = True
        Me.lvwExplorerSaas.LargeImageList = Me.ilExplorerLarge
        Me.lvwExplorerSaas.Location = New System.Drawing.Point(160, 0)
        Me.lvwExplorerSaas.MultiSelect = False
        Me.lvwExplorerSaas.Name = "lvwExplorerSaas"
        Me.lvwExplorerSaas.Path = Nothing
        Me.lvwExplorerSaas.ResizeListView = False
        Me.lvwExplorerSaas.Size = New System.Drawing.Size(662, 214)
        Me.lvwExplorerSaas.SmallImageList = Me.ilExplorerSmall
        Me.lvwExplorerSaas.TabIndex = 6
        Me.lvwExplorerSaas.UseCompatibleStateImageBehavior = False
        '
        'tvwFoldersSaas
        '
        Me.tvwFoldersSaas.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvwFoldersSaas.ImageIndex = 0
        Me.tvwFoldersSaas.ImageList = Me.ilFolders
        Me.tvwFoldersSaas.LabelEdit = True
        Me.tvwFoldersSaas.Location = New System.Drawing.Point(0, 0)
        Me.tvwFoldersSaas.Name = "tvwFoldersSaas"
        Me.tvwFoldersSaas.SelectedImageIndex = 0
        Me.tvwFoldersSaas.ShowLines = False
        Me.tvwFoldersSaas.Size = New System.Drawing.Size(160, 214)
        Me.tvwFoldersSaas.TabIndex = 5
        '
        'ilFoldersRemote
        '
        Me.ilFoldersRemote.ImageStream = CType(resources.GetObject("ilFoldersRemote.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilFoldersRemote.TransparentColor = System.Drawing.Color.Transparent
        Me.ilFoldersRemote.Images.SetKeyName(0, "drive.ico")
        Me.ilFoldersRemote.Images.SetKeyName(1, "FolderClose.ico")
        Me.ilFoldersRemote.Images.SetKeyName(2, "FolderOpen.ico")
        '
        'frmExplorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 461)
        Me.Controls.Add(Me.pnlExplorer)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tlsMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmExplorer"
        Me.Text = "frmExplorer"
        Me.tlsMain.ResumeLayout(False)
        Me.tlsMain.PerformLayout()
        Me.pnlExplorer.ResumeLayout(False)
        Me.pnlRemote.ResumeLayout(False)
        Me.pnlSaas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents ilFolders As System.Windows.Forms.ImageList
    Friend WithEvents ilExplorerSmall As System.Windows.Forms.ImageList
    Friend WithEvents tlsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsiLarge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiSmall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiTiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilExplorerLarge As System.Windows.Forms.ImageList
    Friend WithEvents tlbNewFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlExplorer As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlSaas As System.Windows.Forms.Panel
    Friend WithEvents lvwExplorerSaas As Bridator.Framework.Base.Pres_FileDialog.MyDialogListView
    Friend WithEvents tvwFoldersSaas As Bridator.Framework.Base.Pres_FileDialog.MyDialogTreeView
    Friend WithEvents pnlRemote As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents lvwExplorerRemote As Bridator.Framework.Base.Pres_FileDialog.MyDialogListView
    Friend WithEvents tvwFoldersRemote As Bridator.Framework.Base.Pres_FileDialog.MyDialogTreeView
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents ilFoldersRemote As System.Windows.Forms.ImageList

End Class
