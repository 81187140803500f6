<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class XfrmCreaDb
    Inherits DevExpress.XtraEditors.XtraForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lbl = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstOperazioni = New System.Windows.Forms.ListBox()
        Me.prgBar = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.Location = New System.Drawing.Point(-1, -4)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(466, 21)
        Me.lbl.TabIndex = 3
        Me.lbl.Text = "Gestione Database"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstOperazioni)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 363)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'lstOperazioni
        '
        Me.lstOperazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstOperazioni.FormattingEnabled = True
        Me.lstOperazioni.ItemHeight = 16
        Me.lstOperazioni.Location = New System.Drawing.Point(6, 16)
        Me.lstOperazioni.Name = "lstOperazioni"
        Me.lstOperazioni.Size = New System.Drawing.Size(428, 340)
        Me.lstOperazioni.TabIndex = 0
        '
        'prgBar
        '
        Me.prgBar.Location = New System.Drawing.Point(13, 389)
        Me.prgBar.Name = "prgBar"
        Me.prgBar.Size = New System.Drawing.Size(440, 21)
        Me.prgBar.TabIndex = 5
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'XfrmCreaDb
        '
        Me.Appearance.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 422)
        Me.Controls.Add(Me.prgBar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "XfrmCreaDb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Creazione Database"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstOperazioni As System.Windows.Forms.ListBox
    Friend WithEvents prgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
