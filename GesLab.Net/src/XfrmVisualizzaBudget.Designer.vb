<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmVisualizzaBudget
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmVisualizzaBudget))
        Me.lblCostoMedio12 = New System.Windows.Forms.Label()
        Me.lblCostoMedio11 = New System.Windows.Forms.Label()
        Me.lblCostoMedio10 = New System.Windows.Forms.Label()
        Me.lblCostoMedio9 = New System.Windows.Forms.Label()
        Me.lblCostoMedio8 = New System.Windows.Forms.Label()
        Me.lblCostoMedio7 = New System.Windows.Forms.Label()
        Me.lblCostoMedio6 = New System.Windows.Forms.Label()
        Me.lblCostoMedio5 = New System.Windows.Forms.Label()
        Me.lblCostoMedio4 = New System.Windows.Forms.Label()
        Me.lblCostoMedio3 = New System.Windows.Forms.Label()
        Me.lblCostoMedio2 = New System.Windows.Forms.Label()
        Me.lblCostoMedio1 = New System.Windows.Forms.Label()
        Me.lblCostoMedioEsame = New System.Windows.Forms.Label()
        Me.lblProgTotFRegione = New System.Windows.Forms.Label()
        Me.lblProgTotNetto = New System.Windows.Forms.Label()
        Me.lblProgTotEsami = New System.Windows.Forms.Label()
        Me.lblProgFRegione12 = New System.Windows.Forms.Label()
        Me.lblProgFRegione11 = New System.Windows.Forms.Label()
        Me.lblProgFRegione10 = New System.Windows.Forms.Label()
        Me.lblProgFRegione9 = New System.Windows.Forms.Label()
        Me.lblProgFRegione8 = New System.Windows.Forms.Label()
        Me.lblProgFRegione7 = New System.Windows.Forms.Label()
        Me.lblProgFRegione6 = New System.Windows.Forms.Label()
        Me.lblProgFRegione5 = New System.Windows.Forms.Label()
        Me.lblProgFRegione4 = New System.Windows.Forms.Label()
        Me.lblProgFRegione3 = New System.Windows.Forms.Label()
        Me.lblProgFRegione2 = New System.Windows.Forms.Label()
        Me.lblProgFRegione1 = New System.Windows.Forms.Label()
        Me.lblProgNetto12 = New System.Windows.Forms.Label()
        Me.lblProgNetto11 = New System.Windows.Forms.Label()
        Me.lblProgNetto10 = New System.Windows.Forms.Label()
        Me.lblProgNetto9 = New System.Windows.Forms.Label()
        Me.lblProgNetto8 = New System.Windows.Forms.Label()
        Me.lblProgNetto7 = New System.Windows.Forms.Label()
        Me.lblProgNetto6 = New System.Windows.Forms.Label()
        Me.lblProgNetto5 = New System.Windows.Forms.Label()
        Me.lblProgNetto4 = New System.Windows.Forms.Label()
        Me.lblProgNetto3 = New System.Windows.Forms.Label()
        Me.lblProgNetto2 = New System.Windows.Forms.Label()
        Me.lblProgNetto1 = New System.Windows.Forms.Label()
        Me.lblProgEsami12 = New System.Windows.Forms.Label()
        Me.lblProgEsami11 = New System.Windows.Forms.Label()
        Me.lblProgEsami10 = New System.Windows.Forms.Label()
        Me.lblProgEsami9 = New System.Windows.Forms.Label()
        Me.lblProgEsami8 = New System.Windows.Forms.Label()
        Me.lblProgEsami7 = New System.Windows.Forms.Label()
        Me.lblProgEsami6 = New System.Windows.Forms.Label()
        Me.lblProgEsami5 = New System.Windows.Forms.Label()
        Me.lblProgEsami4 = New System.Windows.Forms.Label()
        Me.lblProgEsami3 = New System.Windows.Forms.Label()
        Me.lblProgEsami2 = New System.Windows.Forms.Label()
        Me.lblProgEsami1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTotAnnoLordo = New System.Windows.Forms.Label()
        Me.lblTotAnnoFRegione = New System.Windows.Forms.Label()
        Me.lblTotAnnoNetto = New System.Windows.Forms.Label()
        Me.lblTotAnnoEsami = New System.Windows.Forms.Label()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.lblAnno = New System.Windows.Forms.Label()
        Me.lblProgTotLordo = New System.Windows.Forms.Label()
        Me.lblProgLordo12 = New System.Windows.Forms.Label()
        Me.lblProgLordo11 = New System.Windows.Forms.Label()
        Me.lblProgLordo10 = New System.Windows.Forms.Label()
        Me.lblProgLordo9 = New System.Windows.Forms.Label()
        Me.lblProgLordo8 = New System.Windows.Forms.Label()
        Me.lblProgLordo7 = New System.Windows.Forms.Label()
        Me.lblProgLordo6 = New System.Windows.Forms.Label()
        Me.lblProgLordo5 = New System.Windows.Forms.Label()
        Me.lblProgLordo4 = New System.Windows.Forms.Label()
        Me.lblProgLordo3 = New System.Windows.Forms.Label()
        Me.lblProgLordo2 = New System.Windows.Forms.Label()
        Me.lblProgLordo1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblNomeStruttura = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblCostoMedio12
        '
        Me.lblCostoMedio12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio12.Location = New System.Drawing.Point(515, 449)
        Me.lblCostoMedio12.Name = "lblCostoMedio12"
        Me.lblCostoMedio12.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio12.TabIndex = 412
        Me.lblCostoMedio12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio11
        '
        Me.lblCostoMedio11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio11.Location = New System.Drawing.Point(515, 421)
        Me.lblCostoMedio11.Name = "lblCostoMedio11"
        Me.lblCostoMedio11.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio11.TabIndex = 411
        Me.lblCostoMedio11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio10
        '
        Me.lblCostoMedio10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio10.Location = New System.Drawing.Point(515, 394)
        Me.lblCostoMedio10.Name = "lblCostoMedio10"
        Me.lblCostoMedio10.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio10.TabIndex = 410
        Me.lblCostoMedio10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio9
        '
        Me.lblCostoMedio9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio9.Location = New System.Drawing.Point(515, 366)
        Me.lblCostoMedio9.Name = "lblCostoMedio9"
        Me.lblCostoMedio9.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio9.TabIndex = 409
        Me.lblCostoMedio9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio8
        '
        Me.lblCostoMedio8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio8.Location = New System.Drawing.Point(515, 340)
        Me.lblCostoMedio8.Name = "lblCostoMedio8"
        Me.lblCostoMedio8.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio8.TabIndex = 408
        Me.lblCostoMedio8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio7
        '
        Me.lblCostoMedio7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio7.Location = New System.Drawing.Point(515, 313)
        Me.lblCostoMedio7.Name = "lblCostoMedio7"
        Me.lblCostoMedio7.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio7.TabIndex = 407
        Me.lblCostoMedio7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio6
        '
        Me.lblCostoMedio6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio6.Location = New System.Drawing.Point(515, 284)
        Me.lblCostoMedio6.Name = "lblCostoMedio6"
        Me.lblCostoMedio6.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio6.TabIndex = 406
        Me.lblCostoMedio6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio5
        '
        Me.lblCostoMedio5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio5.Location = New System.Drawing.Point(515, 258)
        Me.lblCostoMedio5.Name = "lblCostoMedio5"
        Me.lblCostoMedio5.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio5.TabIndex = 405
        Me.lblCostoMedio5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio4
        '
        Me.lblCostoMedio4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio4.Location = New System.Drawing.Point(515, 231)
        Me.lblCostoMedio4.Name = "lblCostoMedio4"
        Me.lblCostoMedio4.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio4.TabIndex = 404
        Me.lblCostoMedio4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio3
        '
        Me.lblCostoMedio3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio3.Location = New System.Drawing.Point(515, 204)
        Me.lblCostoMedio3.Name = "lblCostoMedio3"
        Me.lblCostoMedio3.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio3.TabIndex = 403
        Me.lblCostoMedio3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio2
        '
        Me.lblCostoMedio2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio2.Location = New System.Drawing.Point(515, 178)
        Me.lblCostoMedio2.Name = "lblCostoMedio2"
        Me.lblCostoMedio2.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio2.TabIndex = 402
        Me.lblCostoMedio2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio1
        '
        Me.lblCostoMedio1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio1.Location = New System.Drawing.Point(515, 151)
        Me.lblCostoMedio1.Name = "lblCostoMedio1"
        Me.lblCostoMedio1.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedio1.TabIndex = 401
        Me.lblCostoMedio1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedioEsame
        '
        Me.lblCostoMedioEsame.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedioEsame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedioEsame.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedioEsame.Location = New System.Drawing.Point(515, 114)
        Me.lblCostoMedioEsame.Name = "lblCostoMedioEsame"
        Me.lblCostoMedioEsame.Size = New System.Drawing.Size(107, 22)
        Me.lblCostoMedioEsame.TabIndex = 399
        Me.lblCostoMedioEsame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotFRegione
        '
        Me.lblProgTotFRegione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotFRegione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotFRegione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotFRegione.Location = New System.Drawing.Point(429, 114)
        Me.lblProgTotFRegione.Name = "lblProgTotFRegione"
        Me.lblProgTotFRegione.Size = New System.Drawing.Size(80, 22)
        Me.lblProgTotFRegione.TabIndex = 398
        Me.lblProgTotFRegione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotNetto
        '
        Me.lblProgTotNetto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotNetto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotNetto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotNetto.Location = New System.Drawing.Point(327, 114)
        Me.lblProgTotNetto.Name = "lblProgTotNetto"
        Me.lblProgTotNetto.Size = New System.Drawing.Size(96, 22)
        Me.lblProgTotNetto.TabIndex = 397
        Me.lblProgTotNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotEsami
        '
        Me.lblProgTotEsami.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotEsami.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotEsami.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotEsami.Location = New System.Drawing.Point(119, 114)
        Me.lblProgTotEsami.Name = "lblProgTotEsami"
        Me.lblProgTotEsami.Size = New System.Drawing.Size(100, 22)
        Me.lblProgTotEsami.TabIndex = 396
        Me.lblProgTotEsami.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione12
        '
        Me.lblProgFRegione12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione12.Location = New System.Drawing.Point(429, 450)
        Me.lblProgFRegione12.Name = "lblProgFRegione12"
        Me.lblProgFRegione12.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione12.TabIndex = 392
        Me.lblProgFRegione12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione11
        '
        Me.lblProgFRegione11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione11.Location = New System.Drawing.Point(429, 422)
        Me.lblProgFRegione11.Name = "lblProgFRegione11"
        Me.lblProgFRegione11.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione11.TabIndex = 391
        Me.lblProgFRegione11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione10
        '
        Me.lblProgFRegione10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione10.Location = New System.Drawing.Point(429, 394)
        Me.lblProgFRegione10.Name = "lblProgFRegione10"
        Me.lblProgFRegione10.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione10.TabIndex = 390
        Me.lblProgFRegione10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione9
        '
        Me.lblProgFRegione9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione9.Location = New System.Drawing.Point(429, 366)
        Me.lblProgFRegione9.Name = "lblProgFRegione9"
        Me.lblProgFRegione9.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione9.TabIndex = 389
        Me.lblProgFRegione9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione8
        '
        Me.lblProgFRegione8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione8.Location = New System.Drawing.Point(429, 339)
        Me.lblProgFRegione8.Name = "lblProgFRegione8"
        Me.lblProgFRegione8.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione8.TabIndex = 388
        Me.lblProgFRegione8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione7
        '
        Me.lblProgFRegione7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione7.Location = New System.Drawing.Point(429, 313)
        Me.lblProgFRegione7.Name = "lblProgFRegione7"
        Me.lblProgFRegione7.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione7.TabIndex = 387
        Me.lblProgFRegione7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione6
        '
        Me.lblProgFRegione6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione6.Location = New System.Drawing.Point(429, 285)
        Me.lblProgFRegione6.Name = "lblProgFRegione6"
        Me.lblProgFRegione6.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione6.TabIndex = 386
        Me.lblProgFRegione6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione5
        '
        Me.lblProgFRegione5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione5.Location = New System.Drawing.Point(429, 258)
        Me.lblProgFRegione5.Name = "lblProgFRegione5"
        Me.lblProgFRegione5.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione5.TabIndex = 385
        Me.lblProgFRegione5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione4
        '
        Me.lblProgFRegione4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione4.Location = New System.Drawing.Point(429, 232)
        Me.lblProgFRegione4.Name = "lblProgFRegione4"
        Me.lblProgFRegione4.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione4.TabIndex = 384
        Me.lblProgFRegione4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione3
        '
        Me.lblProgFRegione3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione3.Location = New System.Drawing.Point(429, 205)
        Me.lblProgFRegione3.Name = "lblProgFRegione3"
        Me.lblProgFRegione3.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione3.TabIndex = 383
        Me.lblProgFRegione3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione2
        '
        Me.lblProgFRegione2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione2.Location = New System.Drawing.Point(429, 179)
        Me.lblProgFRegione2.Name = "lblProgFRegione2"
        Me.lblProgFRegione2.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione2.TabIndex = 382
        Me.lblProgFRegione2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione1
        '
        Me.lblProgFRegione1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione1.Location = New System.Drawing.Point(429, 152)
        Me.lblProgFRegione1.Name = "lblProgFRegione1"
        Me.lblProgFRegione1.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione1.TabIndex = 381
        Me.lblProgFRegione1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto12
        '
        Me.lblProgNetto12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto12.Location = New System.Drawing.Point(327, 450)
        Me.lblProgNetto12.Name = "lblProgNetto12"
        Me.lblProgNetto12.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto12.TabIndex = 380
        Me.lblProgNetto12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto11
        '
        Me.lblProgNetto11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto11.Location = New System.Drawing.Point(327, 422)
        Me.lblProgNetto11.Name = "lblProgNetto11"
        Me.lblProgNetto11.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto11.TabIndex = 379
        Me.lblProgNetto11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto10
        '
        Me.lblProgNetto10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto10.Location = New System.Drawing.Point(327, 394)
        Me.lblProgNetto10.Name = "lblProgNetto10"
        Me.lblProgNetto10.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto10.TabIndex = 378
        Me.lblProgNetto10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto9
        '
        Me.lblProgNetto9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto9.Location = New System.Drawing.Point(327, 366)
        Me.lblProgNetto9.Name = "lblProgNetto9"
        Me.lblProgNetto9.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto9.TabIndex = 377
        Me.lblProgNetto9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto8
        '
        Me.lblProgNetto8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto8.Location = New System.Drawing.Point(327, 339)
        Me.lblProgNetto8.Name = "lblProgNetto8"
        Me.lblProgNetto8.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto8.TabIndex = 376
        Me.lblProgNetto8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto7
        '
        Me.lblProgNetto7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto7.Location = New System.Drawing.Point(327, 313)
        Me.lblProgNetto7.Name = "lblProgNetto7"
        Me.lblProgNetto7.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto7.TabIndex = 375
        Me.lblProgNetto7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto6
        '
        Me.lblProgNetto6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto6.Location = New System.Drawing.Point(327, 285)
        Me.lblProgNetto6.Name = "lblProgNetto6"
        Me.lblProgNetto6.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto6.TabIndex = 374
        Me.lblProgNetto6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto5
        '
        Me.lblProgNetto5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto5.Location = New System.Drawing.Point(327, 258)
        Me.lblProgNetto5.Name = "lblProgNetto5"
        Me.lblProgNetto5.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto5.TabIndex = 373
        Me.lblProgNetto5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto4
        '
        Me.lblProgNetto4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto4.Location = New System.Drawing.Point(327, 232)
        Me.lblProgNetto4.Name = "lblProgNetto4"
        Me.lblProgNetto4.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto4.TabIndex = 372
        Me.lblProgNetto4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto3
        '
        Me.lblProgNetto3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto3.Location = New System.Drawing.Point(327, 205)
        Me.lblProgNetto3.Name = "lblProgNetto3"
        Me.lblProgNetto3.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto3.TabIndex = 371
        Me.lblProgNetto3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto2
        '
        Me.lblProgNetto2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto2.Location = New System.Drawing.Point(327, 179)
        Me.lblProgNetto2.Name = "lblProgNetto2"
        Me.lblProgNetto2.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto2.TabIndex = 370
        Me.lblProgNetto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto1
        '
        Me.lblProgNetto1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto1.Location = New System.Drawing.Point(327, 152)
        Me.lblProgNetto1.Name = "lblProgNetto1"
        Me.lblProgNetto1.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNetto1.TabIndex = 369
        Me.lblProgNetto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami12
        '
        Me.lblProgEsami12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami12.Location = New System.Drawing.Point(119, 450)
        Me.lblProgEsami12.Name = "lblProgEsami12"
        Me.lblProgEsami12.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami12.TabIndex = 368
        Me.lblProgEsami12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami11
        '
        Me.lblProgEsami11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami11.Location = New System.Drawing.Point(119, 422)
        Me.lblProgEsami11.Name = "lblProgEsami11"
        Me.lblProgEsami11.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami11.TabIndex = 367
        Me.lblProgEsami11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami10
        '
        Me.lblProgEsami10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami10.Location = New System.Drawing.Point(119, 394)
        Me.lblProgEsami10.Name = "lblProgEsami10"
        Me.lblProgEsami10.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami10.TabIndex = 366
        Me.lblProgEsami10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami9
        '
        Me.lblProgEsami9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami9.Location = New System.Drawing.Point(119, 366)
        Me.lblProgEsami9.Name = "lblProgEsami9"
        Me.lblProgEsami9.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami9.TabIndex = 365
        Me.lblProgEsami9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami8
        '
        Me.lblProgEsami8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami8.Location = New System.Drawing.Point(119, 339)
        Me.lblProgEsami8.Name = "lblProgEsami8"
        Me.lblProgEsami8.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami8.TabIndex = 364
        Me.lblProgEsami8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami7
        '
        Me.lblProgEsami7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami7.Location = New System.Drawing.Point(119, 313)
        Me.lblProgEsami7.Name = "lblProgEsami7"
        Me.lblProgEsami7.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami7.TabIndex = 363
        Me.lblProgEsami7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami6
        '
        Me.lblProgEsami6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami6.Location = New System.Drawing.Point(119, 285)
        Me.lblProgEsami6.Name = "lblProgEsami6"
        Me.lblProgEsami6.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami6.TabIndex = 362
        Me.lblProgEsami6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami5
        '
        Me.lblProgEsami5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami5.Location = New System.Drawing.Point(119, 258)
        Me.lblProgEsami5.Name = "lblProgEsami5"
        Me.lblProgEsami5.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami5.TabIndex = 361
        Me.lblProgEsami5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami4
        '
        Me.lblProgEsami4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami4.Location = New System.Drawing.Point(119, 232)
        Me.lblProgEsami4.Name = "lblProgEsami4"
        Me.lblProgEsami4.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami4.TabIndex = 360
        Me.lblProgEsami4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami3
        '
        Me.lblProgEsami3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami3.Location = New System.Drawing.Point(119, 205)
        Me.lblProgEsami3.Name = "lblProgEsami3"
        Me.lblProgEsami3.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami3.TabIndex = 359
        Me.lblProgEsami3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami2
        '
        Me.lblProgEsami2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami2.Location = New System.Drawing.Point(119, 179)
        Me.lblProgEsami2.Name = "lblProgEsami2"
        Me.lblProgEsami2.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami2.TabIndex = 358
        Me.lblProgEsami2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami1
        '
        Me.lblProgEsami1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami1.Location = New System.Drawing.Point(119, 152)
        Me.lblProgEsami1.Name = "lblProgEsami1"
        Me.lblProgEsami1.Size = New System.Drawing.Size(100, 22)
        Me.lblProgEsami1.TabIndex = 357
        Me.lblProgEsami1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label4.Location = New System.Drawing.Point(11, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 22)
        Me.Label4.TabIndex = 356
        Me.Label4.Text = "Totali erogate"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Location = New System.Drawing.Point(11, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 22)
        Me.Label3.TabIndex = 355
        Me.Label3.Text = "Budget Annuale "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label16.Location = New System.Drawing.Point(429, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 22)
        Me.Label16.TabIndex = 354
        Me.Label16.Text = "F/Regione"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.Location = New System.Drawing.Point(327, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 22)
        Me.Label1.TabIndex = 353
        Me.Label1.Text = "Importo Netto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label78
        '
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label78.Location = New System.Drawing.Point(225, 46)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(96, 22)
        Me.Label78.TabIndex = 352
        Me.Label78.Text = "Importo Lordo"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label77
        '
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label77.Location = New System.Drawing.Point(119, 46)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(100, 22)
        Me.Label77.TabIndex = 351
        Me.Label77.Text = "Num. Esami"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(11, 450)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(102, 22)
        Me.Label73.TabIndex = 350
        Me.Label73.Text = "Dicembre"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(11, 422)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(102, 22)
        Me.Label74.TabIndex = 349
        Me.Label74.Text = "Novembre"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(11, 394)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(102, 22)
        Me.Label75.TabIndex = 348
        Me.Label75.Text = "Ottobre"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(11, 366)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(102, 22)
        Me.Label76.TabIndex = 347
        Me.Label76.Text = "Settembre"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(11, 339)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(102, 22)
        Me.Label69.TabIndex = 346
        Me.Label69.Text = "Agosto"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(11, 313)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(102, 22)
        Me.Label70.TabIndex = 345
        Me.Label70.Text = "Luglio"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(11, 284)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(102, 22)
        Me.Label71.TabIndex = 344
        Me.Label71.Text = "Giugno"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(11, 257)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(102, 22)
        Me.Label72.TabIndex = 343
        Me.Label72.Text = "Maggio"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(11, 231)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(102, 22)
        Me.Label68.TabIndex = 342
        Me.Label68.Text = "Aprile"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label67
        '
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(11, 204)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(102, 22)
        Me.Label67.TabIndex = 341
        Me.Label67.Text = "Marzo"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(11, 178)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(102, 22)
        Me.Label66.TabIndex = 340
        Me.Label66.Text = "Febbraio"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(11, 151)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(102, 22)
        Me.Label65.TabIndex = 339
        Me.Label65.Text = "Gennaio"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(489, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 287
        '
        'lblTotAnnoLordo
        '
        Me.lblTotAnnoLordo.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTotAnnoLordo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotAnnoLordo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAnnoLordo.Location = New System.Drawing.Point(226, 79)
        Me.lblTotAnnoLordo.Name = "lblTotAnnoLordo"
        Me.lblTotAnnoLordo.Size = New System.Drawing.Size(95, 22)
        Me.lblTotAnnoLordo.TabIndex = 416
        Me.lblTotAnnoLordo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotAnnoFRegione
        '
        Me.lblTotAnnoFRegione.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTotAnnoFRegione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotAnnoFRegione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAnnoFRegione.Location = New System.Drawing.Point(429, 79)
        Me.lblTotAnnoFRegione.Name = "lblTotAnnoFRegione"
        Me.lblTotAnnoFRegione.Size = New System.Drawing.Size(80, 22)
        Me.lblTotAnnoFRegione.TabIndex = 415
        Me.lblTotAnnoFRegione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotAnnoNetto
        '
        Me.lblTotAnnoNetto.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTotAnnoNetto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotAnnoNetto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAnnoNetto.Location = New System.Drawing.Point(327, 79)
        Me.lblTotAnnoNetto.Name = "lblTotAnnoNetto"
        Me.lblTotAnnoNetto.Size = New System.Drawing.Size(96, 22)
        Me.lblTotAnnoNetto.TabIndex = 414
        Me.lblTotAnnoNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotAnnoEsami
        '
        Me.lblTotAnnoEsami.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTotAnnoEsami.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotAnnoEsami.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAnnoEsami.Location = New System.Drawing.Point(119, 79)
        Me.lblTotAnnoEsami.Name = "lblTotAnnoEsami"
        Me.lblTotAnnoEsami.Size = New System.Drawing.Size(100, 22)
        Me.lblTotAnnoEsami.TabIndex = 413
        Me.lblTotAnnoEsami.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnEsci.Location = New System.Drawing.Point(236, 484)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(154, 56)
        Me.btnEsci.TabIndex = 417
        Me.btnEsci.Text = "Esci"
        '
        'lblAnno
        '
        Me.lblAnno.BackColor = System.Drawing.Color.White
        Me.lblAnno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAnno.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnno.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAnno.Location = New System.Drawing.Point(13, 46)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Size = New System.Drawing.Size(100, 22)
        Me.lblAnno.TabIndex = 418
        Me.lblAnno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgTotLordo
        '
        Me.lblProgTotLordo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotLordo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotLordo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotLordo.Location = New System.Drawing.Point(226, 114)
        Me.lblProgTotLordo.Name = "lblProgTotLordo"
        Me.lblProgTotLordo.Size = New System.Drawing.Size(96, 22)
        Me.lblProgTotLordo.TabIndex = 419
        Me.lblProgTotLordo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo12
        '
        Me.lblProgLordo12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo12.Location = New System.Drawing.Point(226, 450)
        Me.lblProgLordo12.Name = "lblProgLordo12"
        Me.lblProgLordo12.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo12.TabIndex = 431
        Me.lblProgLordo12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo11
        '
        Me.lblProgLordo11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo11.Location = New System.Drawing.Point(226, 422)
        Me.lblProgLordo11.Name = "lblProgLordo11"
        Me.lblProgLordo11.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo11.TabIndex = 430
        Me.lblProgLordo11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo10
        '
        Me.lblProgLordo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo10.Location = New System.Drawing.Point(226, 394)
        Me.lblProgLordo10.Name = "lblProgLordo10"
        Me.lblProgLordo10.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo10.TabIndex = 429
        Me.lblProgLordo10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo9
        '
        Me.lblProgLordo9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo9.Location = New System.Drawing.Point(226, 366)
        Me.lblProgLordo9.Name = "lblProgLordo9"
        Me.lblProgLordo9.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo9.TabIndex = 428
        Me.lblProgLordo9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo8
        '
        Me.lblProgLordo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo8.Location = New System.Drawing.Point(226, 339)
        Me.lblProgLordo8.Name = "lblProgLordo8"
        Me.lblProgLordo8.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo8.TabIndex = 427
        Me.lblProgLordo8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo7
        '
        Me.lblProgLordo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo7.Location = New System.Drawing.Point(226, 313)
        Me.lblProgLordo7.Name = "lblProgLordo7"
        Me.lblProgLordo7.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo7.TabIndex = 426
        Me.lblProgLordo7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo6
        '
        Me.lblProgLordo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo6.Location = New System.Drawing.Point(226, 285)
        Me.lblProgLordo6.Name = "lblProgLordo6"
        Me.lblProgLordo6.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo6.TabIndex = 425
        Me.lblProgLordo6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo5
        '
        Me.lblProgLordo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo5.Location = New System.Drawing.Point(226, 258)
        Me.lblProgLordo5.Name = "lblProgLordo5"
        Me.lblProgLordo5.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo5.TabIndex = 424
        Me.lblProgLordo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo4
        '
        Me.lblProgLordo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo4.Location = New System.Drawing.Point(226, 232)
        Me.lblProgLordo4.Name = "lblProgLordo4"
        Me.lblProgLordo4.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo4.TabIndex = 423
        Me.lblProgLordo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo3
        '
        Me.lblProgLordo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo3.Location = New System.Drawing.Point(226, 205)
        Me.lblProgLordo3.Name = "lblProgLordo3"
        Me.lblProgLordo3.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo3.TabIndex = 422
        Me.lblProgLordo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo2
        '
        Me.lblProgLordo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo2.Location = New System.Drawing.Point(226, 179)
        Me.lblProgLordo2.Name = "lblProgLordo2"
        Me.lblProgLordo2.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo2.TabIndex = 421
        Me.lblProgLordo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgLordo1
        '
        Me.lblProgLordo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgLordo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgLordo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgLordo1.Location = New System.Drawing.Point(226, 152)
        Me.lblProgLordo1.Name = "lblProgLordo1"
        Me.lblProgLordo1.Size = New System.Drawing.Size(96, 22)
        Me.lblProgLordo1.TabIndex = 420
        Me.lblProgLordo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.Location = New System.Drawing.Point(515, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 22)
        Me.Label5.TabIndex = 432
        Me.Label5.Text = "C/Medio Esame"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNomeStruttura
        '
        Me.lblNomeStruttura.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblNomeStruttura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNomeStruttura.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeStruttura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNomeStruttura.Location = New System.Drawing.Point(13, 9)
        Me.lblNomeStruttura.Name = "lblNomeStruttura"
        Me.lblNomeStruttura.Size = New System.Drawing.Size(609, 22)
        Me.lblNomeStruttura.TabIndex = 433
        Me.lblNomeStruttura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'XfrmVisualizzaBudget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 552)
        Me.Controls.Add(Me.lblNomeStruttura)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblProgLordo12)
        Me.Controls.Add(Me.lblProgLordo11)
        Me.Controls.Add(Me.lblProgLordo10)
        Me.Controls.Add(Me.lblProgLordo9)
        Me.Controls.Add(Me.lblProgLordo8)
        Me.Controls.Add(Me.lblProgLordo7)
        Me.Controls.Add(Me.lblProgLordo6)
        Me.Controls.Add(Me.lblProgLordo5)
        Me.Controls.Add(Me.lblProgLordo4)
        Me.Controls.Add(Me.lblProgLordo3)
        Me.Controls.Add(Me.lblProgLordo2)
        Me.Controls.Add(Me.lblProgLordo1)
        Me.Controls.Add(Me.lblProgTotLordo)
        Me.Controls.Add(Me.lblAnno)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.lblTotAnnoLordo)
        Me.Controls.Add(Me.lblTotAnnoFRegione)
        Me.Controls.Add(Me.lblTotAnnoNetto)
        Me.Controls.Add(Me.lblTotAnnoEsami)
        Me.Controls.Add(Me.lblCostoMedio12)
        Me.Controls.Add(Me.lblCostoMedio11)
        Me.Controls.Add(Me.lblCostoMedio10)
        Me.Controls.Add(Me.lblCostoMedio9)
        Me.Controls.Add(Me.lblCostoMedio8)
        Me.Controls.Add(Me.lblCostoMedio7)
        Me.Controls.Add(Me.lblCostoMedio6)
        Me.Controls.Add(Me.lblCostoMedio5)
        Me.Controls.Add(Me.lblCostoMedio4)
        Me.Controls.Add(Me.lblCostoMedio3)
        Me.Controls.Add(Me.lblCostoMedio2)
        Me.Controls.Add(Me.lblCostoMedio1)
        Me.Controls.Add(Me.lblCostoMedioEsame)
        Me.Controls.Add(Me.lblProgTotFRegione)
        Me.Controls.Add(Me.lblProgTotNetto)
        Me.Controls.Add(Me.lblProgTotEsami)
        Me.Controls.Add(Me.lblProgFRegione12)
        Me.Controls.Add(Me.lblProgFRegione11)
        Me.Controls.Add(Me.lblProgFRegione10)
        Me.Controls.Add(Me.lblProgFRegione9)
        Me.Controls.Add(Me.lblProgFRegione8)
        Me.Controls.Add(Me.lblProgFRegione7)
        Me.Controls.Add(Me.lblProgFRegione6)
        Me.Controls.Add(Me.lblProgFRegione5)
        Me.Controls.Add(Me.lblProgFRegione4)
        Me.Controls.Add(Me.lblProgFRegione3)
        Me.Controls.Add(Me.lblProgFRegione2)
        Me.Controls.Add(Me.lblProgFRegione1)
        Me.Controls.Add(Me.lblProgNetto12)
        Me.Controls.Add(Me.lblProgNetto11)
        Me.Controls.Add(Me.lblProgNetto10)
        Me.Controls.Add(Me.lblProgNetto9)
        Me.Controls.Add(Me.lblProgNetto8)
        Me.Controls.Add(Me.lblProgNetto7)
        Me.Controls.Add(Me.lblProgNetto6)
        Me.Controls.Add(Me.lblProgNetto5)
        Me.Controls.Add(Me.lblProgNetto4)
        Me.Controls.Add(Me.lblProgNetto3)
        Me.Controls.Add(Me.lblProgNetto2)
        Me.Controls.Add(Me.lblProgNetto1)
        Me.Controls.Add(Me.lblProgEsami12)
        Me.Controls.Add(Me.lblProgEsami11)
        Me.Controls.Add(Me.lblProgEsami10)
        Me.Controls.Add(Me.lblProgEsami9)
        Me.Controls.Add(Me.lblProgEsami8)
        Me.Controls.Add(Me.lblProgEsami7)
        Me.Controls.Add(Me.lblProgEsami6)
        Me.Controls.Add(Me.lblProgEsami5)
        Me.Controls.Add(Me.lblProgEsami4)
        Me.Controls.Add(Me.lblProgEsami3)
        Me.Controls.Add(Me.lblProgEsami2)
        Me.Controls.Add(Me.lblProgEsami1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label2)
        Me.IconOptions.Image = CType(resources.GetObject("XfrmVisualizzaBudget.IconOptions.Image"), System.Drawing.Image)
        Me.MaximizeBox = False
        Me.Name = "XfrmVisualizzaBudget"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizzazione Budget"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCostoMedio12 As Label
    Friend WithEvents lblCostoMedio11 As Label
    Friend WithEvents lblCostoMedio10 As Label
    Friend WithEvents lblCostoMedio9 As Label
    Friend WithEvents lblCostoMedio8 As Label
    Friend WithEvents lblCostoMedio7 As Label
    Friend WithEvents lblCostoMedio6 As Label
    Friend WithEvents lblCostoMedio5 As Label
    Friend WithEvents lblCostoMedio4 As Label
    Friend WithEvents lblCostoMedio3 As Label
    Friend WithEvents lblCostoMedio2 As Label
    Friend WithEvents lblCostoMedio1 As Label
    Friend WithEvents lblCostoMedioEsame As Label
    Friend WithEvents lblProgTotFRegione As Label
    Friend WithEvents lblProgTotNetto As Label
    Friend WithEvents lblProgTotEsami As Label
    Friend WithEvents lblProgFRegione12 As Label
    Friend WithEvents lblProgFRegione11 As Label
    Friend WithEvents lblProgFRegione10 As Label
    Friend WithEvents lblProgFRegione9 As Label
    Friend WithEvents lblProgFRegione8 As Label
    Friend WithEvents lblProgFRegione7 As Label
    Friend WithEvents lblProgFRegione6 As Label
    Friend WithEvents lblProgFRegione5 As Label
    Friend WithEvents lblProgFRegione4 As Label
    Friend WithEvents lblProgFRegione3 As Label
    Friend WithEvents lblProgFRegione2 As Label
    Friend WithEvents lblProgFRegione1 As Label
    Friend WithEvents lblProgNetto12 As Label
    Friend WithEvents lblProgNetto11 As Label
    Friend WithEvents lblProgNetto10 As Label
    Friend WithEvents lblProgNetto9 As Label
    Friend WithEvents lblProgNetto8 As Label
    Friend WithEvents lblProgNetto7 As Label
    Friend WithEvents lblProgNetto6 As Label
    Friend WithEvents lblProgNetto5 As Label
    Friend WithEvents lblProgNetto4 As Label
    Friend WithEvents lblProgNetto3 As Label
    Friend WithEvents lblProgNetto2 As Label
    Friend WithEvents lblProgNetto1 As Label
    Friend WithEvents lblProgEsami12 As Label
    Friend WithEvents lblProgEsami11 As Label
    Friend WithEvents lblProgEsami10 As Label
    Friend WithEvents lblProgEsami9 As Label
    Friend WithEvents lblProgEsami8 As Label
    Friend WithEvents lblProgEsami7 As Label
    Friend WithEvents lblProgEsami6 As Label
    Friend WithEvents lblProgEsami5 As Label
    Friend WithEvents lblProgEsami4 As Label
    Friend WithEvents lblProgEsami3 As Label
    Friend WithEvents lblProgEsami2 As Label
    Friend WithEvents lblProgEsami1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblTotAnnoLordo As Label
    Friend WithEvents lblTotAnnoFRegione As Label
    Friend WithEvents lblTotAnnoNetto As Label
    Friend WithEvents lblTotAnnoEsami As Label
    Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblAnno As Label
    Friend WithEvents lblProgTotLordo As Label
    Friend WithEvents lblProgLordo12 As Label
    Friend WithEvents lblProgLordo11 As Label
    Friend WithEvents lblProgLordo10 As Label
    Friend WithEvents lblProgLordo9 As Label
    Friend WithEvents lblProgLordo8 As Label
    Friend WithEvents lblProgLordo7 As Label
    Friend WithEvents lblProgLordo6 As Label
    Friend WithEvents lblProgLordo5 As Label
    Friend WithEvents lblProgLordo4 As Label
    Friend WithEvents lblProgLordo3 As Label
    Friend WithEvents lblProgLordo2 As Label
    Friend WithEvents lblProgLordo1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblNomeStruttura As Label
End Class
