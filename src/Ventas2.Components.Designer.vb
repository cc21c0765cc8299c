Partial Class Ventas2
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ventas2))
        Me.ButtonPaneltra = New System.Windows.Forms.Button()
        Me.Labelestadoticket = New System.Windows.Forms.Label()
        Me.Labelvevento = New System.Windows.Forms.Label()
        Me.Buttond0 = New System.Windows.Forms.Button()
        Me.ButtonSalir = New System.Windows.Forms.Button()
        Me.Buttond9 = New System.Windows.Forms.Button()
        Me.Labelver = New System.Windows.Forms.Label()
        Me.Buttond8 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanelBEBIDAS = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutcat = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutmesas = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutcomedor = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayouttrabajadores = New System.Windows.Forms.FlowLayoutPanel()
        Me.Labelpanel = New System.Windows.Forms.Label()
        Me.ButtonLimpTk = New System.Windows.Forms.Button()
        Me.TextBoxtkbus = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Buttond7 = New System.Windows.Forms.Button()
        Me.Buttond6 = New System.Windows.Forms.Button()
        Me.Buttonpend = New System.Windows.Forms.Button()
        Me.Buttond5 = New System.Windows.Forms.Button()
        Me.Buttond4 = New System.Windows.Forms.Button()
        Me.TextBoxtotal = New System.Windows.Forms.TextBox()
        Me.Buttond3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Buttond2 = New System.Windows.Forms.Button()
        Me.ButtonFact = New System.Windows.Forms.Button()
        Me.Buttond1 = New System.Windows.Forms.Button()
        Me.CheckBoxunoportk = New System.Windows.Forms.CheckBox()
        Me.TextBoxEntregado = New System.Windows.Forms.TextBox()
        Me.CheckBoximptk = New System.Windows.Forms.CheckBox()
        Me.ButtonLimpGrid = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBoxdev = New System.Windows.Forms.TextBox()
        Me.TextBoxent = New System.Windows.Forms.TextBox()
        Me.imprimirCobradoUnoPorTicket = New System.Drawing.Printing.PrintDocument()
        Me.ImprimirCobradoTodo = New System.Drawing.Printing.PrintDocument()
        Me.ImprimirFactura = New System.Drawing.Printing.PrintDocument()
        Me.Abrir_cajon = New System.Drawing.Printing.PrintDocument()
        Me.PrintSalidaAlmacen = New System.Drawing.Printing.PrintDocument()
        Me.PrintValeVaso = New System.Drawing.Printing.PrintDocument()
        Me.Imprimirsincobrartodo = New System.Drawing.Printing.PrintDocument()
        Me.Printsincomida = New System.Drawing.Printing.PrintDocument()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Labelent = New System.Windows.Forms.Label()
        Me.CheckBoxSoloPend = New System.Windows.Forms.CheckBox()
        Me.ButtonRecuperar = New System.Windows.Forms.Button()
        Me.ButtonPanelSalado = New System.Windows.Forms.Button()
        Me.ButtonPanelCombinados = New System.Windows.Forms.Button()
        Me.ButtonPanelDulce = New System.Windows.Forms.Button()
        Me.ButtonPanelHelados = New System.Windows.Forms.Button()
        Me.Buttoncafes = New System.Windows.Forms.Button()
        Me.ButtonPanelbebidas = New System.Windows.Forms.Button()
        Me.Printcomida = New System.Drawing.Printing.PrintDocument()
        Me.Labeldev = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Buttonlimp = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Buttondcoma = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DataGridViewventa = New System.Windows.Forms.DataGridView()
        Me.Cant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idproducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ticket = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TZID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CATID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Buttonefectivo = New System.Windows.Forms.Button()
        Me.Buttontarjeta = New System.Windows.Forms.Button()
        Me.ButtonSalidaP = New System.Windows.Forms.Button()
        Me.Labeltra = New System.Windows.Forms.Label()
        Me.PictureBoxsel1 = New System.Windows.Forms.PictureBox()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridViewventa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBoxsel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonPaneltra
        '
        Me.ButtonPaneltra.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ButtonPaneltra.Location = New System.Drawing.Point(1212, 621)
        Me.ButtonPaneltra.Name = "ButtonPaneltra"
        Me.ButtonPaneltra.Size = New System.Drawing.Size(103, 39)
        Me.ButtonPaneltra.TabIndex = 30
        Me.ButtonPaneltra.Text = "Trabajadores"
        Me.ButtonPaneltra.UseVisualStyleBackColor = True
        Me.ButtonPaneltra.Visible = False
        '
        'Labelestadoticket
        '
        Me.Labelestadoticket.AutoSize = True
        Me.Labelestadoticket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelestadoticket.ForeColor = System.Drawing.Color.White
        Me.Labelestadoticket.Location = New System.Drawing.Point(21, 658)
        Me.Labelestadoticket.Name = "Labelestadoticket"
        Me.Labelestadoticket.Size = New System.Drawing.Size(0, 16)
        Me.Labelestadoticket.TabIndex = 47
        Me.Labelestadoticket.Visible = False
        '
        'Labelvevento
        '
        Me.Labelvevento.AutoSize = True
        Me.Labelvevento.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Labelvevento.ForeColor = System.Drawing.Color.White
        Me.Labelvevento.Location = New System.Drawing.Point(984, 783)
        Me.Labelvevento.Name = "Labelvevento"
        Me.Labelvevento.Size = New System.Drawing.Size(114, 36)
        Me.Labelvevento.TabIndex = 17
        Me.Labelvevento.Text = "Evento"
        Me.Labelvevento.Visible = False
        '
        'Buttond0
        '
        Me.Buttond0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond0.Location = New System.Drawing.Point(854, 769)
        Me.Buttond0.Name = "Buttond0"
        Me.Buttond0.Size = New System.Drawing.Size(37, 36)
        Me.Buttond0.TabIndex = 45
        Me.Buttond0.Text = "0"
        Me.Buttond0.UseVisualStyleBackColor = True
        Me.Buttond0.Visible = False
        '
        'ButtonSalir
        '
        Me.ButtonSalir.BackColor = System.Drawing.Color.Gold
        Me.ButtonSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSalir.Location = New System.Drawing.Point(1293, 869)
        Me.ButtonSalir.Name = "ButtonSalir"
        Me.ButtonSalir.Size = New System.Drawing.Size(94, 37)
        Me.ButtonSalir.TabIndex = 29
        Me.ButtonSalir.Text = "Salir"
        Me.ButtonSalir.UseVisualStyleBackColor = False
        '
        'Buttond9
        '
        Me.Buttond9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond9.Location = New System.Drawing.Point(811, 769)
        Me.Buttond9.Name = "Buttond9"
        Me.Buttond9.Size = New System.Drawing.Size(37, 36)
        Me.Buttond9.TabIndex = 43
        Me.Buttond9.Text = "9"
        Me.Buttond9.UseVisualStyleBackColor = True
        Me.Buttond9.Visible = False
        '
        'Labelver
        '
        Me.Labelver.AutoSize = True
        Me.Labelver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelver.ForeColor = System.Drawing.Color.White
        Me.Labelver.Location = New System.Drawing.Point(13, 334)
        Me.Labelver.Name = "Labelver"
        Me.Labelver.Size = New System.Drawing.Size(0, 16)
        Me.Labelver.TabIndex = 15
        '
        'Buttond8
        '
        Me.Buttond8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond8.Location = New System.Drawing.Point(1040, 621)
        Me.Buttond8.Name = "Buttond8"
        Me.Buttond8.Size = New System.Drawing.Size(37, 36)
        Me.Buttond8.TabIndex = 42
        Me.Buttond8.Text = "8"
        Me.Buttond8.UseVisualStyleBackColor = True
        Me.Buttond8.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBox2.ForeColor = System.Drawing.Color.White
        Me.CheckBox2.Location = New System.Drawing.Point(750, 700)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(97, 21)
        Me.CheckBox2.TabIndex = 14
        Me.CheckBox2.Text = "Hora feliz"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightSeaGreen
        Me.Panel5.Controls.Add(Me.FlowLayoutPanelBEBIDAS)
        Me.Panel5.Controls.Add(Me.FlowLayoutcat)
        Me.Panel5.Controls.Add(Me.FlowLayoutmesas)
        Me.Panel5.Controls.Add(Me.FlowLayoutcomedor)
        Me.Panel5.Controls.Add(Me.FlowLayouttrabajadores)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(501, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(898, 458)
        Me.Panel5.TabIndex = 8
        '
        'FlowLayoutPanelBEBIDAS
        '
        Me.FlowLayoutPanelBEBIDAS.AutoScroll = True
        Me.FlowLayoutPanelBEBIDAS.AutoSize = True
        Me.FlowLayoutPanelBEBIDAS.BackColor = System.Drawing.Color.LightSeaGreen
        Me.FlowLayoutPanelBEBIDAS.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanelBEBIDAS.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanelBEBIDAS.Name = "FlowLayoutPanelBEBIDAS"
        Me.FlowLayoutPanelBEBIDAS.Size = New System.Drawing.Size(898, 0)
        Me.FlowLayoutPanelBEBIDAS.TabIndex = 25
        '
        'FlowLayoutcat
        '
        Me.FlowLayoutcat.AutoScroll = True
        Me.FlowLayoutcat.AutoSize = True
        Me.FlowLayoutcat.BackColor = System.Drawing.Color.LightSeaGreen
        Me.FlowLayoutcat.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutcat.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutcat.Name = "FlowLayoutcat"
        Me.FlowLayoutcat.Size = New System.Drawing.Size(898, 0)
        Me.FlowLayoutcat.TabIndex = 24
        '
        'FlowLayoutmesas
        '
        Me.FlowLayoutmesas.AutoScroll = True
        Me.FlowLayoutmesas.AutoSize = True
        Me.FlowLayoutmesas.BackColor = System.Drawing.Color.LightSeaGreen
        Me.FlowLayoutmesas.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutmesas.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutmesas.Name = "FlowLayoutmesas"
        Me.FlowLayoutmesas.Size = New System.Drawing.Size(898, 0)
        Me.FlowLayoutmesas.TabIndex = 23
        '
        'FlowLayoutcomedor
        '
        Me.FlowLayoutcomedor.AutoScroll = True
        Me.FlowLayoutcomedor.AutoSize = True
        Me.FlowLayoutcomedor.BackColor = System.Drawing.Color.LightSeaGreen
        Me.FlowLayoutcomedor.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutcomedor.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutcomedor.Name = "FlowLayoutcomedor"
        Me.FlowLayoutcomedor.Size = New System.Drawing.Size(898, 0)
        Me.FlowLayoutcomedor.TabIndex = 22
        '
        'FlowLayouttrabajadores
        '
        Me.FlowLayouttrabajadores.AutoScroll = True
        Me.FlowLayouttrabajadores.AutoSize = True
        Me.FlowLayouttrabajadores.BackColor = System.Drawing.Color.LightSeaGreen
        Me.FlowLayouttrabajadores.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayouttrabajadores.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayouttrabajadores.Name = "FlowLayouttrabajadores"
        Me.FlowLayouttrabajadores.Size = New System.Drawing.Size(898, 0)
        Me.FlowLayouttrabajadores.TabIndex = 21
        '
        'Labelpanel
        '
        Me.Labelpanel.AutoSize = True
        Me.Labelpanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labelpanel.ForeColor = System.Drawing.Color.White
        Me.Labelpanel.Location = New System.Drawing.Point(1010, 830)
        Me.Labelpanel.Name = "Labelpanel"
        Me.Labelpanel.Size = New System.Drawing.Size(73, 17)
        Me.Labelpanel.TabIndex = 10
        Me.Labelpanel.Text = "BEBIDAS"
        Me.Labelpanel.Visible = False
        '
        'ButtonLimpTk
        '
        Me.ButtonLimpTk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ButtonLimpTk.Location = New System.Drawing.Point(762, 817)
        Me.ButtonLimpTk.Name = "ButtonLimpTk"
        Me.ButtonLimpTk.Size = New System.Drawing.Size(88, 31)
        Me.ButtonLimpTk.TabIndex = 22
        Me.ButtonLimpTk.Text = "Limpiar"
        Me.ButtonLimpTk.UseVisualStyleBackColor = True
        Me.ButtonLimpTk.Visible = False
        '
        'TextBoxtkbus
        '
        Me.TextBoxtkbus.BackColor = System.Drawing.Color.Black
        Me.TextBoxtkbus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtkbus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtkbus.ForeColor = System.Drawing.Color.White
        Me.TextBoxtkbus.Location = New System.Drawing.Point(875, 830)
        Me.TextBoxtkbus.Name = "TextBoxtkbus"
        Me.TextBoxtkbus.Size = New System.Drawing.Size(72, 22)
        Me.TextBoxtkbus.TabIndex = 21
        Me.TextBoxtkbus.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(870, 809)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 17)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Nº Ticket"
        Me.Label4.Visible = False
        '
        'Buttond7
        '
        Me.Buttond7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond7.Location = New System.Drawing.Point(997, 621)
        Me.Buttond7.Name = "Buttond7"
        Me.Buttond7.Size = New System.Drawing.Size(37, 36)
        Me.Buttond7.TabIndex = 41
        Me.Buttond7.Text = "7"
        Me.Buttond7.UseVisualStyleBackColor = True
        Me.Buttond7.Visible = False
        '
        'Buttond6
        '
        Me.Buttond6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond6.Location = New System.Drawing.Point(954, 621)
        Me.Buttond6.Name = "Buttond6"
        Me.Buttond6.Size = New System.Drawing.Size(37, 36)
        Me.Buttond6.TabIndex = 40
        Me.Buttond6.Text = "6"
        Me.Buttond6.UseVisualStyleBackColor = True
        Me.Buttond6.Visible = False
        '
        'Buttonpend
        '
        Me.Buttonpend.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonpend.Location = New System.Drawing.Point(1217, 579)
        Me.Buttonpend.Name = "Buttonpend"
        Me.Buttonpend.Size = New System.Drawing.Size(72, 30)
        Me.Buttonpend.TabIndex = 12
        Me.Buttonpend.Text = "Pendientes"
        Me.Buttonpend.UseVisualStyleBackColor = True
        Me.Buttonpend.Visible = False
        '
        'Buttond5
        '
        Me.Buttond5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond5.Location = New System.Drawing.Point(854, 723)
        Me.Buttond5.Name = "Buttond5"
        Me.Buttond5.Size = New System.Drawing.Size(37, 36)
        Me.Buttond5.TabIndex = 39
        Me.Buttond5.Text = "5"
        Me.Buttond5.UseVisualStyleBackColor = True
        Me.Buttond5.Visible = False
        '
        'Buttond4
        '
        Me.Buttond4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond4.Location = New System.Drawing.Point(811, 723)
        Me.Buttond4.Name = "Buttond4"
        Me.Buttond4.Size = New System.Drawing.Size(37, 36)
        Me.Buttond4.TabIndex = 38
        Me.Buttond4.Text = "4"
        Me.Buttond4.UseVisualStyleBackColor = True
        Me.Buttond4.Visible = False
        '
        'TextBoxtotal
        '
        Me.TextBoxtotal.BackColor = System.Drawing.Color.LightSeaGreen
        Me.TextBoxtotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtotal.ForeColor = System.Drawing.Color.White
        Me.TextBoxtotal.Location = New System.Drawing.Point(364, 7)
        Me.TextBoxtotal.Name = "TextBoxtotal"
        Me.TextBoxtotal.Size = New System.Drawing.Size(94, 22)
        Me.TextBoxtotal.TabIndex = 10
        Me.TextBoxtotal.Text = "0"
        Me.TextBoxtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Buttond3
        '
        Me.Buttond3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond3.Location = New System.Drawing.Point(1040, 575)
        Me.Buttond3.Name = "Buttond3"
        Me.Buttond3.Size = New System.Drawing.Size(37, 36)
        Me.Buttond3.TabIndex = 37
        Me.Buttond3.Text = "3"
        Me.Buttond3.UseVisualStyleBackColor = True
        Me.Buttond3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(284, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "TOTAL"
        '
        'Buttond2
        '
        Me.Buttond2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond2.Location = New System.Drawing.Point(997, 575)
        Me.Buttond2.Name = "Buttond2"
        Me.Buttond2.Size = New System.Drawing.Size(37, 36)
        Me.Buttond2.TabIndex = 36
        Me.Buttond2.Text = "2"
        Me.Buttond2.UseVisualStyleBackColor = True
        Me.Buttond2.Visible = False
        '
        'ButtonFact
        '
        Me.ButtonFact.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.ButtonFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonFact.ForeColor = System.Drawing.Color.Black
        Me.ButtonFact.Location = New System.Drawing.Point(4, 133)
        Me.ButtonFact.Name = "ButtonFact"
        Me.ButtonFact.Size = New System.Drawing.Size(157, 37)
        Me.ButtonFact.TabIndex = 17
        Me.ButtonFact.Text = "Invitación"
        Me.ButtonFact.UseVisualStyleBackColor = False
        '
        'Buttond1
        '
        Me.Buttond1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond1.Location = New System.Drawing.Point(954, 575)
        Me.Buttond1.Name = "Buttond1"
        Me.Buttond1.Size = New System.Drawing.Size(37, 36)
        Me.Buttond1.TabIndex = 35
        Me.Buttond1.Text = "1"
        Me.Buttond1.UseVisualStyleBackColor = True
        Me.Buttond1.Visible = False
        '
        'CheckBoxunoportk
        '
        Me.CheckBoxunoportk.AutoSize = True
        Me.CheckBoxunoportk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxunoportk.ForeColor = System.Drawing.Color.White
        Me.CheckBoxunoportk.Location = New System.Drawing.Point(828, 703)
        Me.CheckBoxunoportk.Name = "CheckBoxunoportk"
        Me.CheckBoxunoportk.Size = New System.Drawing.Size(272, 21)
        Me.CheckBoxunoportk.TabIndex = 8
        Me.CheckBoxunoportk.Text = "Crear un ticket por cada producto"
        Me.CheckBoxunoportk.UseVisualStyleBackColor = True
        Me.CheckBoxunoportk.Visible = False
        '
        'TextBoxEntregado
        '
        Me.TextBoxEntregado.BackColor = System.Drawing.Color.White
        Me.TextBoxEntregado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxEntregado.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxEntregado.ForeColor = System.Drawing.Color.Black
        Me.TextBoxEntregado.Location = New System.Drawing.Point(1107, 636)
        Me.TextBoxEntregado.Name = "TextBoxEntregado"
        Me.TextBoxEntregado.Size = New System.Drawing.Size(93, 22)
        Me.TextBoxEntregado.TabIndex = 29
        Me.TextBoxEntregado.Visible = False
        '
        'CheckBoximptk
        '
        Me.CheckBoximptk.AutoSize = True
        Me.CheckBoximptk.Checked = True
        Me.CheckBoximptk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoximptk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoximptk.ForeColor = System.Drawing.Color.White
        Me.CheckBoximptk.Location = New System.Drawing.Point(3, 9)
        Me.CheckBoximptk.Name = "CheckBoximptk"
        Me.CheckBoximptk.Size = New System.Drawing.Size(128, 21)
        Me.CheckBoximptk.TabIndex = 7
        Me.CheckBoximptk.Text = "Imprimir ticket"
        Me.CheckBoximptk.UseVisualStyleBackColor = True
        '
        'ButtonLimpGrid
        '
        Me.ButtonLimpGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonLimpGrid.Location = New System.Drawing.Point(754, 636)
        Me.ButtonLimpGrid.Name = "ButtonLimpGrid"
        Me.ButtonLimpGrid.Size = New System.Drawing.Size(81, 35)
        Me.ButtonLimpGrid.TabIndex = 6
        Me.ButtonLimpGrid.Text = "Limpiar"
        Me.ButtonLimpGrid.UseVisualStyleBackColor = True
        Me.ButtonLimpGrid.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.IndianRed
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Button1.Location = New System.Drawing.Point(1102, 579)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 52)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Cancelar ticket"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'TextBoxdev
        '
        Me.TextBoxdev.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxdev.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxdev.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxdev.ForeColor = System.Drawing.Color.White
        Me.TextBoxdev.Location = New System.Drawing.Point(1029, 679)
        Me.TextBoxdev.Name = "TextBoxdev"
        Me.TextBoxdev.Size = New System.Drawing.Size(60, 16)
        Me.TextBoxdev.TabIndex = 22
        Me.TextBoxdev.Text = "0"
        Me.TextBoxdev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxdev.Visible = False
        '
        'TextBoxent
        '
        Me.TextBoxent.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxent.ForeColor = System.Drawing.Color.White
        Me.TextBoxent.Location = New System.Drawing.Point(837, 680)
        Me.TextBoxent.Name = "TextBoxent"
        Me.TextBoxent.Size = New System.Drawing.Size(72, 16)
        Me.TextBoxent.TabIndex = 21
        Me.TextBoxent.Text = "0"
        Me.TextBoxent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxent.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Labelent)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 869)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(501, 40)
        Me.Panel3.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(481, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 17)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(399, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 17)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Terminal:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(299, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Juanito"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(199, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Camarero:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(109, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Pepito"
        '
        'Labelent
        '
        Me.Labelent.AutoSize = True
        Me.Labelent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labelent.ForeColor = System.Drawing.Color.White
        Me.Labelent.Location = New System.Drawing.Point(9, 13)
        Me.Labelent.Name = "Labelent"
        Me.Labelent.Size = New System.Drawing.Size(97, 17)
        Me.Labelent.TabIndex = 19
        Me.Labelent.Text = "Encargad@:"
        '
        'CheckBoxSoloPend
        '
        Me.CheckBoxSoloPend.AutoSize = True
        Me.CheckBoxSoloPend.Checked = True
        Me.CheckBoxSoloPend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSoloPend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxSoloPend.ForeColor = System.Drawing.Color.White
        Me.CheckBoxSoloPend.Location = New System.Drawing.Point(902, 761)
        Me.CheckBoxSoloPend.Name = "CheckBoxSoloPend"
        Me.CheckBoxSoloPend.Size = New System.Drawing.Size(199, 19)
        Me.CheckBoxSoloPend.TabIndex = 35
        Me.CheckBoxSoloPend.Text = "Recuperar solo pendientes"
        Me.CheckBoxSoloPend.UseVisualStyleBackColor = True
        Me.CheckBoxSoloPend.Visible = False
        '
        'ButtonRecuperar
        '
        Me.ButtonRecuperar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonRecuperar.Location = New System.Drawing.Point(754, 573)
        Me.ButtonRecuperar.Name = "ButtonRecuperar"
        Me.ButtonRecuperar.Size = New System.Drawing.Size(107, 43)
        Me.ButtonRecuperar.TabIndex = 33
        Me.ButtonRecuperar.Text = "Recuperar"
        Me.ButtonRecuperar.UseVisualStyleBackColor = True
        Me.ButtonRecuperar.Visible = False
        '
        'ButtonPanelSalado
        '
        Me.ButtonPanelSalado.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanelSalado.Location = New System.Drawing.Point(1109, 719)
        Me.ButtonPanelSalado.Name = "ButtonPanelSalado"
        Me.ButtonPanelSalado.Size = New System.Drawing.Size(124, 40)
        Me.ButtonPanelSalado.TabIndex = 21
        Me.ButtonPanelSalado.Text = "SALADO"
        Me.ButtonPanelSalado.UseVisualStyleBackColor = True
        Me.ButtonPanelSalado.Visible = False
        '
        'ButtonPanelCombinados
        '
        Me.ButtonPanelCombinados.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanelCombinados.Location = New System.Drawing.Point(1109, 784)
        Me.ButtonPanelCombinados.Name = "ButtonPanelCombinados"
        Me.ButtonPanelCombinados.Size = New System.Drawing.Size(156, 38)
        Me.ButtonPanelCombinados.TabIndex = 20
        Me.ButtonPanelCombinados.Text = "COMBINADOS"
        Me.ButtonPanelCombinados.UseVisualStyleBackColor = True
        Me.ButtonPanelCombinados.Visible = False
        '
        'ButtonPanelDulce
        '
        Me.ButtonPanelDulce.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanelDulce.Location = New System.Drawing.Point(1107, 745)
        Me.ButtonPanelDulce.Name = "ButtonPanelDulce"
        Me.ButtonPanelDulce.Size = New System.Drawing.Size(104, 40)
        Me.ButtonPanelDulce.TabIndex = 19
        Me.ButtonPanelDulce.Text = "DULCE"
        Me.ButtonPanelDulce.UseVisualStyleBackColor = True
        Me.ButtonPanelDulce.Visible = False
        '
        'ButtonPanelHelados
        '
        Me.ButtonPanelHelados.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanelHelados.Location = New System.Drawing.Point(1109, 765)
        Me.ButtonPanelHelados.Name = "ButtonPanelHelados"
        Me.ButtonPanelHelados.Size = New System.Drawing.Size(135, 40)
        Me.ButtonPanelHelados.TabIndex = 18
        Me.ButtonPanelHelados.Text = "HELADOS"
        Me.ButtonPanelHelados.UseVisualStyleBackColor = True
        Me.ButtonPanelHelados.Visible = False
        '
        'Buttoncafes
        '
        Me.Buttoncafes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttoncafes.Location = New System.Drawing.Point(1110, 699)
        Me.Buttoncafes.Name = "Buttoncafes"
        Me.Buttoncafes.Size = New System.Drawing.Size(156, 40)
        Me.Buttoncafes.TabIndex = 17
        Me.Buttoncafes.Text = "CAFES/ INFUSIONES"
        Me.Buttoncafes.UseVisualStyleBackColor = True
        Me.Buttoncafes.Visible = False
        '
        'ButtonPanelbebidas
        '
        Me.ButtonPanelbebidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanelbebidas.Location = New System.Drawing.Point(1107, 670)
        Me.ButtonPanelbebidas.Name = "ButtonPanelbebidas"
        Me.ButtonPanelbebidas.Size = New System.Drawing.Size(126, 40)
        Me.ButtonPanelbebidas.TabIndex = 16
        Me.ButtonPanelbebidas.Text = "BEBIDAS"
        Me.ButtonPanelbebidas.UseVisualStyleBackColor = True
        Me.ButtonPanelbebidas.Visible = False
        '
        'Labeldev
        '
        Me.Labeldev.AutoSize = True
        Me.Labeldev.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labeldev.ForeColor = System.Drawing.Color.White
        Me.Labeldev.Location = New System.Drawing.Point(939, 680)
        Me.Labeldev.Name = "Labeldev"
        Me.Labeldev.Size = New System.Drawing.Size(85, 17)
        Me.Labeldev.TabIndex = 20
        Me.Labeldev.Text = "A devolver"
        Me.Labeldev.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Labelestadoticket)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Labelver)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(501, 909)
        Me.Panel1.TabIndex = 6
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.Panel8)
        Me.Panel9.Controls.Add(Me.Label18)
        Me.Panel9.Controls.Add(Me.Label16)
        Me.Panel9.Controls.Add(Me.Label15)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 401)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(198, 468)
        Me.Panel9.TabIndex = 57
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(109, 220)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 17)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "7"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ButtonFact)
        Me.Panel8.Controls.Add(Me.Button9)
        Me.Panel8.Controls.Add(Me.Button2)
        Me.Panel8.Controls.Add(Me.Buttonlimp)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(198, 178)
        Me.Panel8.TabIndex = 56
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(4, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(157, 37)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = "Imprimir"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Coral
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(4, 90)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(157, 37)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Anular linea"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Buttonlimp
        '
        Me.Buttonlimp.BackColor = System.Drawing.Color.Green
        Me.Buttonlimp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonlimp.ForeColor = System.Drawing.Color.White
        Me.Buttonlimp.Location = New System.Drawing.Point(4, 47)
        Me.Buttonlimp.Name = "Buttonlimp"
        Me.Buttonlimp.Size = New System.Drawing.Size(157, 37)
        Me.Buttonlimp.TabIndex = 16
        Me.Buttonlimp.Text = "Cobrar"
        Me.Buttonlimp.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(9, 220)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 17)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Mesa:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(9, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 17)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Comedor:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(109, 190)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 17)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Claustro"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.Button21)
        Me.Panel4.Controls.Add(Me.Button18)
        Me.Panel4.Controls.Add(Me.Button19)
        Me.Panel4.Controls.Add(Me.Button20)
        Me.Panel4.Controls.Add(Me.Button15)
        Me.Panel4.Controls.Add(Me.Button16)
        Me.Panel4.Controls.Add(Me.Button17)
        Me.Panel4.Controls.Add(Me.Button14)
        Me.Panel4.Controls.Add(Me.Button13)
        Me.Panel4.Controls.Add(Me.Button12)
        Me.Panel4.Controls.Add(Me.Buttondcoma)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(198, 401)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(166, 468)
        Me.Panel4.TabIndex = 55
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.DarkSalmon
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(6, 202)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(156, 43)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "Abrir cajón"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button21.Location = New System.Drawing.Point(6, 155)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(102, 43)
        Me.Button21.TabIndex = 34
        Me.Button21.Text = "0"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button18.Location = New System.Drawing.Point(114, 12)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(48, 43)
        Me.Button18.TabIndex = 31
        Me.Button18.Text = "9"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button19.Location = New System.Drawing.Point(60, 12)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(48, 43)
        Me.Button19.TabIndex = 30
        Me.Button19.Text = "8"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button20.Location = New System.Drawing.Point(6, 12)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(48, 43)
        Me.Button20.TabIndex = 29
        Me.Button20.Text = "7"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button15.Location = New System.Drawing.Point(114, 57)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(48, 43)
        Me.Button15.TabIndex = 28
        Me.Button15.Text = "6"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button16.Location = New System.Drawing.Point(60, 57)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(48, 43)
        Me.Button16.TabIndex = 27
        Me.Button16.Text = "5"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button17.Location = New System.Drawing.Point(6, 57)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(48, 43)
        Me.Button17.TabIndex = 26
        Me.Button17.Text = "4"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button14.Location = New System.Drawing.Point(114, 106)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(48, 43)
        Me.Button14.TabIndex = 25
        Me.Button14.Text = "3"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button13.Location = New System.Drawing.Point(60, 106)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(48, 43)
        Me.Button13.TabIndex = 24
        Me.Button13.Text = "2"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button12.Location = New System.Drawing.Point(6, 106)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(48, 43)
        Me.Button12.TabIndex = 23
        Me.Button12.Text = "1"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Buttondcoma
        '
        Me.Buttondcoma.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttondcoma.Location = New System.Drawing.Point(114, 155)
        Me.Buttondcoma.Name = "Buttondcoma"
        Me.Buttondcoma.Size = New System.Drawing.Size(48, 43)
        Me.Buttondcoma.TabIndex = 46
        Me.Buttondcoma.Text = ","
        Me.Buttondcoma.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.AutoSize = True
        Me.Panel7.BackColor = System.Drawing.Color.LightSeaGreen
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.Button11)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 355)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(364, 46)
        Me.Panel7.TabIndex = 54
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(7, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 29)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Mesa"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(101, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 29)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "0"
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Teal
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(241, 6)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(120, 37)
        Me.Button11.TabIndex = 33
        Me.Button11.Text = "Pedir a cocina"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Button10)
        Me.Panel11.Controls.Add(Me.Button6)
        Me.Panel11.Controls.Add(Me.Button8)
        Me.Panel11.Controls.Add(Me.Button4)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel11.Location = New System.Drawing.Point(364, 355)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(137, 514)
        Me.Panel11.TabIndex = 53
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(5, 142)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(123, 37)
        Me.Button10.TabIndex = 32
        Me.Button10.Text = "Retirada"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(6, 9)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(123, 37)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "Pasar a habitación"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Violet
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(6, 99)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(123, 37)
        Me.Button8.TabIndex = 31
        Me.Button8.Text = "Componer mesas"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(6, 54)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(123, 37)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "Pasar a mesa"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataGridViewventa)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(501, 355)
        Me.Panel2.TabIndex = 48
        '
        'DataGridViewventa
        '
        Me.DataGridViewventa.AllowUserToAddRows = False
        Me.DataGridViewventa.AllowUserToDeleteRows = False
        Me.DataGridViewventa.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DataGridViewventa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridViewventa.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridViewventa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewventa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cant, Me.Producto, Me.Precio, Me.Total, Me.idproducto, Me.Ticket, Me.TZID, Me.CATID})
        Me.DataGridViewventa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewventa.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewventa.Name = "DataGridViewventa"
        Me.DataGridViewventa.ReadOnly = True
        Me.DataGridViewventa.RowHeadersVisible = False
        Me.DataGridViewventa.RowHeadersWidth = 30
        Me.DataGridViewventa.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridViewventa.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DataGridViewventa.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridViewventa.Size = New System.Drawing.Size(501, 312)
        Me.DataGridViewventa.TabIndex = 9
        '
        'Cant
        '
        Me.Cant.HeaderText = "Cant"
        Me.Cant.Name = "Cant"
        Me.Cant.ReadOnly = True
        Me.Cant.Width = 40
        '
        'Producto
        '
        Me.Producto.HeaderText = "Producto"
        Me.Producto.Name = "Producto"
        Me.Producto.ReadOnly = True
        Me.Producto.Width = 300
        '
        'Precio
        '
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.ReadOnly = True
        Me.Precio.Width = 50
        '
        'Total
        '
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 80
        '
        'idproducto
        '
        Me.idproducto.HeaderText = "idproducto"
        Me.idproducto.Name = "idproducto"
        Me.idproducto.ReadOnly = True
        Me.idproducto.Visible = False
        '
        'Ticket
        '
        Me.Ticket.HeaderText = "Ticket"
        Me.Ticket.Name = "Ticket"
        Me.Ticket.ReadOnly = True
        Me.Ticket.Visible = False
        '
        'TZID
        '
        Me.TZID.HeaderText = "TZID"
        Me.TZID.Name = "TZID"
        Me.TZID.ReadOnly = True
        Me.TZID.Visible = False
        '
        'CATID
        '
        Me.CATID.HeaderText = "CATID"
        Me.CATID.Name = "CATID"
        Me.CATID.ReadOnly = True
        Me.CATID.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TextBoxtotal)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.CheckBoximptk)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 312)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(501, 43)
        Me.Panel6.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(188, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 15)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Tarjeta"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(109, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 15)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Forma pago:"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label13)
        Me.Panel10.Controls.Add(Me.Button22)
        Me.Panel10.Controls.Add(Me.Label14)
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.TextBox1)
        Me.Panel10.Controls.Add(Me.Buttonefectivo)
        Me.Panel10.Controls.Add(Me.Buttontarjeta)
        Me.Panel10.Location = New System.Drawing.Point(679, 466)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(583, 88)
        Me.Panel10.TabIndex = 52
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Green
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Button22.ForeColor = System.Drawing.Color.White
        Me.Button22.Location = New System.Drawing.Point(273, 45)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(122, 37)
        Me.Button22.TabIndex = 49
        Me.Button22.Text = "Cobrado"
        Me.Button22.UseVisualStyleBackColor = False
        Me.Button22.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(362, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 17)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "0 €"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(272, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 17)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "A devolver"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(103, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 17)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Entregado"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox1.Location = New System.Drawing.Point(189, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(71, 23)
        Me.TextBox1.TabIndex = 16
        '
        'Buttonefectivo
        '
        Me.Buttonefectivo.BackgroundImage = My.Resources.Resources.monedas2
        Me.Buttonefectivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttonefectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonefectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Buttonefectivo.Location = New System.Drawing.Point(4, 6)
        Me.Buttonefectivo.Name = "Buttonefectivo"
        Me.Buttonefectivo.Size = New System.Drawing.Size(93, 38)
        Me.Buttonefectivo.TabIndex = 14
        Me.Buttonefectivo.Text = "Efectivo"
        Me.Buttonefectivo.UseVisualStyleBackColor = True
        '
        'Buttontarjeta
        '
        Me.Buttontarjeta.BackgroundImage = My.Resources.Resources.tarjeta
        Me.Buttontarjeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttontarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttontarjeta.Location = New System.Drawing.Point(4, 45)
        Me.Buttontarjeta.Name = "Buttontarjeta"
        Me.Buttontarjeta.Size = New System.Drawing.Size(93, 38)
        Me.Buttontarjeta.TabIndex = 15
        Me.Buttontarjeta.Text = "Tarjeta"
        Me.Buttontarjeta.UseVisualStyleBackColor = True
        '
        'ButtonSalidaP
        '
        Me.ButtonSalidaP.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.ButtonSalidaP.Location = New System.Drawing.Point(1110, 803)
        Me.ButtonSalidaP.Name = "ButtonSalidaP"
        Me.ButtonSalidaP.Size = New System.Drawing.Size(116, 37)
        Me.ButtonSalidaP.TabIndex = 24
        Me.ButtonSalidaP.Text = "Servicios"
        Me.ButtonSalidaP.UseVisualStyleBackColor = True
        Me.ButtonSalidaP.Visible = False
        '
        'Labeltra
        '
        Me.Labeltra.AutoSize = True
        Me.Labeltra.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltra.ForeColor = System.Drawing.Color.White
        Me.Labeltra.Location = New System.Drawing.Point(715, 729)
        Me.Labeltra.Name = "Labeltra"
        Me.Labeltra.Size = New System.Drawing.Size(76, 29)
        Me.Labeltra.TabIndex = 11
        Me.Labeltra.Text = "Mesa"
        '
        'PictureBoxsel1
        '
        Me.PictureBoxsel1.Location = New System.Drawing.Point(875, 579)
        Me.PictureBoxsel1.Name = "PictureBoxsel1"
        Me.PictureBoxsel1.Size = New System.Drawing.Size(70, 70)
        Me.PictureBoxsel1.TabIndex = 2
        Me.PictureBoxsel1.TabStop = False
        Me.PictureBoxsel1.Visible = False
        '
        'Ventas2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ClientSize = New System.Drawing.Size(1399, 909)
        Me.Controls.Add(Me.ButtonPaneltra)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.CheckBoxunoportk)
        Me.Controls.Add(Me.Labeltra)
        Me.Controls.Add(Me.ButtonLimpTk)
        Me.Controls.Add(Me.ButtonSalir)
        Me.Controls.Add(Me.CheckBoxSoloPend)
        Me.Controls.Add(Me.Labelpanel)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Buttonpend)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ButtonRecuperar)
        Me.Controls.Add(Me.Labeldev)
        Me.Controls.Add(Me.TextBoxEntregado)
        Me.Controls.Add(Me.TextBoxent)
        Me.Controls.Add(Me.ButtonSalidaP)
        Me.Controls.Add(Me.TextBoxdev)
        Me.Controls.Add(Me.ButtonPanelCombinados)
        Me.Controls.Add(Me.PictureBoxsel1)
        Me.Controls.Add(Me.ButtonLimpGrid)
        Me.Controls.Add(Me.ButtonPanelHelados)
        Me.Controls.Add(Me.Buttond1)
        Me.Controls.Add(Me.Buttoncafes)
        Me.Controls.Add(Me.Buttond2)
        Me.Controls.Add(Me.Buttond3)
        Me.Controls.Add(Me.ButtonPanelDulce)
        Me.Controls.Add(Me.Buttond4)
        Me.Controls.Add(Me.ButtonPanelbebidas)
        Me.Controls.Add(Me.Buttond5)
        Me.Controls.Add(Me.TextBoxtkbus)
        Me.Controls.Add(Me.Buttond6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Buttond7)
        Me.Controls.Add(Me.Labelvevento)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.ButtonPanelSalado)
        Me.Controls.Add(Me.Buttond8)
        Me.Controls.Add(Me.Buttond0)
        Me.Controls.Add(Me.Buttond9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Ventas2"
        Me.Text = "Ventas2"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DataGridViewventa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBoxsel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
