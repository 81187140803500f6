<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelFolder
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
        Me.components = New System.ComponentModel.Container
        Me.lblDescription = New System.Windows.Forms.Label
        Me.btnConferma = New System.Windows.Forms.Button
        Me.btnCancella = New System.Windows.Forms.Button
        Me.btnNewFolder = New System.Windows.Forms.Button
        Me.tvwFolders = New Bridator.Framework.Base.Pres_FileDialog.MyDialogTreeView
        Me.ilFolders = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(15, 12)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(554, 39)
        Me.lblDescription.TabIndex = 0
        '
        'btnConferma
        '
        Me.btnConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConferma.Location = New System.Drawing.Point(410, 456)
        Me.btnConferma.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Size = New System.Drawing.Size(75, 23)
        Me.btnConferma.TabIndex = 3
        Me.btnConferma.Text = "OK"
        Me.btnConferma.UseVisualStyleBackColor = True
        '
        'btnCancella
        '
        Me.btnCancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancella.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancella.Location = New System.Drawing.Point(492, 456)
        Me.btnCancella.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(75, 23)
        Me.btnCancella.TabIndex = 4
        Me.btnCancella.Text = "Annulla"
        Me.btnCancella.UseVisualStyleBackColor = True
        '
        'btnNewFolder
        '
        Me.btnNewFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewFolder.AutoSize = True
        Me.btnNewFolder.Location = New System.Drawing.Point(15, 456)
        Me.btnNewFolder.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnNewFolder.Name = "btnNewFolder"
        Me.btnNewFolder.Size = New System.Drawing.Size(105, 23)
        Me.btnNewFolder.TabIndex = 2
        Me.btnNewFolder.Text = "Nuova Cartella"
        Me.btnNewFolder.UseVisualStyleBackColor = True
        '
        'tvwFolders
        '
        Me.tvwFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwFolders.HideSelection = False
        Me.tvwFolders.ImageIndex = 0
        Me.tvwFolders.ImageList = Me.ilFolders
        Me.tvwFolders.LabelEdit = True
        Me.tvwFolders.Location = New System.Drawing.Point(15, 60)
        Me.tvwFolders.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tvwFolders.Name = "tvwFolders"
        Me.tvwFolders.SelectedImageIndex = 0
        Me.tvwFolders.ShowLines = False
        Me.tvwFolders.ShowRootLines = False
        Me.tvwFolders.Size = New System.Drawing.Size(552, 387)
        Me.tvwFolders.TabIndex = 1
        '
        'ilFolders
        '
        Me.ilFolders.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilFolders.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilFolders.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmSelFolder
        '
        Me.AcceptButton = Me.btnConferma
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancella
        Me.ClientSize = New System.Drawing.Size(584, 493)
        Me.Controls.Add(Me.btnCancella)
        Me.Controls.Add(Me.btnConferma)
        Me.Controls.Add(Me.tvwFolders)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.btnNewFolder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimumSize = New System.Drawing.Size(318, 288)
        Me.Name = "frmSelFolder"
        Me.Text = "Selezionare la cartella"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnConferma As System.Windows.Forms.Button
    Friend WithEvents btnCancella As System.Windows.Forms.Button
    Friend WithEvents btnNewFolder As System.Windows.Forms.Button
    Friend WithEvents tvwFolders As MyDialogTreeView
    Friend WithEvents ilFolders As System.Windows.Forms.ImageList
End Class
