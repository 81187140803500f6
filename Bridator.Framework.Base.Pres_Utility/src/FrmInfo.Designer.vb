Partial Class FrmInfo

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlBottoni As System.Windows.Forms.Panel
    Friend WithEvents btnHotWeb As System.Windows.Forms.Button
    Friend WithEvents btnZip As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnCopia As System.Windows.Forms.Button
    Friend WithEvents txtSystemInfo As System.Windows.Forms.TextBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlBottoni = New System.Windows.Forms.Panel
        Me.btnHotWeb = New System.Windows.Forms.Button
        Me.btnZip = New System.Windows.Forms.Button
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.btnCopia = New System.Windows.Forms.Button
        Me.txtSystemInfo = New System.Windows.Forms.TextBox
        Me.pnlBottom.SuspendLayout()
        Me.pnlBottoni.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.pnlBottoni)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 355)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(462, 60)
        Me.pnlBottom.TabIndex = 1
        '
        'pnlBottoni
        '
        Me.pnlBottoni.Controls.Add(Me.btnHotWeb)
        Me.pnlBottoni.Controls.Add(Me.btnZip)
        Me.pnlBottoni.Controls.Add(Me.btnChiudi)
        Me.pnlBottoni.Controls.Add(Me.btnCopia)
        Me.pnlBottoni.Location = New System.Drawing.Point(20, 10)
        Me.pnlBottoni.Name = "pnlBottoni"
        Me.pnlBottoni.Size = New System.Drawing.Size(420, 40)
        Me.pnlBottoni.TabIndex = 4
        '
        'btnHotWeb
        '
        Me.btnHotWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHotWeb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHotWeb.Location = New System.Drawing.Point(217, 0)
        Me.btnHotWeb.Name = "btnHotWeb"
        Me.btnHotWeb.Size = New System.Drawing.Size(95, 40)
        Me.btnHotWeb.TabIndex = 10
        Me.btnHotWeb.Text = "Richiedi assistenza"
        '
        'btnZip
        '
        Me.btnZip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZip.Location = New System.Drawing.Point(109, 0)
        Me.btnZip.Name = "btnZip"
        Me.btnZip.Size = New System.Drawing.Size(95, 40)
        Me.btnZip.TabIndex = 9
        Me.btnZip.Text = "Salva informazioni"
        '
        'btnChiudi
        '
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Location = New System.Drawing.Point(325, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(95, 40)
        Me.btnChiudi.TabIndex = 11
        Me.btnChiudi.Text = "Chiudi"
        '
        'btnCopia
        '
        Me.btnCopia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopia.Location = New System.Drawing.Point(1, 0)
        Me.btnCopia.Name = "btnCopia"
        Me.btnCopia.Size = New System.Drawing.Size(95, 40)
        Me.btnCopia.TabIndex = 8
        Me.btnCopia.Text = "Visualizza dettaglio"
        '
        'txtSystemInfo
        '
        Me.txtSystemInfo.BackColor = System.Drawing.Color.White
        Me.txtSystemInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSystemInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSystemInfo.Location = New System.Drawing.Point(0, 0)
        Me.txtSystemInfo.Multiline = True
        Me.txtSystemInfo.Name = "txtSystemInfo"
        Me.txtSystemInfo.ReadOnly = True
        Me.txtSystemInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSystemInfo.Size = New System.Drawing.Size(462, 355)
        Me.txtSystemInfo.TabIndex = 0
        '
        'FrmInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(462, 415)
        Me.Controls.Add(Me.txtSystemInfo)
        Me.Controls.Add(Me.pnlBottom)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informazioni"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottoni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
