<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlCaja
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlCaja))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePickerccd2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerccd = New System.Windows.Forms.DateTimePicker()
        Me.Buttonguardar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TextBoxpagos = New System.Windows.Forms.TextBox()
        Me.TextBoxcambioant = New System.Windows.Forms.TextBox()
        Me.TextBoxtinv = New System.Windows.Forms.TextBox()
        Me.TextBoxtk = New System.Windows.Forms.TextBox()
        Me.TextBoxtot = New System.Windows.Forms.TextBox()
        Me.TextBoxingre = New System.Windows.Forms.TextBox()
        Me.TextBoxcamb = New System.Windows.Forms.TextBox()
        Me.TextBoxtjdes = New System.Windows.Forms.TextBox()
        Me.TextBoxpro = New System.Windows.Forms.TextBox()
        Me.TextBoxtjh = New System.Windows.Forms.TextBox()
        Me.TextBoxtjd = New System.Windows.Forms.TextBox()
        Me.TextBoxdesef = New System.Windows.Forms.TextBox()
        Me.TextBoxefh = New System.Windows.Forms.TextBox()
        Me.TextBoxefd = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Labelccjevevento = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridViewCaja = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridViewCaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DateTimePickerccd2)
        Me.Panel1.Controls.Add(Me.DateTimePickerccd)
        Me.Panel1.Controls.Add(Me.Buttonguardar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1301, 84)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Courgette", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1153, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 38)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Salir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(171, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 18)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Hasta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(28, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 18)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Desde"
        '
        'DateTimePickerccd2
        '
        Me.DateTimePickerccd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerccd2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerccd2.Location = New System.Drawing.Point(174, 41)
        Me.DateTimePickerccd2.Name = "DateTimePickerccd2"
        Me.DateTimePickerccd2.Size = New System.Drawing.Size(133, 29)
        Me.DateTimePickerccd2.TabIndex = 20
        '
        'DateTimePickerccd
        '
        Me.DateTimePickerccd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerccd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerccd.Location = New System.Drawing.Point(26, 41)
        Me.DateTimePickerccd.Name = "DateTimePickerccd"
        Me.DateTimePickerccd.Size = New System.Drawing.Size(133, 29)
        Me.DateTimePickerccd.TabIndex = 19
        '
        'Buttonguardar
        '
        Me.Buttonguardar.Font = New System.Drawing.Font("Courgette", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonguardar.Location = New System.Drawing.Point(381, 32)
        Me.Buttonguardar.Name = "Buttonguardar"
        Me.Buttonguardar.Size = New System.Drawing.Size(136, 38)
        Me.Buttonguardar.TabIndex = 18
        Me.Buttonguardar.Text = "Buscar"
        Me.Buttonguardar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(18, 599)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(846, 84)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(455, 599)
        Me.Panel3.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(21, 188)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(176, 24)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Pagos / Retiradas"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(20, 106)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(230, 24)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Cambio del dia anterior"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(21, 475)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(175, 24)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Total invitaciones"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(21, 557)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(194, 24)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Productos vendidos"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(21, 516)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(174, 24)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Tickets realizados"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(21, 393)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 24)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Descuadre tarjeta"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(21, 270)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(218, 24)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Para ingresar efectivo"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(21, 229)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(187, 24)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Descuadre efectivo"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(21, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(275, 24)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Cambio para el dia siguiente"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(21, 434)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 24)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "TOTAL"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(21, 311)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(253, 24)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Tarjeta que hay en tickets"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(21, 352)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 24)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Tarjeta que hay"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TextBoxpagos)
        Me.Panel5.Controls.Add(Me.TextBoxcambioant)
        Me.Panel5.Controls.Add(Me.TextBoxtinv)
        Me.Panel5.Controls.Add(Me.TextBoxtk)
        Me.Panel5.Controls.Add(Me.TextBoxtot)
        Me.Panel5.Controls.Add(Me.TextBoxingre)
        Me.Panel5.Controls.Add(Me.TextBoxcamb)
        Me.Panel5.Controls.Add(Me.TextBoxtjdes)
        Me.Panel5.Controls.Add(Me.TextBoxpro)
        Me.Panel5.Controls.Add(Me.TextBoxtjh)
        Me.Panel5.Controls.Add(Me.TextBoxtjd)
        Me.Panel5.Controls.Add(Me.TextBoxdesef)
        Me.Panel5.Controls.Add(Me.TextBoxefh)
        Me.Panel5.Controls.Add(Me.TextBoxefd)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(302, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(153, 599)
        Me.Panel5.TabIndex = 17
        '
        'TextBoxpagos
        '
        Me.TextBoxpagos.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxpagos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxpagos.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxpagos.ForeColor = System.Drawing.Color.White
        Me.TextBoxpagos.Location = New System.Drawing.Point(42, 188)
        Me.TextBoxpagos.Name = "TextBoxpagos"
        Me.TextBoxpagos.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxpagos.TabIndex = 24
        Me.TextBoxpagos.Text = "0"
        Me.TextBoxpagos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxcambioant
        '
        Me.TextBoxcambioant.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxcambioant.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxcambioant.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxcambioant.ForeColor = System.Drawing.Color.White
        Me.TextBoxcambioant.Location = New System.Drawing.Point(41, 106)
        Me.TextBoxcambioant.Name = "TextBoxcambioant"
        Me.TextBoxcambioant.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxcambioant.TabIndex = 23
        Me.TextBoxcambioant.Text = "0"
        Me.TextBoxcambioant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxtinv
        '
        Me.TextBoxtinv.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxtinv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtinv.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtinv.ForeColor = System.Drawing.Color.White
        Me.TextBoxtinv.Location = New System.Drawing.Point(41, 475)
        Me.TextBoxtinv.Name = "TextBoxtinv"
        Me.TextBoxtinv.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxtinv.TabIndex = 22
        Me.TextBoxtinv.Text = "0"
        Me.TextBoxtinv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxtk
        '
        Me.TextBoxtk.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxtk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtk.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtk.ForeColor = System.Drawing.Color.White
        Me.TextBoxtk.Location = New System.Drawing.Point(42, 516)
        Me.TextBoxtk.Name = "TextBoxtk"
        Me.TextBoxtk.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxtk.TabIndex = 21
        Me.TextBoxtk.Text = "0"
        Me.TextBoxtk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxtot
        '
        Me.TextBoxtot.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxtot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtot.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtot.ForeColor = System.Drawing.Color.White
        Me.TextBoxtot.Location = New System.Drawing.Point(42, 434)
        Me.TextBoxtot.Name = "TextBoxtot"
        Me.TextBoxtot.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxtot.TabIndex = 20
        Me.TextBoxtot.Text = "0"
        Me.TextBoxtot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxingre
        '
        Me.TextBoxingre.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxingre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxingre.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxingre.ForeColor = System.Drawing.Color.White
        Me.TextBoxingre.Location = New System.Drawing.Point(41, 270)
        Me.TextBoxingre.Name = "TextBoxingre"
        Me.TextBoxingre.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxingre.TabIndex = 19
        Me.TextBoxingre.Text = "0"
        Me.TextBoxingre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxcamb
        '
        Me.TextBoxcamb.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxcamb.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxcamb.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxcamb.ForeColor = System.Drawing.Color.White
        Me.TextBoxcamb.Location = New System.Drawing.Point(42, 147)
        Me.TextBoxcamb.Name = "TextBoxcamb"
        Me.TextBoxcamb.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxcamb.TabIndex = 18
        Me.TextBoxcamb.Text = "0"
        Me.TextBoxcamb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxtjdes
        '
        Me.TextBoxtjdes.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxtjdes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtjdes.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtjdes.ForeColor = System.Drawing.Color.White
        Me.TextBoxtjdes.Location = New System.Drawing.Point(41, 393)
        Me.TextBoxtjdes.Name = "TextBoxtjdes"
        Me.TextBoxtjdes.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxtjdes.TabIndex = 17
        Me.TextBoxtjdes.Text = "0"
        Me.TextBoxtjdes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxpro
        '
        Me.TextBoxpro.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxpro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxpro.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxpro.ForeColor = System.Drawing.Color.White
        Me.TextBoxpro.Location = New System.Drawing.Point(42, 557)
        Me.TextBoxpro.Name = "TextBoxpro"
        Me.TextBoxpro.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxpro.TabIndex = 16
        Me.TextBoxpro.Text = "0"
        Me.TextBoxpro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxtjh
        '
        Me.TextBoxtjh.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxtjh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtjh.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtjh.ForeColor = System.Drawing.Color.White
        Me.TextBoxtjh.Location = New System.Drawing.Point(41, 352)
        Me.TextBoxtjh.Name = "TextBoxtjh"
        Me.TextBoxtjh.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxtjh.TabIndex = 15
        Me.TextBoxtjh.Text = "0"
        Me.TextBoxtjh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxtjd
        '
        Me.TextBoxtjd.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxtjd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxtjd.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxtjd.ForeColor = System.Drawing.Color.White
        Me.TextBoxtjd.Location = New System.Drawing.Point(41, 311)
        Me.TextBoxtjd.Name = "TextBoxtjd"
        Me.TextBoxtjd.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxtjd.TabIndex = 14
        Me.TextBoxtjd.Text = "0"
        Me.TextBoxtjd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxdesef
        '
        Me.TextBoxdesef.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxdesef.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxdesef.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxdesef.ForeColor = System.Drawing.Color.White
        Me.TextBoxdesef.Location = New System.Drawing.Point(41, 229)
        Me.TextBoxdesef.Name = "TextBoxdesef"
        Me.TextBoxdesef.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxdesef.TabIndex = 13
        Me.TextBoxdesef.Text = "0"
        Me.TextBoxdesef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxefh
        '
        Me.TextBoxefh.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxefh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxefh.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxefh.ForeColor = System.Drawing.Color.White
        Me.TextBoxefh.Location = New System.Drawing.Point(41, 65)
        Me.TextBoxefh.Name = "TextBoxefh"
        Me.TextBoxefh.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxefh.TabIndex = 12
        Me.TextBoxefh.Text = "0"
        Me.TextBoxefh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxefd
        '
        Me.TextBoxefd.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxefd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxefd.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxefd.ForeColor = System.Drawing.Color.White
        Me.TextBoxefd.Location = New System.Drawing.Point(41, 24)
        Me.TextBoxefd.Name = "TextBoxefd"
        Me.TextBoxefd.Size = New System.Drawing.Size(94, 24)
        Me.TextBoxefd.TabIndex = 11
        Me.TextBoxefd.Text = "0"
        Me.TextBoxefd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(20, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(166, 24)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Efectivo que hay"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(20, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(263, 24)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Efectivo que hay en tickets"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Labelccjevevento)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(18, 633)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(828, 50)
        Me.Panel4.TabIndex = 3
        '
        'Labelccjevevento
        '
        Me.Labelccjevevento.AutoSize = True
        Me.Labelccjevevento.Font = New System.Drawing.Font("Courgette", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Labelccjevevento.ForeColor = System.Drawing.Color.White
        Me.Labelccjevevento.Location = New System.Drawing.Point(231, 13)
        Me.Labelccjevevento.Name = "Labelccjevevento"
        Me.Labelccjevevento.Size = New System.Drawing.Size(110, 37)
        Me.Labelccjevevento.TabIndex = 15
        Me.Labelccjevevento.Text = "Evento"
        Me.Labelccjevevento.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Courgette", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(-6, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(231, 37)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Control de Caja"
        '
        'DataGridViewCaja
        '
        Me.DataGridViewCaja.AllowUserToAddRows = False
        Me.DataGridViewCaja.AllowUserToDeleteRows = False
        Me.DataGridViewCaja.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewCaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewCaja.Location = New System.Drawing.Point(18, 84)
        Me.DataGridViewCaja.Name = "DataGridViewCaja"
        Me.DataGridViewCaja.ReadOnly = True
        Me.DataGridViewCaja.Size = New System.Drawing.Size(828, 549)
        Me.DataGridViewCaja.TabIndex = 4
        '
        'ControlCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1301, 683)
        Me.Controls.Add(Me.DataGridViewCaja)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ControlCaja"
        Me.Text = "Control de Caja"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DataGridViewCaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents DataGridViewCaja As DataGridView
    Friend WithEvents Labelccjevevento As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents DateTimePickerccd2 As DateTimePicker
    Friend WithEvents DateTimePickerccd As DateTimePicker
    Friend WithEvents Buttonguardar As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBoxtk As TextBox
    Friend WithEvents TextBoxtot As TextBox
    Friend WithEvents TextBoxingre As TextBox
    Friend WithEvents TextBoxcamb As TextBox
    Friend WithEvents TextBoxtjdes As TextBox
    Friend WithEvents TextBoxpro As TextBox
    Friend WithEvents TextBoxtjh As TextBox
    Friend WithEvents TextBoxtjd As TextBox
    Friend WithEvents TextBoxdesef As TextBox
    Friend WithEvents TextBoxefh As TextBox
    Friend WithEvents TextBoxefd As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBoxtinv As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TextBoxcambioant As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBoxpagos As TextBox
End Class
