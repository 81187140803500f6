<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZip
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
        Me.prgZip = New System.Windows.Forms.ProgressBar
        Me.lblFileZipped = New System.Windows.Forms.Label
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'prgZip
        '
        Me.prgZip.Location = New System.Drawing.Point(10, 72)
        Me.prgZip.Name = "prgZip"
        Me.prgZip.Size = New System.Drawing.Size(470, 12)
        Me.prgZip.TabIndex = 0
        '
        'lblFileZipped
        '
        Me.lblFileZipped.Location = New System.Drawing.Point(10, 47)
        Me.lblFileZipped.Name = "lblFileZipped"
        Me.lblFileZipped.Size = New System.Drawing.Size(470, 23)
        Me.lblFileZipped.TabIndex = 1
        Me.lblFileZipped.Text = "Preparazione elenco files..."
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(391, 110)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(89, 36)
        Me.btnAnnulla.TabIndex = 2
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'frmZip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 158)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.lblFileZipped)
        Me.Controls.Add(Me.prgZip)
        Me.MaximizeBox = False
        Me.Name = "frmZip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compressione in corso.."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Public WithEvents lblFileZipped As System.Windows.Forms.Label
    Public WithEvents prgZip As System.Windows.Forms.ProgressBar
End Class
