<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmImportAccess
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmImportAccess))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnImportaFile = New System.Windows.Forms.Button()
        Me.grpFile = New System.Windows.Forms.GroupBox()
        Me.txtNomeFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpFile.SuspendLayout()
        CType(Me.txtNomeFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnChiudi
        '
        Me.btnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChiudi.Location = New System.Drawing.Point(662, 82)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(144, 52)
        Me.btnChiudi.TabIndex = 57
        Me.btnChiudi.Text = "Chiudi"
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'btnImportaFile
        '
        Me.btnImportaFile.Image = CType(resources.GetObject("btnImportaFile.Image"), System.Drawing.Image)
        Me.btnImportaFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportaFile.Location = New System.Drawing.Point(430, 82)
        Me.btnImportaFile.Name = "btnImportaFile"
        Me.btnImportaFile.Size = New System.Drawing.Size(164, 52)
        Me.btnImportaFile.TabIndex = 56
        Me.btnImportaFile.Text = "Importa File Access"
        Me.btnImportaFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportaFile.UseVisualStyleBackColor = True
        '
        'grpFile
        '
        Me.grpFile.Controls.Add(Me.txtNomeFile)
        Me.grpFile.Controls.Add(Me.Label7)
        Me.grpFile.Location = New System.Drawing.Point(8, 11)
        Me.grpFile.Name = "grpFile"
        Me.grpFile.Size = New System.Drawing.Size(800, 54)
        Me.grpFile.TabIndex = 53
        Me.grpFile.TabStop = False
        '
        'txtNomeFile
        '
        Me.txtNomeFile.Location = New System.Drawing.Point(135, 19)
        Me.txtNomeFile.Name = "txtNomeFile"
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtNomeFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtNomeFile.Size = New System.Drawing.Size(655, 22)
        Me.txtNomeFile.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "File Access da importare"
        '
        'XfrmImportAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnChiudi
        Me.ClientSize = New System.Drawing.Size(818, 154)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.btnImportaFile)
        Me.Controls.Add(Me.grpFile)
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmImportAccess.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XfrmImportAccess"
        Me.Text = "Import file access"
        Me.grpFile.ResumeLayout(False)
        Me.grpFile.PerformLayout()
        CType(Me.txtNomeFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnChiudi As Button
    Friend WithEvents btnImportaFile As Button
    Friend WithEvents grpFile As GroupBox
    Friend WithEvents txtNomeFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Label7 As Label
End Class
