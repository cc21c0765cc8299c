Partial Class Cierre
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cierre))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Labelcrevento = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Buttonvertotalefec = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox100e = New System.Windows.Forms.TextBox()
        Me.TextBox50e = New System.Windows.Forms.TextBox()
        Me.TextBox20e = New System.Windows.Forms.TextBox()
        Me.TextBox10e = New System.Windows.Forms.TextBox()
        Me.TextBox5e = New System.Windows.Forms.TextBox()
        Me.TextBox2e = New System.Windows.Forms.TextBox()
        Me.TextBox1e = New System.Windows.Forms.TextBox()
        Me.TextBox50c = New System.Windows.Forms.TextBox()
        Me.TextBox20c = New System.Windows.Forms.TextBox()
        Me.TextBox10c = New System.Windows.Forms.TextBox()
        Me.TextBox5c = New System.Windows.Forms.TextBox()
        Me.TextBox2c = New System.Windows.Forms.TextBox()
        Me.TextBox1c = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonimprimirZ = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxtotaltarjapp = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxtotaltarjcaja = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxdescuadretarj = New System.Windows.Forms.TextBox()
        Me.ButtonTotalapp = New System.Windows.Forms.Button()
        Me.TextBoxdescuadreefec = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxtotalefectivocaja = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxtotalefectivoapp = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PrintZ = New System.Drawing.Printing.PrintDocument()
        Me.PrintX = New System.Drawing.Printing.PrintDocument()
        Me.TextBoxefretirado = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TextBoxcmg = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LabelTOTAL = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBoxCambant = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Buttoncrsalir = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxinvita = New System.Windows.Forms.TextBox()
        Me.ButtonimprimirX = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxmotivocambio = New System.Windows.Forms.TextBox()
        Me.CheckBoxcambio = New System.Windows.Forms.CheckBox()
        Me.TextBoxcambio = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxprovendidos = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBoxtkemitidos = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Labelcrevento)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(937, 47)
        Me.Panel1.TabIndex = 0
        '
        'Labelcrevento
        '
        Me.Labelcrevento.AutoSize = True
        Me.Labelcrevento.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Labelcrevento.ForeColor = System.Drawing.Color.White
        Me.Labelcrevento.Location = New System.Drawing.Point(828, 9)
        Me.Labelcrevento.Name = "Labelcrevento"
        Me.Labelcrevento.Size = New System.Drawing.Size(93, 27)
        Me.Labelcrevento.TabIndex = 31
        Me.Labelcrevento.Text = "EVENTO"
        Me.Labelcrevento.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 27)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "CIERRE DE CAJA"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 27)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Efectivo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Buttonvertotalefec)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.TextBox22)
        Me.Panel2.Controls.Add(Me.TextBox26)
        Me.Panel2.Controls.Add(Me.TextBox27)
        Me.Panel2.Controls.Add(Me.TextBox28)
        Me.Panel2.Controls.Add(Me.TextBox29)
        Me.Panel2.Controls.Add(Me.TextBox30)
        Me.Panel2.Controls.Add(Me.TextBox31)
        Me.Panel2.Controls.Add(Me.TextBox32)
        Me.Panel2.Controls.Add(Me.TextBox33)
        Me.Panel2.Controls.Add(Me.TextBox34)
        Me.Panel2.Controls.Add(Me.TextBox35)
        Me.Panel2.Controls.Add(Me.TextBox36)
        Me.Panel2.Controls.Add(Me.TextBox37)
        Me.Panel2.Controls.Add(Me.TextBox14)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.TextBox100e)
        Me.Panel2.Controls.Add(Me.TextBox50e)
        Me.Panel2.Controls.Add(Me.TextBox20e)
        Me.Panel2.Controls.Add(Me.TextBox10e)
        Me.Panel2.Controls.Add(Me.TextBox5e)
        Me.Panel2.Controls.Add(Me.TextBox2e)
        Me.Panel2.Controls.Add(Me.TextBox1e)
        Me.Panel2.Controls.Add(Me.TextBox50c)
        Me.Panel2.Controls.Add(Me.TextBox20c)
        Me.Panel2.Controls.Add(Me.TextBox10c)
        Me.Panel2.Controls.Add(Me.TextBox5c)
        Me.Panel2.Controls.Add(Me.TextBox2c)
        Me.Panel2.Controls.Add(Me.TextBox1c)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(256, 582)
        Me.Panel2.TabIndex = 32
        '
        'Buttonvertotalefec
        '
        Me.Buttonvertotalefec.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttonvertotalefec.Location = New System.Drawing.Point(122, 479)
        Me.Buttonvertotalefec.Name = "Buttonvertotalefec"
        Me.Buttonvertotalefec.Size = New System.Drawing.Size(112, 37)
        Me.Buttonvertotalefec.TabIndex = 76
        Me.Buttonvertotalefec.Text = "Ver total"
        Me.Buttonvertotalefec.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Courgette", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(192, 38)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(36, 14)
        Me.Label31.TabIndex = 75
        Me.Label31.Text = "Total"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label31.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Courgette", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(119, 38)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 14)
        Me.Label26.TabIndex = 74
        Me.Label26.Text = "Cantidad"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label26.Visible = False
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.LightGray
        Me.TextBox22.Enabled = False
        Me.TextBox22.Location = New System.Drawing.Point(183, 437)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(55, 20)
        Me.TextBox22.TabIndex = 73
        Me.TextBox22.Text = "0"
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.Color.LightGray
        Me.TextBox26.Enabled = False
        Me.TextBox26.Location = New System.Drawing.Point(183, 405)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(55, 20)
        Me.TextBox26.TabIndex = 72
        Me.TextBox26.Text = "0"
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = System.Drawing.Color.LightGray
        Me.TextBox27.Enabled = False
        Me.TextBox27.Location = New System.Drawing.Point(183, 375)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(55, 20)
        Me.TextBox27.TabIndex = 71
        Me.TextBox27.Text = "0"
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.LightGray
        Me.TextBox28.Enabled = False
        Me.TextBox28.Location = New System.Drawing.Point(183, 343)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(55, 20)
        Me.TextBox28.TabIndex = 70
        Me.TextBox28.Text = "0"
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.Color.LightGray
        Me.TextBox29.Enabled = False
        Me.TextBox29.Location = New System.Drawing.Point(183, 311)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(55, 20)
        Me.TextBox29.TabIndex = 69
        Me.TextBox29.Text = "0"
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.Color.LightGray
        Me.TextBox30.Enabled = False
        Me.TextBox30.Location = New System.Drawing.Point(183, 279)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(55, 20)
        Me.TextBox30.TabIndex = 68
        Me.TextBox30.Text = "0"
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = System.Drawing.Color.LightGray
        Me.TextBox31.Enabled = False
        Me.TextBox31.Location = New System.Drawing.Point(183, 247)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(55, 20)
        Me.TextBox31.TabIndex = 67
        Me.TextBox31.Text = "0"
        Me.TextBox31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.Color.LightGray
        Me.TextBox32.Enabled = False
        Me.TextBox32.Location = New System.Drawing.Point(183, 215)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(55, 20)
        Me.TextBox32.TabIndex = 66
        Me.TextBox32.Text = "0"
        Me.TextBox32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.Color.LightGray
        Me.TextBox33.Enabled = False
        Me.TextBox33.Location = New System.Drawing.Point(183, 183)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(55, 20)
        Me.TextBox33.TabIndex = 65
        Me.TextBox33.Text = "0"
        Me.TextBox33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox34
        '
        Me.TextBox34.BackColor = System.Drawing.Color.LightGray
        Me.TextBox34.Enabled = False
        Me.TextBox34.Location = New System.Drawing.Point(183, 151)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(55, 20)
        Me.TextBox34.TabIndex = 64
        Me.TextBox34.Text = "0"
        Me.TextBox34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox35
        '
        Me.TextBox35.BackColor = System.Drawing.Color.LightGray
        Me.TextBox35.Enabled = False
        Me.TextBox35.Location = New System.Drawing.Point(183, 119)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(55, 20)
        Me.TextBox35.TabIndex = 63
        Me.TextBox35.Text = "0"
        Me.TextBox35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox36
        '
        Me.TextBox36.BackColor = System.Drawing.Color.LightGray
        Me.TextBox36.Enabled = False
        Me.TextBox36.Location = New System.Drawing.Point(183, 87)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(55, 20)
        Me.TextBox36.TabIndex = 62
        Me.TextBox36.Text = "0"
        Me.TextBox36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox37
        '
        Me.TextBox37.BackColor = System.Drawing.Color.LightGray
        Me.TextBox37.Enabled = False
        Me.TextBox37.Location = New System.Drawing.Point(183, 55)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(55, 20)
        Me.TextBox37.TabIndex = 61
        Me.TextBox37.Text = "0"
        Me.TextBox37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.LightGray
        Me.TextBox14.Enabled = False
        Me.TextBox14.Location = New System.Drawing.Point(151, 542)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(77, 20)
        Me.TextBox14.TabIndex = 59
        Me.TextBox14.Text = "0"
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(5, 544)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(140, 18)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "Dinero en efectivo"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox100e
        '
        Me.TextBox100e.Location = New System.Drawing.Point(122, 437)
        Me.TextBox100e.Name = "TextBox100e"
        Me.TextBox100e.Size = New System.Drawing.Size(55, 20)
        Me.TextBox100e.TabIndex = 12
        Me.TextBox100e.Text = "0"
        Me.TextBox100e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox50e
        '
        Me.TextBox50e.Location = New System.Drawing.Point(122, 405)
        Me.TextBox50e.Name = "TextBox50e"
        Me.TextBox50e.Size = New System.Drawing.Size(55, 20)
        Me.TextBox50e.TabIndex = 11
        Me.TextBox50e.Text = "0"
        Me.TextBox50e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox20e
        '
        Me.TextBox20e.Location = New System.Drawing.Point(122, 375)
        Me.TextBox20e.Name = "TextBox20e"
        Me.TextBox20e.Size = New System.Drawing.Size(55, 20)
        Me.TextBox20e.TabIndex = 10
        Me.TextBox20e.Text = "0"
        Me.TextBox20e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10e
        '
        Me.TextBox10e.Location = New System.Drawing.Point(122, 343)
        Me.TextBox10e.Name = "TextBox10e"
        Me.TextBox10e.Size = New System.Drawing.Size(55, 20)
        Me.TextBox10e.TabIndex = 9
        Me.TextBox10e.Text = "0"
        Me.TextBox10e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox5e
        '
        Me.TextBox5e.Location = New System.Drawing.Point(122, 311)
        Me.TextBox5e.Name = "TextBox5e"
        Me.TextBox5e.Size = New System.Drawing.Size(55, 20)
        Me.TextBox5e.TabIndex = 8
        Me.TextBox5e.Text = "0"
        Me.TextBox5e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2e
        '
        Me.TextBox2e.Location = New System.Drawing.Point(122, 279)
        Me.TextBox2e.Name = "TextBox2e"
        Me.TextBox2e.Size = New System.Drawing.Size(55, 20)
        Me.TextBox2e.TabIndex = 7
        Me.TextBox2e.Text = "0"
        Me.TextBox2e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1e
        '
        Me.TextBox1e.Location = New System.Drawing.Point(122, 247)
        Me.TextBox1e.Name = "TextBox1e"
        Me.TextBox1e.Size = New System.Drawing.Size(55, 20)
        Me.TextBox1e.TabIndex = 6
        Me.TextBox1e.Text = "0"
        Me.TextBox1e.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox50c
        '
        Me.TextBox50c.Location = New System.Drawing.Point(122, 215)
        Me.TextBox50c.Name = "TextBox50c"
        Me.TextBox50c.Size = New System.Drawing.Size(55, 20)
        Me.TextBox50c.TabIndex = 5
        Me.TextBox50c.Text = "0"
        Me.TextBox50c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox20c
        '
        Me.TextBox20c.Location = New System.Drawing.Point(122, 183)
        Me.TextBox20c.Name = "TextBox20c"
        Me.TextBox20c.Size = New System.Drawing.Size(55, 20)
        Me.TextBox20c.TabIndex = 4
        Me.TextBox20c.Text = "0"
        Me.TextBox20c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10c
        '
        Me.TextBox10c.Location = New System.Drawing.Point(122, 151)
        Me.TextBox10c.Name = "TextBox10c"
        Me.TextBox10c.Size = New System.Drawing.Size(55, 20)
        Me.TextBox10c.TabIndex = 3
        Me.TextBox10c.Text = "0"
        Me.TextBox10c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox5c
        '
        Me.TextBox5c.Location = New System.Drawing.Point(122, 119)
        Me.TextBox5c.Name = "TextBox5c"
        Me.TextBox5c.Size = New System.Drawing.Size(55, 20)
        Me.TextBox5c.TabIndex = 2
        Me.TextBox5c.Text = "0"
        Me.TextBox5c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2c
        '
        Me.TextBox2c.Location = New System.Drawing.Point(122, 87)
        Me.TextBox2c.Name = "TextBox2c"
        Me.TextBox2c.Size = New System.Drawing.Size(55, 20)
        Me.TextBox2c.TabIndex = 1
        Me.TextBox2c.Text = "0"
        Me.TextBox2c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1c
        '
        Me.TextBox1c.Location = New System.Drawing.Point(122, 55)
        Me.TextBox1c.Name = "TextBox1c"
        Me.TextBox1c.Size = New System.Drawing.Size(55, 20)
        Me.TextBox1c.TabIndex = 0
        Me.TextBox1c.Text = "0"
        Me.TextBox1c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(14, 439)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 18)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "100 euros"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(24, 378)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 18)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "20 euros"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(24, 410)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 18)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "50 euros"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(24, 346)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 18)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "10 euros"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(24, 314)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 18)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "5 euros"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(24, 282)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 18)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "2 euros"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(24, 250)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 18)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "1 euro"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(24, 218)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 18)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "50 Cent."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(24, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 18)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "20 Cent."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(24, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 18)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "10 Cent."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(24, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 18)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "5 Cent."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(24, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 18)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "2 Cent."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(24, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 18)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "1 Cent."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonimprimirZ
        '
        Me.ButtonimprimirZ.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.ButtonimprimirZ.Location = New System.Drawing.Point(102, 527)
        Me.ButtonimprimirZ.Name = "ButtonimprimirZ"
        Me.ButtonimprimirZ.Size = New System.Drawing.Size(213, 37)
        Me.ButtonimprimirZ.TabIndex = 72
        Me.ButtonimprimirZ.Text = "Realizar e Imprimir Z"
        Me.ButtonimprimirZ.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(25, 258)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 27)
        Me.Label17.TabIndex = 60
        Me.Label17.Text = "Tarjeta"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.SandyBrown
        Me.Label18.Location = New System.Drawing.Point(27, 296)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(152, 18)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Total ticket (Venta)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxtotaltarjapp
        '
        Me.TextBoxtotaltarjapp.BackColor = System.Drawing.Color.BurlyWood
        Me.TextBoxtotaltarjapp.Enabled = False
        Me.TextBoxtotaltarjapp.Location = New System.Drawing.Point(208, 296)
        Me.TextBoxtotaltarjapp.Name = "TextBoxtotaltarjapp"
        Me.TextBoxtotaltarjapp.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxtotaltarjapp.TabIndex = 62
        Me.TextBoxtotaltarjapp.Text = "0"
        Me.TextBoxtotaltarjapp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(27, 338)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 18)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "Total datáfono"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxtotaltarjcaja
        '
        Me.TextBoxtotaltarjcaja.Location = New System.Drawing.Point(208, 338)
        Me.TextBoxtotaltarjcaja.Name = "TextBoxtotaltarjcaja"
        Me.TextBoxtotaltarjcaja.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxtotaltarjcaja.TabIndex = 13
        Me.TextBoxtotaltarjcaja.Text = "0"
        Me.TextBoxtotaltarjcaja.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(27, 383)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 18)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Descuadre"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxdescuadretarj
        '
        Me.TextBoxdescuadretarj.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxdescuadretarj.Enabled = False
        Me.TextBoxdescuadretarj.Location = New System.Drawing.Point(228, 381)
        Me.TextBoxdescuadretarj.Name = "TextBoxdescuadretarj"
        Me.TextBoxdescuadretarj.Size = New System.Drawing.Size(71, 20)
        Me.TextBoxdescuadretarj.TabIndex = 66
        Me.TextBoxdescuadretarj.Text = "0"
        Me.TextBoxdescuadretarj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonTotalapp
        '
        Me.ButtonTotalapp.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.ButtonTotalapp.Location = New System.Drawing.Point(188, 468)
        Me.ButtonTotalapp.Name = "ButtonTotalapp"
        Me.ButtonTotalapp.Size = New System.Drawing.Size(112, 37)
        Me.ButtonTotalapp.TabIndex = 61
        Me.ButtonTotalapp.Text = "Ver cuadre"
        Me.ButtonTotalapp.UseVisualStyleBackColor = True
        '
        'TextBoxdescuadreefec
        '
        Me.TextBoxdescuadreefec.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxdescuadreefec.Enabled = False
        Me.TextBoxdescuadreefec.Location = New System.Drawing.Point(208, 221)
        Me.TextBoxdescuadreefec.Name = "TextBoxdescuadreefec"
        Me.TextBoxdescuadreefec.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxdescuadreefec.TabIndex = 79
        Me.TextBoxdescuadreefec.Text = "0"
        Me.TextBoxdescuadreefec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(27, 221)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 18)
        Me.Label27.TabIndex = 78
        Me.Label27.Text = "Descuadre"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxtotalefectivocaja
        '
        Me.TextBoxtotalefectivocaja.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxtotalefectivocaja.Enabled = False
        Me.TextBoxtotalefectivocaja.Location = New System.Drawing.Point(208, 180)
        Me.TextBoxtotalefectivocaja.Name = "TextBoxtotalefectivocaja"
        Me.TextBoxtotalefectivocaja.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxtotalefectivocaja.TabIndex = 77
        Me.TextBoxtotalefectivocaja.Text = "0"
        Me.TextBoxtotalefectivocaja.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(27, 180)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(140, 18)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Dinero en efectivo"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxtotalefectivoapp
        '
        Me.TextBoxtotalefectivoapp.BackColor = System.Drawing.Color.BurlyWood
        Me.TextBoxtotalefectivoapp.Enabled = False
        Me.TextBoxtotalefectivoapp.Location = New System.Drawing.Point(209, 59)
        Me.TextBoxtotalefectivoapp.Name = "TextBoxtotalefectivoapp"
        Me.TextBoxtotalefectivoapp.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxtotalefectivoapp.TabIndex = 75
        Me.TextBoxtotalefectivoapp.Text = "0"
        Me.TextBoxtotalefectivoapp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.SandyBrown
        Me.Label29.Location = New System.Drawing.Point(28, 59)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(149, 18)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "Total caja (Ventas)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(26, 17)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 27)
        Me.Label30.TabIndex = 73
        Me.Label30.Text = "Efectivo"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintZ
        '
        '
        'PrintX
        '
        '
        'TextBoxefretirado
        '
        Me.TextBoxefretirado.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxefretirado.Enabled = False
        Me.TextBoxefretirado.Location = New System.Drawing.Point(209, 100)
        Me.TextBoxefretirado.Name = "TextBoxefretirado"
        Me.TextBoxefretirado.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxefretirado.TabIndex = 83
        Me.TextBoxefretirado.Text = "0"
        Me.TextBoxefretirado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(28, 100)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(178, 18)
        Me.Label34.TabIndex = 82
        Me.Label34.Text = "Efectivo retirado/Pagos"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TextBoxcmg)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.LabelTOTAL)
        Me.Panel4.Controls.Add(Me.ButtonimprimirZ)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.TextBoxefretirado)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.TextBoxtotaltarjapp)
        Me.Panel4.Controls.Add(Me.TextBoxdescuadreefec)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.TextBoxtotalefectivocaja)
        Me.Panel4.Controls.Add(Me.TextBoxtotaltarjcaja)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.TextBoxtotalefectivoapp)
        Me.Panel4.Controls.Add(Me.TextBoxdescuadretarj)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.ButtonTotalapp)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(256, 47)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(335, 582)
        Me.Panel4.TabIndex = 84
        '
        'TextBoxcmg
        '
        Me.TextBoxcmg.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxcmg.Enabled = False
        Me.TextBoxcmg.Location = New System.Drawing.Point(208, 139)
        Me.TextBoxcmg.Name = "TextBoxcmg"
        Me.TextBoxcmg.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxcmg.TabIndex = 85
        Me.TextBoxcmg.Text = "0"
        Me.TextBoxcmg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(27, 139)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(101, 18)
        Me.Label36.TabIndex = 84
        Me.Label36.Text = "Caja - gastos"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTOTAL
        '
        Me.LabelTOTAL.AutoSize = True
        Me.LabelTOTAL.Font = New System.Drawing.Font("Courgette", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTOTAL.ForeColor = System.Drawing.Color.Moccasin
        Me.LabelTOTAL.Location = New System.Drawing.Point(242, 438)
        Me.LabelTOTAL.Name = "LabelTOTAL"
        Me.LabelTOTAL.Size = New System.Drawing.Size(20, 20)
        Me.LabelTOTAL.TabIndex = 77
        Me.LabelTOTAL.Text = "0"
        Me.LabelTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Courgette", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.SandyBrown
        Me.Label35.Location = New System.Drawing.Point(26, 441)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(118, 20)
        Me.Label35.TabIndex = 75
        Me.Label35.Text = "Total vendido"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TextBoxCambant)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.Buttoncrsalir)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.TextBoxinvita)
        Me.Panel3.Controls.Add(Me.ButtonimprimirX)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.TextBoxmotivocambio)
        Me.Panel3.Controls.Add(Me.CheckBoxcambio)
        Me.Panel3.Controls.Add(Me.TextBoxcambio)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.TextBoxprovendidos)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.TextBoxtkemitidos)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(591, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(346, 582)
        Me.Panel3.TabIndex = 85
        '
        'TextBoxCambant
        '
        Me.TextBoxCambant.BackColor = System.Drawing.Color.AntiqueWhite
        Me.TextBoxCambant.Enabled = False
        Me.TextBoxCambant.Location = New System.Drawing.Point(221, 378)
        Me.TextBoxCambant.Name = "TextBoxCambant"
        Me.TextBoxCambant.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxCambant.TabIndex = 81
        Me.TextBoxCambant.Text = "0"
        Me.TextBoxCambant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(19, 378)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(150, 18)
        Me.Label33.TabIndex = 80
        Me.Label33.Text = "Fondo caja anterior"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Buttoncrsalir
        '
        Me.Buttoncrsalir.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttoncrsalir.Location = New System.Drawing.Point(25, 525)
        Me.Buttoncrsalir.Name = "Buttoncrsalir"
        Me.Buttoncrsalir.Size = New System.Drawing.Size(112, 37)
        Me.Buttoncrsalir.TabIndex = 74
        Me.Buttoncrsalir.Text = "SALIR"
        Me.Buttoncrsalir.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(22, 346)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(158, 18)
        Me.Label32.TabIndex = 72
        Me.Label32.Text = "Total de invitaciones"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxinvita
        '
        Me.TextBoxinvita.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxinvita.Enabled = False
        Me.TextBoxinvita.Location = New System.Drawing.Point(221, 343)
        Me.TextBoxinvita.Name = "TextBoxinvita"
        Me.TextBoxinvita.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxinvita.TabIndex = 73
        Me.TextBoxinvita.Text = "0"
        Me.TextBoxinvita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonimprimirX
        '
        Me.ButtonimprimirX.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.ButtonimprimirX.Location = New System.Drawing.Point(200, 525)
        Me.ButtonimprimirX.Name = "ButtonimprimirX"
        Me.ButtonimprimirX.Size = New System.Drawing.Size(112, 37)
        Me.ButtonimprimirX.TabIndex = 61
        Me.ButtonimprimirX.Text = "Imprimir X"
        Me.ButtonimprimirX.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(22, 244)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 18)
        Me.Label22.TabIndex = 71
        Me.Label22.Text = "Motivo"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label22.Visible = False
        '
        'TextBoxmotivocambio
        '
        Me.TextBoxmotivocambio.Location = New System.Drawing.Point(25, 265)
        Me.TextBoxmotivocambio.Name = "TextBoxmotivocambio"
        Me.TextBoxmotivocambio.Size = New System.Drawing.Size(287, 20)
        Me.TextBoxmotivocambio.TabIndex = 70
        Me.TextBoxmotivocambio.Visible = False
        '
        'CheckBoxcambio
        '
        Me.CheckBoxcambio.AutoSize = True
        Me.CheckBoxcambio.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxcambio.ForeColor = System.Drawing.Color.White
        Me.CheckBoxcambio.Location = New System.Drawing.Point(25, 212)
        Me.CheckBoxcambio.Name = "CheckBoxcambio"
        Me.CheckBoxcambio.Size = New System.Drawing.Size(210, 22)
        Me.CheckBoxcambio.TabIndex = 69
        Me.CheckBoxcambio.Text = "Quiero cambiar el cambio"
        Me.CheckBoxcambio.UseVisualStyleBackColor = True
        Me.CheckBoxcambio.Visible = False
        '
        'TextBoxcambio
        '
        Me.TextBoxcambio.BackColor = System.Drawing.Color.White
        Me.TextBoxcambio.Location = New System.Drawing.Point(241, 180)
        Me.TextBoxcambio.Name = "TextBoxcambio"
        Me.TextBoxcambio.Size = New System.Drawing.Size(71, 20)
        Me.TextBoxcambio.TabIndex = 68
        Me.TextBoxcambio.Text = "120"
        Me.TextBoxcambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(22, 180)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(86, 18)
        Me.Label21.TabIndex = 67
        Me.Label21.Text = "Fondo caja"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxprovendidos
        '
        Me.TextBoxprovendidos.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxprovendidos.Enabled = False
        Me.TextBoxprovendidos.Location = New System.Drawing.Point(237, 92)
        Me.TextBoxprovendidos.Name = "TextBoxprovendidos"
        Me.TextBoxprovendidos.Size = New System.Drawing.Size(75, 20)
        Me.TextBoxprovendidos.TabIndex = 66
        Me.TextBoxprovendidos.Text = "0"
        Me.TextBoxprovendidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(29, 94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(193, 18)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "Nº de productos vendidos"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxtkemitidos
        '
        Me.TextBoxtkemitidos.BackColor = System.Drawing.Color.LightGray
        Me.TextBoxtkemitidos.Enabled = False
        Me.TextBoxtkemitidos.Location = New System.Drawing.Point(237, 60)
        Me.TextBoxtkemitidos.Name = "TextBoxtkemitidos"
        Me.TextBoxtkemitidos.Size = New System.Drawing.Size(75, 20)
        Me.TextBoxtkemitidos.TabIndex = 64
        Me.TextBoxtkemitidos.Text = "0"
        Me.TextBoxtkemitidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(29, 60)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(167, 18)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "Nº de tickets emitidos"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(27, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 27)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "Control"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cierre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(937, 629)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Cierre"
        Me.Text = "Cierre"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
