Partial Class SplashScreen

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents pnlMessaggio As System.Windows.Forms.Panel
    Friend WithEvents lblTitolo As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlMessaggio = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.pnlMessaggio.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMessaggio
        '
        Me.pnlMessaggio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMessaggio.Controls.Add(Me.lblTitolo)
        Me.pnlMessaggio.Controls.Add(Me.lblMessaggio)
        Me.pnlMessaggio.Location = New System.Drawing.Point(0, 0)
        Me.pnlMessaggio.Name = "pnlMessaggio"
        Me.pnlMessaggio.Size = New System.Drawing.Size(344, 80)
        Me.pnlMessaggio.TabIndex = 1
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitolo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(342, 20)
        Me.lblTitolo.TabIndex = 3
        Me.lblTitolo.Text = "Titolo"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessaggio
        '
        Me.lblMessaggio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMessaggio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessaggio.Location = New System.Drawing.Point(50, 40)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(240, 23)
        Me.lblMessaggio.TabIndex = 2
        Me.lblMessaggio.Text = "Caricamento componenti in corso... "
        '
        'SplashScreen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(344, 80)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMessaggio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.pnlMessaggio.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
