Partial Class Venta
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Venta))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Labelestadoticket = New System.Windows.Forms.Label()
        Me.Buttondcoma = New System.Windows.Forms.Button()
        Me.Labelvevento = New System.Windows.Forms.Label()
        Me.Buttond0 = New System.Windows.Forms.Button()
        Me.ButtonSalir = New System.Windows.Forms.Button()
        Me.Buttond9 = New System.Windows.Forms.Button()
        Me.Labelver = New System.Windows.Forms.Label()
        Me.Buttond8 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Buttond7 = New System.Windows.Forms.Button()
        Me.ButtonImprimir = New System.Windows.Forms.Button()
        Me.Buttond6 = New System.Windows.Forms.Button()
        Me.Buttonpend = New System.Windows.Forms.Button()
        Me.Buttond5 = New System.Windows.Forms.Button()
        Me.ButtonAbircj = New System.Windows.Forms.Button()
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
        Me.Buttonmenos = New System.Windows.Forms.Button()
        Me.PictureBoxsel1 = New System.Windows.Forms.PictureBox()
        Me.DataGridViewventa = New System.Windows.Forms.DataGridView()
        Me.Cant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idproducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ticket = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TZID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CATID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Buttonefectivo = New System.Windows.Forms.Button()
        Me.Buttontarjeta = New System.Windows.Forms.Button()
        Me.TextBoxdev = New System.Windows.Forms.TextBox()
        Me.Buttonlimp = New System.Windows.Forms.Button()
        Me.TextBoxent = New System.Windows.Forms.TextBox()
        Me.Buttonliment = New System.Windows.Forms.Button()
        Me.Labeldev = New System.Windows.Forms.Label()
        Me.Labelent = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ButtonSalidaP = New System.Windows.Forms.Button()
        Me.ButtonRetirada = New System.Windows.Forms.Button()
        Me.ButtonPanelVaso = New System.Windows.Forms.Button()
        Me.ButtonPanelSalado = New System.Windows.Forms.Button()
        Me.ButtonPanelCombinados = New System.Windows.Forms.Button()
        Me.ButtonPanelDulce = New System.Windows.Forms.Button()
        Me.ButtonPanelHelados = New System.Windows.Forms.Button()
        Me.Buttoncafes = New System.Windows.Forms.Button()
        Me.ButtonPanelbebidas = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CheckBoxSoloPend = New System.Windows.Forms.CheckBox()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.ButtonRecuperar = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Buttonel6 = New System.Windows.Forms.Button()
        Me.Buttonel5 = New System.Windows.Forms.Button()
        Me.Buttonel4 = New System.Windows.Forms.Button()
        Me.Buttonel3 = New System.Windows.Forms.Button()
        Me.Buttonel2 = New System.Windows.Forms.Button()
        Me.Buttonel1 = New System.Windows.Forms.Button()
        Me.ButtonLimpTk = New System.Windows.Forms.Button()
        Me.TextBoxtkbus = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Labeltra = New System.Windows.Forms.Label()
        Me.ButtonPaneltra = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ButtonImpSalida = New System.Windows.Forms.Button()
        Me.Labelpanel = New System.Windows.Forms.Label()
        Me.Imprimirsincobrartodo = New System.Drawing.Printing.PrintDocument()
        Me.imprimirCobradoUnoPorTicket = New System.Drawing.Printing.PrintDocument()
        Me.ImprimirCobradoTodo = New System.Drawing.Printing.PrintDocument()
        Me.ImprimirFactura = New System.Drawing.Printing.PrintDocument()
        Me.Abrir_cajon = New System.Drawing.Printing.PrintDocument()
        Me.FlowLayouttrabajadores = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanelBEBIDAS = New System.Windows.Forms.FlowLayoutPanel()
        Me.PrintSalidaAlmacen = New System.Drawing.Printing.PrintDocument()
        Me.PrintValeVaso = New System.Drawing.Printing.PrintDocument()
        Me.Printcomida = New System.Drawing.Printing.PrintDocument()
        Me.Printsincomida = New System.Drawing.Printing.PrintDocument()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBoxsel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewventa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Labelestadoticket)
        Me.Panel1.Controls.Add(Me.Buttondcoma)
        Me.Panel1.Controls.Add(Me.Labelvevento)
        Me.Panel1.Controls.Add(Me.Buttond0)
        Me.Panel1.Controls.Add(Me.ButtonSalir)
        Me.Panel1.Controls.Add(Me.Buttond9)
        Me.Panel1.Controls.Add(Me.Labelver)
        Me.Panel1.Controls.Add(Me.Buttond8)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.Buttond7)
        Me.Panel1.Controls.Add(Me.ButtonImprimir)
        Me.Panel1.Controls.Add(Me.Buttond6)
        Me.Panel1.Controls.Add(Me.Buttonpend)
        Me.Panel1.Controls.Add(Me.Buttond5)
        Me.Panel1.Controls.Add(Me.ButtonAbircj)
        Me.Panel1.Controls.Add(Me.Buttond4)
        Me.Panel1.Controls.Add(Me.TextBoxtotal)
        Me.Panel1.Controls.Add(Me.Buttond3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Buttond2)
        Me.Panel1.Controls.Add(Me.ButtonFact)
        Me.Panel1.Controls.Add(Me.Buttond1)
        Me.Panel1.Controls.Add(Me.CheckBoxunoportk)
        Me.Panel1.Controls.Add(Me.TextBoxEntregado)
        Me.Panel1.Controls.Add(Me.CheckBoximptk)
        Me.Panel1.Controls.Add(Me.ButtonLimpGrid)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Buttonmenos)
        Me.Panel1.Controls.Add(Me.PictureBoxsel1)
        Me.Panel1.Controls.Add(Me.DataGridViewventa)
        Me.Panel1.Controls.Add(Me.Buttonefectivo)
        Me.Panel1.Controls.Add(Me.Buttontarjeta)
        Me.Panel1.Controls.Add(Me.TextBoxdev)
        Me.Panel1.Controls.Add(Me.Buttonlimp)
        Me.Panel1.Controls.Add(Me.TextBoxent)
        Me.Panel1.Controls.Add(Me.Buttonliment)
        Me.Panel1.Controls.Add(Me.Labeldev)
        Me.Panel1.Controls.Add(Me.Labelent)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 722)
        Me.Panel1.TabIndex = 0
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
        '
        'Buttondcoma
        '
        Me.Buttondcoma.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttondcoma.Location = New System.Drawing.Point(431, 632)
        Me.Buttondcoma.Name = "Buttondcoma"
        Me.Buttondcoma.Size = New System.Drawing.Size(27, 36)
        Me.Buttondcoma.TabIndex = 46
        Me.Buttondcoma.Text = ","
        Me.Buttondcoma.UseVisualStyleBackColor = True
        Me.Buttondcoma.Visible = False
        '
        'Labelvevento
        '
        Me.Labelvevento.AutoSize = True
        Me.Labelvevento.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Labelvevento.ForeColor = System.Drawing.Color.White
        Me.Labelvevento.Location = New System.Drawing.Point(9, 261)
        Me.Labelvevento.Name = "Labelvevento"
        Me.Labelvevento.Size = New System.Drawing.Size(114, 36)
        Me.Labelvevento.TabIndex = 17
        Me.Labelvevento.Text = "Evento"
        Me.Labelvevento.Visible = False
        '
        'Buttond0
        '
        Me.Buttond0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond0.Location = New System.Drawing.Point(388, 632)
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
        Me.ButtonSalir.Location = New System.Drawing.Point(240, 428)
        Me.ButtonSalir.Name = "ButtonSalir"
        Me.ButtonSalir.Size = New System.Drawing.Size(94, 52)
        Me.ButtonSalir.TabIndex = 29
        Me.ButtonSalir.Text = "Salir"
        Me.ButtonSalir.UseVisualStyleBackColor = False
        '
        'Buttond9
        '
        Me.Buttond9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond9.Location = New System.Drawing.Point(345, 632)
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
        Me.Buttond8.Location = New System.Drawing.Point(302, 632)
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
        Me.CheckBox2.Location = New System.Drawing.Point(12, 236)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(97, 21)
        Me.CheckBox2.TabIndex = 14
        Me.CheckBox2.Text = "Hora feliz"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Buttond7
        '
        Me.Buttond7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond7.Location = New System.Drawing.Point(259, 632)
        Me.Buttond7.Name = "Buttond7"
        Me.Buttond7.Size = New System.Drawing.Size(37, 36)
        Me.Buttond7.TabIndex = 41
        Me.Buttond7.Text = "7"
        Me.Buttond7.UseVisualStyleBackColor = True
        Me.Buttond7.Visible = False
        '
        'ButtonImprimir
        '
        Me.ButtonImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonImprimir.Location = New System.Drawing.Point(13, 428)
        Me.ButtonImprimir.Name = "ButtonImprimir"
        Me.ButtonImprimir.Size = New System.Drawing.Size(109, 52)
        Me.ButtonImprimir.TabIndex = 13
        Me.ButtonImprimir.Text = "Imprimir"
        Me.ButtonImprimir.UseVisualStyleBackColor = True
        '
        'Buttond6
        '
        Me.Buttond6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond6.Location = New System.Drawing.Point(216, 632)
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
        Me.Buttonpend.Location = New System.Drawing.Point(340, 428)
        Me.Buttonpend.Name = "Buttonpend"
        Me.Buttonpend.Size = New System.Drawing.Size(115, 52)
        Me.Buttonpend.TabIndex = 12
        Me.Buttonpend.Text = "Pendientes"
        Me.Buttonpend.UseVisualStyleBackColor = True
        '
        'Buttond5
        '
        Me.Buttond5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond5.Location = New System.Drawing.Point(388, 586)
        Me.Buttond5.Name = "Buttond5"
        Me.Buttond5.Size = New System.Drawing.Size(37, 36)
        Me.Buttond5.TabIndex = 39
        Me.Buttond5.Text = "5"
        Me.Buttond5.UseVisualStyleBackColor = True
        Me.Buttond5.Visible = False
        '
        'ButtonAbircj
        '
        Me.ButtonAbircj.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonAbircj.Location = New System.Drawing.Point(340, 352)
        Me.ButtonAbircj.Name = "ButtonAbircj"
        Me.ButtonAbircj.Size = New System.Drawing.Size(115, 35)
        Me.ButtonAbircj.TabIndex = 11
        Me.ButtonAbircj.Text = "Abrir cajón"
        Me.ButtonAbircj.UseVisualStyleBackColor = True
        '
        'Buttond4
        '
        Me.Buttond4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond4.Location = New System.Drawing.Point(345, 586)
        Me.Buttond4.Name = "Buttond4"
        Me.Buttond4.Size = New System.Drawing.Size(37, 36)
        Me.Buttond4.TabIndex = 38
        Me.Buttond4.Text = "4"
        Me.Buttond4.UseVisualStyleBackColor = True
        Me.Buttond4.Visible = False
        '
        'TextBoxtotal
        '
        Me.TextBoxtotal.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxtotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtotal.ForeColor = System.Drawing.Color.White
        Me.TextBoxtotal.Location = New System.Drawing.Point(361, 314)
        Me.TextBoxtotal.Name = "TextBoxtotal"
        Me.TextBoxtotal.Size = New System.Drawing.Size(94, 22)
        Me.TextBoxtotal.TabIndex = 10
        Me.TextBoxtotal.Text = "0"
        Me.TextBoxtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Buttond3
        '
        Me.Buttond3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond3.Location = New System.Drawing.Point(302, 586)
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
        Me.Label2.Location = New System.Drawing.Point(281, 316)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "TOTAL"
        '
        'Buttond2
        '
        Me.Buttond2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond2.Location = New System.Drawing.Point(259, 586)
        Me.Buttond2.Name = "Buttond2"
        Me.Buttond2.Size = New System.Drawing.Size(37, 36)
        Me.Buttond2.TabIndex = 36
        Me.Buttond2.Text = "2"
        Me.Buttond2.UseVisualStyleBackColor = True
        Me.Buttond2.Visible = False
        '
        'ButtonFact
        '
        Me.ButtonFact.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ButtonFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonFact.ForeColor = System.Drawing.Color.White
        Me.ButtonFact.Location = New System.Drawing.Point(127, 428)
        Me.ButtonFact.Name = "ButtonFact"
        Me.ButtonFact.Size = New System.Drawing.Size(106, 52)
        Me.ButtonFact.TabIndex = 17
        Me.ButtonFact.Text = "Invitación"
        Me.ButtonFact.UseVisualStyleBackColor = False
        '
        'Buttond1
        '
        Me.Buttond1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttond1.Location = New System.Drawing.Point(216, 586)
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
        Me.CheckBoxunoportk.Location = New System.Drawing.Point(10, 389)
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
        Me.TextBoxEntregado.Location = New System.Drawing.Point(15, 550)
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
        Me.CheckBoximptk.Location = New System.Drawing.Point(10, 361)
        Me.CheckBoximptk.Name = "CheckBoximptk"
        Me.CheckBoximptk.Size = New System.Drawing.Size(128, 21)
        Me.CheckBoximptk.TabIndex = 7
        Me.CheckBoximptk.Text = "Imprimir ticket"
        Me.CheckBoximptk.UseVisualStyleBackColor = True
        '
        'ButtonLimpGrid
        '
        Me.ButtonLimpGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonLimpGrid.Location = New System.Drawing.Point(24, 195)
        Me.ButtonLimpGrid.Name = "ButtonLimpGrid"
        Me.ButtonLimpGrid.Size = New System.Drawing.Size(81, 35)
        Me.ButtonLimpGrid.TabIndex = 6
        Me.ButtonLimpGrid.Text = "Limpiar"
        Me.ButtonLimpGrid.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.IndianRed
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Button1.Location = New System.Drawing.Point(131, 486)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 52)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Cancelar ticket"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Buttonmenos
        '
        Me.Buttonmenos.BackgroundImage = My.Resources.Resources.menos
        Me.Buttonmenos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Buttonmenos.Location = New System.Drawing.Point(24, 88)
        Me.Buttonmenos.Name = "Buttonmenos"
        Me.Buttonmenos.Size = New System.Drawing.Size(70, 70)
        Me.Buttonmenos.TabIndex = 3
        Me.Buttonmenos.UseVisualStyleBackColor = True
        '
        'PictureBoxsel1
        '
        Me.PictureBoxsel1.Location = New System.Drawing.Point(24, 12)
        Me.PictureBoxsel1.Name = "PictureBoxsel1"
        Me.PictureBoxsel1.Size = New System.Drawing.Size(70, 70)
        Me.PictureBoxsel1.TabIndex = 2
        Me.PictureBoxsel1.TabStop = False
        '
        'DataGridViewventa
        '
        Me.DataGridViewventa.AllowUserToAddRows = False
        Me.DataGridViewventa.AllowUserToDeleteRows = False
        Me.DataGridViewventa.BackgroundColor = System.Drawing.Color.Black
        Me.DataGridViewventa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewventa.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridViewventa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewventa.ColumnHeadersVisible = False
        Me.DataGridViewventa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cant, Me.Producto, Me.Precio, Me.Total, Me.idproducto, Me.Ticket, Me.TZID, Me.CATID})
        Me.DataGridViewventa.Location = New System.Drawing.Point(120, 3)
        Me.DataGridViewventa.Name = "DataGridViewventa"
        Me.DataGridViewventa.ReadOnly = True
        Me.DataGridViewventa.RowHeadersVisible = False
        Me.DataGridViewventa.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Black
        Me.DataGridViewventa.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DataGridViewventa.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.DataGridViewventa.Size = New System.Drawing.Size(353, 305)
        Me.DataGridViewventa.TabIndex = 1
        '
        'Cant
        '
        Me.Cant.HeaderText = "Cant"
        Me.Cant.Name = "Cant"
        Me.Cant.ReadOnly = True
        Me.Cant.Width = 45
        '
        'Producto
        '
        Me.Producto.HeaderText = "Producto"
        Me.Producto.Name = "Producto"
        Me.Producto.ReadOnly = True
        Me.Producto.Width = 150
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
        'Buttonefectivo
        '
        Me.Buttonefectivo.BackgroundImage = My.Resources.Resources.monedas2
        Me.Buttonefectivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttonefectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonefectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Buttonefectivo.Location = New System.Drawing.Point(15, 486)
        Me.Buttonefectivo.Name = "Buttonefectivo"
        Me.Buttonefectivo.Size = New System.Drawing.Size(110, 52)
        Me.Buttonefectivo.TabIndex = 14
        Me.Buttonefectivo.Text = "Efectivo"
        Me.Buttonefectivo.UseVisualStyleBackColor = True
        '
        'Buttontarjeta
        '
        Me.Buttontarjeta.BackgroundImage = My.Resources.Resources.tarjeta
        Me.Buttontarjeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttontarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttontarjeta.Location = New System.Drawing.Point(240, 486)
        Me.Buttontarjeta.Name = "Buttontarjeta"
        Me.Buttontarjeta.Size = New System.Drawing.Size(94, 52)
        Me.Buttontarjeta.TabIndex = 15
        Me.Buttontarjeta.Text = "Tarjeta"
        Me.Buttontarjeta.UseVisualStyleBackColor = True
        '
        'TextBoxdev
        '
        Me.TextBoxdev.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxdev.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxdev.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxdev.ForeColor = System.Drawing.Color.White
        Me.TextBoxdev.Location = New System.Drawing.Point(398, 557)
        Me.TextBoxdev.Name = "TextBoxdev"
        Me.TextBoxdev.Size = New System.Drawing.Size(60, 16)
        Me.TextBoxdev.TabIndex = 22
        Me.TextBoxdev.Text = "0"
        Me.TextBoxdev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxdev.Visible = False
        '
        'Buttonlimp
        '
        Me.Buttonlimp.BackColor = System.Drawing.Color.Green
        Me.Buttonlimp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonlimp.ForeColor = System.Drawing.Color.White
        Me.Buttonlimp.Location = New System.Drawing.Point(16, 592)
        Me.Buttonlimp.Name = "Buttonlimp"
        Me.Buttonlimp.Size = New System.Drawing.Size(109, 52)
        Me.Buttonlimp.TabIndex = 16
        Me.Buttonlimp.Text = "Cobrado"
        Me.Buttonlimp.UseVisualStyleBackColor = False
        Me.Buttonlimp.Visible = False
        '
        'TextBoxent
        '
        Me.TextBoxent.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxent.ForeColor = System.Drawing.Color.White
        Me.TextBoxent.Location = New System.Drawing.Point(206, 558)
        Me.TextBoxent.Name = "TextBoxent"
        Me.TextBoxent.Size = New System.Drawing.Size(72, 16)
        Me.TextBoxent.TabIndex = 21
        Me.TextBoxent.Text = "0"
        Me.TextBoxent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxent.Visible = False
        '
        'Buttonliment
        '
        Me.Buttonliment.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Buttonliment.Location = New System.Drawing.Point(340, 486)
        Me.Buttonliment.Name = "Buttonliment"
        Me.Buttonliment.Size = New System.Drawing.Size(115, 52)
        Me.Buttonliment.TabIndex = 18
        Me.Buttonliment.Text = "Limpiar entregado"
        Me.Buttonliment.UseVisualStyleBackColor = True
        '
        'Labeldev
        '
        Me.Labeldev.AutoSize = True
        Me.Labeldev.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labeldev.ForeColor = System.Drawing.Color.White
        Me.Labeldev.Location = New System.Drawing.Point(308, 558)
        Me.Labeldev.Name = "Labeldev"
        Me.Labeldev.Size = New System.Drawing.Size(85, 17)
        Me.Labeldev.TabIndex = 20
        Me.Labeldev.Text = "A devolver"
        Me.Labeldev.Visible = False
        '
        'Labelent
        '
        Me.Labelent.AutoSize = True
        Me.Labelent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labelent.ForeColor = System.Drawing.Color.White
        Me.Labelent.Location = New System.Drawing.Point(120, 557)
        Me.Labelent.Name = "Labelent"
        Me.Labelent.Size = New System.Drawing.Size(83, 17)
        Me.Labelent.TabIndex = 19
        Me.Labelent.Text = "Entregado"
        Me.Labelent.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ButtonSalidaP)
        Me.Panel3.Controls.Add(Me.ButtonRetirada)
        Me.Panel3.Controls.Add(Me.ButtonPanelVaso)
        Me.Panel3.Controls.Add(Me.ButtonPanelSalado)
        Me.Panel3.Controls.Add(Me.ButtonPanelCombinados)
        Me.Panel3.Controls.Add(Me.ButtonPanelDulce)
        Me.Panel3.Controls.Add(Me.ButtonPanelHelados)
        Me.Panel3.Controls.Add(Me.Buttoncafes)
        Me.Panel3.Controls.Add(Me.ButtonPanelbebidas)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(1075, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(211, 722)
        Me.Panel3.TabIndex = 1
        '
        'ButtonSalidaP
        '
        Me.ButtonSalidaP.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.ButtonSalidaP.Location = New System.Drawing.Point(12, 334)
        Me.ButtonSalidaP.Name = "ButtonSalidaP"
        Me.ButtonSalidaP.Size = New System.Drawing.Size(187, 40)
        Me.ButtonSalidaP.TabIndex = 24
        Me.ButtonSalidaP.Text = "Salida Almacen"
        Me.ButtonSalidaP.UseVisualStyleBackColor = True
        Me.ButtonSalidaP.Visible = False
        '
        'ButtonRetirada
        '
        Me.ButtonRetirada.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRetirada.Location = New System.Drawing.Point(12, 288)
        Me.ButtonRetirada.Name = "ButtonRetirada"
        Me.ButtonRetirada.Size = New System.Drawing.Size(187, 40)
        Me.ButtonRetirada.TabIndex = 23
        Me.ButtonRetirada.Text = "Retirada / Pagos"
        Me.ButtonRetirada.UseVisualStyleBackColor = True
        '
        'ButtonPanelVaso
        '
        Me.ButtonPanelVaso.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ButtonPanelVaso.Location = New System.Drawing.Point(12, 380)
        Me.ButtonPanelVaso.Name = "ButtonPanelVaso"
        Me.ButtonPanelVaso.Size = New System.Drawing.Size(187, 40)
        Me.ButtonPanelVaso.TabIndex = 22
        Me.ButtonPanelVaso.Text = "VASOS"
        Me.ButtonPanelVaso.UseVisualStyleBackColor = True
        Me.ButtonPanelVaso.Visible = False
        '
        'ButtonPanelSalado
        '
        Me.ButtonPanelSalado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ButtonPanelSalado.Location = New System.Drawing.Point(12, 58)
        Me.ButtonPanelSalado.Name = "ButtonPanelSalado"
        Me.ButtonPanelSalado.Size = New System.Drawing.Size(187, 40)
        Me.ButtonPanelSalado.TabIndex = 21
        Me.ButtonPanelSalado.Text = "SALADO"
        Me.ButtonPanelSalado.UseVisualStyleBackColor = True
        '
        'ButtonPanelCombinados
        '
        Me.ButtonPanelCombinados.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanelCombinados.Location = New System.Drawing.Point(12, 104)
        Me.ButtonPanelCombinados.Name = "ButtonPanelCombinados"
        Me.ButtonPanelCombinados.Size = New System.Drawing.Size(187, 40)
        Me.ButtonPanelCombinados.TabIndex = 20
        Me.ButtonPanelCombinados.Text = "COMBINADOS"
        Me.ButtonPanelCombinados.UseVisualStyleBackColor = True
        '
        'ButtonPanelDulce
        '
        Me.ButtonPanelDulce.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ButtonPanelDulce.Location = New System.Drawing.Point(12, 150)
        Me.ButtonPanelDulce.Name = "ButtonPanelDulce"
        Me.ButtonPanelDulce.Size = New System.Drawing.Size(187, 40)
        Me.ButtonPanelDulce.TabIndex = 19
        Me.ButtonPanelDulce.Text = "DULCE"
        Me.ButtonPanelDulce.UseVisualStyleBackColor = True
        '
        'ButtonPanelHelados
        '
        Me.ButtonPanelHelados.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ButtonPanelHelados.Location = New System.Drawing.Point(12, 196)
        Me.ButtonPanelHelados.Name = "ButtonPanelHelados"
        Me.ButtonPanelHelados.Size = New System.Drawing.Size(187, 40)
        Me.ButtonPanelHelados.TabIndex = 18
        Me.ButtonPanelHelados.Text = "HELADOS"
        Me.ButtonPanelHelados.UseVisualStyleBackColor = True
        '
        'Buttoncafes
        '
        Me.Buttoncafes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttoncafes.Location = New System.Drawing.Point(12, 242)
        Me.Buttoncafes.Name = "Buttoncafes"
        Me.Buttoncafes.Size = New System.Drawing.Size(187, 40)
        Me.Buttoncafes.TabIndex = 17
        Me.Buttoncafes.Text = "CAFES/ INFUSIONES"
        Me.Buttoncafes.UseVisualStyleBackColor = True
        '
        'ButtonPanelbebidas
        '
        Me.ButtonPanelbebidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.ButtonPanelbebidas.Location = New System.Drawing.Point(12, 12)
        Me.ButtonPanelbebidas.Name = "ButtonPanelbebidas"
        Me.ButtonPanelbebidas.Size = New System.Drawing.Size(187, 40)
        Me.ButtonPanelbebidas.TabIndex = 16
        Me.ButtonPanelbebidas.Text = "BEBIDAS"
        Me.ButtonPanelbebidas.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.CheckBoxSoloPend)
        Me.Panel4.Controls.Add(Me.Button21)
        Me.Panel4.Controls.Add(Me.ButtonRecuperar)
        Me.Panel4.Controls.Add(Me.Button18)
        Me.Panel4.Controls.Add(Me.Button19)
        Me.Panel4.Controls.Add(Me.Button20)
        Me.Panel4.Controls.Add(Me.Buttonel6)
        Me.Panel4.Controls.Add(Me.Buttonel5)
        Me.Panel4.Controls.Add(Me.Buttonel4)
        Me.Panel4.Controls.Add(Me.Buttonel3)
        Me.Panel4.Controls.Add(Me.Buttonel2)
        Me.Panel4.Controls.Add(Me.Buttonel1)
        Me.Panel4.Controls.Add(Me.ButtonLimpTk)
        Me.Panel4.Controls.Add(Me.TextBoxtkbus)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 425)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(211, 297)
        Me.Panel4.TabIndex = 0
        '
        'CheckBoxSoloPend
        '
        Me.CheckBoxSoloPend.AutoSize = True
        Me.CheckBoxSoloPend.Checked = True
        Me.CheckBoxSoloPend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSoloPend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxSoloPend.ForeColor = System.Drawing.Color.White
        Me.CheckBoxSoloPend.Location = New System.Drawing.Point(12, 271)
        Me.CheckBoxSoloPend.Name = "CheckBoxSoloPend"
        Me.CheckBoxSoloPend.Size = New System.Drawing.Size(199, 19)
        Me.CheckBoxSoloPend.TabIndex = 35
        Me.CheckBoxSoloPend.Text = "Recuperar solo pendientes"
        Me.CheckBoxSoloPend.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button21.Location = New System.Drawing.Point(130, 219)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(48, 43)
        Me.Button21.TabIndex = 34
        Me.Button21.Text = "0"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'ButtonRecuperar
        '
        Me.ButtonRecuperar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonRecuperar.Location = New System.Drawing.Point(12, 219)
        Me.ButtonRecuperar.Name = "ButtonRecuperar"
        Me.ButtonRecuperar.Size = New System.Drawing.Size(107, 43)
        Me.ButtonRecuperar.TabIndex = 33
        Me.ButtonRecuperar.Text = "Recuperar"
        Me.ButtonRecuperar.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button18.Location = New System.Drawing.Point(130, 170)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(48, 43)
        Me.Button18.TabIndex = 31
        Me.Button18.Text = "9"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button19.Location = New System.Drawing.Point(71, 170)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(48, 43)
        Me.Button19.TabIndex = 30
        Me.Button19.Text = "8"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Button20.Location = New System.Drawing.Point(12, 170)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(48, 43)
        Me.Button20.TabIndex = 29
        Me.Button20.Text = "7"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Buttonel6
        '
        Me.Buttonel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel6.Location = New System.Drawing.Point(130, 121)
        Me.Buttonel6.Name = "Buttonel6"
        Me.Buttonel6.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel6.TabIndex = 28
        Me.Buttonel6.Text = "6"
        Me.Buttonel6.UseVisualStyleBackColor = True
        '
        'Buttonel5
        '
        Me.Buttonel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel5.Location = New System.Drawing.Point(71, 121)
        Me.Buttonel5.Name = "Buttonel5"
        Me.Buttonel5.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel5.TabIndex = 27
        Me.Buttonel5.Text = "5"
        Me.Buttonel5.UseVisualStyleBackColor = True
        '
        'Buttonel4
        '
        Me.Buttonel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel4.Location = New System.Drawing.Point(12, 121)
        Me.Buttonel4.Name = "Buttonel4"
        Me.Buttonel4.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel4.TabIndex = 26
        Me.Buttonel4.Text = "4"
        Me.Buttonel4.UseVisualStyleBackColor = True
        '
        'Buttonel3
        '
        Me.Buttonel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel3.Location = New System.Drawing.Point(130, 72)
        Me.Buttonel3.Name = "Buttonel3"
        Me.Buttonel3.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel3.TabIndex = 25
        Me.Buttonel3.Text = "3"
        Me.Buttonel3.UseVisualStyleBackColor = True
        '
        'Buttonel2
        '
        Me.Buttonel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel2.Location = New System.Drawing.Point(71, 72)
        Me.Buttonel2.Name = "Buttonel2"
        Me.Buttonel2.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel2.TabIndex = 24
        Me.Buttonel2.Text = "2"
        Me.Buttonel2.UseVisualStyleBackColor = True
        '
        'Buttonel1
        '
        Me.Buttonel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel1.Location = New System.Drawing.Point(12, 72)
        Me.Buttonel1.Name = "Buttonel1"
        Me.Buttonel1.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel1.TabIndex = 23
        Me.Buttonel1.Text = "1"
        Me.Buttonel1.UseVisualStyleBackColor = True
        '
        'ButtonLimpTk
        '
        Me.ButtonLimpTk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ButtonLimpTk.Location = New System.Drawing.Point(90, 26)
        Me.ButtonLimpTk.Name = "ButtonLimpTk"
        Me.ButtonLimpTk.Size = New System.Drawing.Size(88, 31)
        Me.ButtonLimpTk.TabIndex = 22
        Me.ButtonLimpTk.Text = "Limpiar"
        Me.ButtonLimpTk.UseVisualStyleBackColor = True
        '
        'TextBoxtkbus
        '
        Me.TextBoxtkbus.BackColor = System.Drawing.Color.Black
        Me.TextBoxtkbus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtkbus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtkbus.ForeColor = System.Drawing.Color.White
        Me.TextBoxtkbus.Location = New System.Drawing.Point(12, 33)
        Me.TextBoxtkbus.Name = "TextBoxtkbus"
        Me.TextBoxtkbus.Size = New System.Drawing.Size(72, 22)
        Me.TextBoxtkbus.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(9, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 17)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Nº Ticket"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Labeltra)
        Me.Panel5.Controls.Add(Me.ButtonPaneltra)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.Labelpanel)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(473, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(602, 52)
        Me.Panel5.TabIndex = 2
        '
        'Labeltra
        '
        Me.Labeltra.AutoSize = True
        Me.Labeltra.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltra.ForeColor = System.Drawing.Color.White
        Me.Labeltra.Location = New System.Drawing.Point(405, 19)
        Me.Labeltra.Name = "Labeltra"
        Me.Labeltra.Size = New System.Drawing.Size(27, 29)
        Me.Labeltra.TabIndex = 11
        Me.Labeltra.Text = "0"
        '
        'ButtonPaneltra
        '
        Me.ButtonPaneltra.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ButtonPaneltra.Location = New System.Drawing.Point(165, 7)
        Me.ButtonPaneltra.Name = "ButtonPaneltra"
        Me.ButtonPaneltra.Size = New System.Drawing.Size(103, 39)
        Me.ButtonPaneltra.TabIndex = 30
        Me.ButtonPaneltra.Text = "Trabajadores"
        Me.ButtonPaneltra.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.ButtonImpSalida)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(440, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(162, 52)
        Me.Panel6.TabIndex = 12
        '
        'ButtonImpSalida
        '
        Me.ButtonImpSalida.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ButtonImpSalida.Location = New System.Drawing.Point(6, 2)
        Me.ButtonImpSalida.Name = "ButtonImpSalida"
        Me.ButtonImpSalida.Size = New System.Drawing.Size(153, 49)
        Me.ButtonImpSalida.TabIndex = 14
        Me.ButtonImpSalida.Text = "Imprimir salida almacen"
        Me.ButtonImpSalida.UseVisualStyleBackColor = True
        Me.ButtonImpSalida.Visible = False
        '
        'Labelpanel
        '
        Me.Labelpanel.AutoSize = True
        Me.Labelpanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labelpanel.ForeColor = System.Drawing.Color.White
        Me.Labelpanel.Location = New System.Drawing.Point(6, 22)
        Me.Labelpanel.Name = "Labelpanel"
        Me.Labelpanel.Size = New System.Drawing.Size(73, 17)
        Me.Labelpanel.TabIndex = 10
        Me.Labelpanel.Text = "BEBIDAS"
        '
        'FlowLayouttrabajadores
        '
        Me.FlowLayouttrabajadores.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayouttrabajadores.Location = New System.Drawing.Point(473, 52)
        Me.FlowLayouttrabajadores.Name = "FlowLayouttrabajadores"
        Me.FlowLayouttrabajadores.Size = New System.Drawing.Size(602, 100)
        Me.FlowLayouttrabajadores.TabIndex = 4
        '
        'FlowLayoutPanelBEBIDAS
        '
        Me.FlowLayoutPanelBEBIDAS.AutoScroll = True
        Me.FlowLayoutPanelBEBIDAS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanelBEBIDAS.Location = New System.Drawing.Point(473, 152)
        Me.FlowLayoutPanelBEBIDAS.Name = "FlowLayoutPanelBEBIDAS"
        Me.FlowLayoutPanelBEBIDAS.Size = New System.Drawing.Size(602, 570)
        Me.FlowLayoutPanelBEBIDAS.TabIndex = 5
        '
        'Venta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1286, 722)
        Me.Controls.Add(Me.FlowLayoutPanelBEBIDAS)
        Me.Controls.Add(Me.FlowLayouttrabajadores)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Venta"
        Me.Text = "Venta"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBoxsel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewventa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
