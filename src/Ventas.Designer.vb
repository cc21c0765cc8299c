<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ventas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ventas))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.ButtonAbircj = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvPedido = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.BtnOKCamMes = New System.Windows.Forms.Button()
        Me.BtnModCant = New System.Windows.Forms.Button()
        Me.BtnCambioMesa = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnMenusV = New System.Windows.Forms.Button()
        Me.lblTotalGeneral = New System.Windows.Forms.Label()
        Me.ButtonSalir = New System.Windows.Forms.Button()
        Me.Buttonel0 = New System.Windows.Forms.Button()
        Me.Buttonel9 = New System.Windows.Forms.Button()
        Me.Buttonel8 = New System.Windows.Forms.Button()
        Me.Buttonel7 = New System.Windows.Forms.Button()
        Me.Buttonel6 = New System.Windows.Forms.Button()
        Me.Buttonel5 = New System.Windows.Forms.Button()
        Me.Buttonel4 = New System.Windows.Forms.Button()
        Me.Buttonel3 = New System.Windows.Forms.Button()
        Me.Buttonel2 = New System.Windows.Forms.Button()
        Me.Buttonel1 = New System.Windows.Forms.Button()
        Me.Buttondcoma = New System.Windows.Forms.Button()
        Me.BtnCambioPrecio = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.LabelMesa = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LabelPrecio = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LabelCant = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonLimpGrid = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.flppanbebida = New System.Windows.Forms.FlowLayoutPanel()
        Me.flppostres = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpplatos2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpplatos1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpProductos = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpCategorias = New System.Windows.Forms.FlowLayoutPanel()
        Me.Abrir_cajon = New System.Drawing.Printing.PrintDocument()
        Me.ImprimirComandaCarta = New System.Drawing.Printing.PrintDocument()
        Me.ImprimeTicket = New System.Drawing.Printing.PrintDocument()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 656)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1165, 39)
        Me.Panel1.TabIndex = 3
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.LightSalmon
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(654, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(228, 36)
        Me.Button8.TabIndex = 100
        Me.Button8.Text = "Enviar comanda carta"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'ButtonAbircj
        '
        Me.ButtonAbircj.BackColor = System.Drawing.Color.DarkSalmon
        Me.ButtonAbircj.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAbircj.ForeColor = System.Drawing.Color.Black
        Me.ButtonAbircj.Location = New System.Drawing.Point(169, 145)
        Me.ButtonAbircj.Name = "ButtonAbircj"
        Me.ButtonAbircj.Size = New System.Drawing.Size(116, 33)
        Me.ButtonAbircj.TabIndex = 20
        Me.ButtonAbircj.Text = "Abrir cajón"
        Me.ButtonAbircj.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.Controls.Add(Me.dgvPedido)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(654, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(511, 656)
        Me.Panel2.TabIndex = 14
        '
        'dgvPedido
        '
        Me.dgvPedido.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvPedido.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedido.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPedido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPedido.Location = New System.Drawing.Point(0, 0)
        Me.dgvPedido.Name = "dgvPedido"
        Me.dgvPedido.Size = New System.Drawing.Size(511, 414)
        Me.dgvPedido.TabIndex = 60
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Controls.Add(Me.BtnOKCamMes)
        Me.Panel7.Controls.Add(Me.BtnModCant)
        Me.Panel7.Controls.Add(Me.BtnCambioMesa)
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Controls.Add(Me.Panel3)
        Me.Panel7.Controls.Add(Me.BtnCambioPrecio)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Panel5)
        Me.Panel7.Controls.Add(Me.ButtonLimpGrid)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 414)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(511, 242)
        Me.Panel7.TabIndex = 61
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Green
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(6, 116)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(141, 39)
        Me.Button3.TabIndex = 67
        Me.Button3.Text = "IMPRIMIR"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'BtnOKCamMes
        '
        Me.BtnOKCamMes.BackColor = System.Drawing.Color.LightGray
        Me.BtnOKCamMes.BackgroundImage = CType(resources.GetObject("BtnOKCamMes.BackgroundImage"), System.Drawing.Image)
        Me.BtnOKCamMes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnOKCamMes.FlatAppearance.BorderSize = 0
        Me.BtnOKCamMes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOKCamMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOKCamMes.ForeColor = System.Drawing.Color.LightGray
        Me.BtnOKCamMes.Location = New System.Drawing.Point(153, 149)
        Me.BtnOKCamMes.Name = "BtnOKCamMes"
        Me.BtnOKCamMes.Size = New System.Drawing.Size(49, 46)
        Me.BtnOKCamMes.TabIndex = 66
        Me.BtnOKCamMes.UseVisualStyleBackColor = False
        '
        'BtnModCant
        '
        Me.BtnModCant.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnModCant.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnModCant.ForeColor = System.Drawing.Color.White
        Me.BtnModCant.Location = New System.Drawing.Point(119, 73)
        Me.BtnModCant.Name = "BtnModCant"
        Me.BtnModCant.Size = New System.Drawing.Size(83, 37)
        Me.BtnModCant.TabIndex = 65
        Me.BtnModCant.Text = "Mod cant"
        Me.BtnModCant.UseVisualStyleBackColor = False
        '
        'BtnCambioMesa
        '
        Me.BtnCambioMesa.BackColor = System.Drawing.Color.SkyBlue
        Me.BtnCambioMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCambioMesa.Location = New System.Drawing.Point(3, 158)
        Me.BtnCambioMesa.Name = "BtnCambioMesa"
        Me.BtnCambioMesa.Size = New System.Drawing.Size(144, 37)
        Me.BtnCambioMesa.TabIndex = 64
        Me.BtnCambioMesa.Text = "Cambiar de mesa"
        Me.BtnCambioMesa.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.borrar1
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(162, 39)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 29)
        Me.Button2.TabIndex = 63
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.BtnMenusV)
        Me.Panel3.Controls.Add(Me.lblTotalGeneral)
        Me.Panel3.Controls.Add(Me.ButtonSalir)
        Me.Panel3.Controls.Add(Me.ButtonAbircj)
        Me.Panel3.Controls.Add(Me.Buttonel0)
        Me.Panel3.Controls.Add(Me.Buttonel9)
        Me.Panel3.Controls.Add(Me.Buttonel8)
        Me.Panel3.Controls.Add(Me.Buttonel7)
        Me.Panel3.Controls.Add(Me.Buttonel6)
        Me.Panel3.Controls.Add(Me.Buttonel5)
        Me.Panel3.Controls.Add(Me.Buttonel4)
        Me.Panel3.Controls.Add(Me.Buttonel3)
        Me.Panel3.Controls.Add(Me.Buttonel2)
        Me.Panel3.Controls.Add(Me.Buttonel1)
        Me.Panel3.Controls.Add(Me.Buttondcoma)
        Me.Panel3.Location = New System.Drawing.Point(208, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(291, 227)
        Me.Panel3.TabIndex = 57
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DarkCyan
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(169, 85)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 54)
        Me.Button1.TabIndex = 66
        Me.Button1.Text = "COBRAR"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnMenusV
        '
        Me.BtnMenusV.BackColor = System.Drawing.Color.DarkCyan
        Me.BtnMenusV.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMenusV.ForeColor = System.Drawing.Color.White
        Me.BtnMenusV.Location = New System.Drawing.Point(169, 36)
        Me.BtnMenusV.Name = "BtnMenusV"
        Me.BtnMenusV.Size = New System.Drawing.Size(116, 43)
        Me.BtnMenusV.TabIndex = 65
        Me.BtnMenusV.Text = "MENÚS"
        Me.BtnMenusV.UseVisualStyleBackColor = False
        '
        'lblTotalGeneral
        '
        Me.lblTotalGeneral.AutoSize = True
        Me.lblTotalGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalGeneral.Location = New System.Drawing.Point(57, 5)
        Me.lblTotalGeneral.Name = "lblTotalGeneral"
        Me.lblTotalGeneral.Size = New System.Drawing.Size(56, 24)
        Me.lblTotalGeneral.TabIndex = 0
        Me.lblTotalGeneral.Text = "Total"
        '
        'ButtonSalir
        '
        Me.ButtonSalir.BackColor = System.Drawing.Color.Gold
        Me.ButtonSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSalir.Location = New System.Drawing.Point(169, 184)
        Me.ButtonSalir.Name = "ButtonSalir"
        Me.ButtonSalir.Size = New System.Drawing.Size(116, 37)
        Me.ButtonSalir.TabIndex = 49
        Me.ButtonSalir.Text = "Salir"
        Me.ButtonSalir.UseVisualStyleBackColor = False
        '
        'Buttonel0
        '
        Me.Buttonel0.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel0.Location = New System.Drawing.Point(7, 179)
        Me.Buttonel0.Name = "Buttonel0"
        Me.Buttonel0.Size = New System.Drawing.Size(102, 43)
        Me.Buttonel0.TabIndex = 34
        Me.Buttonel0.Text = "0"
        Me.Buttonel0.UseVisualStyleBackColor = True
        '
        'Buttonel9
        '
        Me.Buttonel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel9.Location = New System.Drawing.Point(115, 36)
        Me.Buttonel9.Name = "Buttonel9"
        Me.Buttonel9.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel9.TabIndex = 31
        Me.Buttonel9.Text = "9"
        Me.Buttonel9.UseVisualStyleBackColor = True
        '
        'Buttonel8
        '
        Me.Buttonel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel8.Location = New System.Drawing.Point(61, 36)
        Me.Buttonel8.Name = "Buttonel8"
        Me.Buttonel8.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel8.TabIndex = 30
        Me.Buttonel8.Text = "8"
        Me.Buttonel8.UseVisualStyleBackColor = True
        '
        'Buttonel7
        '
        Me.Buttonel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel7.Location = New System.Drawing.Point(7, 36)
        Me.Buttonel7.Name = "Buttonel7"
        Me.Buttonel7.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel7.TabIndex = 29
        Me.Buttonel7.Text = "7"
        Me.Buttonel7.UseVisualStyleBackColor = True
        '
        'Buttonel6
        '
        Me.Buttonel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel6.Location = New System.Drawing.Point(115, 83)
        Me.Buttonel6.Name = "Buttonel6"
        Me.Buttonel6.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel6.TabIndex = 28
        Me.Buttonel6.Text = "6"
        Me.Buttonel6.UseVisualStyleBackColor = True
        '
        'Buttonel5
        '
        Me.Buttonel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel5.Location = New System.Drawing.Point(61, 83)
        Me.Buttonel5.Name = "Buttonel5"
        Me.Buttonel5.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel5.TabIndex = 27
        Me.Buttonel5.Text = "5"
        Me.Buttonel5.UseVisualStyleBackColor = True
        '
        'Buttonel4
        '
        Me.Buttonel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel4.Location = New System.Drawing.Point(7, 83)
        Me.Buttonel4.Name = "Buttonel4"
        Me.Buttonel4.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel4.TabIndex = 26
        Me.Buttonel4.Text = "4"
        Me.Buttonel4.UseVisualStyleBackColor = True
        '
        'Buttonel3
        '
        Me.Buttonel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel3.Location = New System.Drawing.Point(115, 130)
        Me.Buttonel3.Name = "Buttonel3"
        Me.Buttonel3.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel3.TabIndex = 25
        Me.Buttonel3.Text = "3"
        Me.Buttonel3.UseVisualStyleBackColor = True
        '
        'Buttonel2
        '
        Me.Buttonel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel2.Location = New System.Drawing.Point(61, 130)
        Me.Buttonel2.Name = "Buttonel2"
        Me.Buttonel2.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel2.TabIndex = 24
        Me.Buttonel2.Text = "2"
        Me.Buttonel2.UseVisualStyleBackColor = True
        '
        'Buttonel1
        '
        Me.Buttonel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel1.Location = New System.Drawing.Point(7, 130)
        Me.Buttonel1.Name = "Buttonel1"
        Me.Buttonel1.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel1.TabIndex = 23
        Me.Buttonel1.Text = "1"
        Me.Buttonel1.UseVisualStyleBackColor = True
        '
        'Buttondcoma
        '
        Me.Buttondcoma.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttondcoma.Location = New System.Drawing.Point(115, 179)
        Me.Buttondcoma.Name = "Buttondcoma"
        Me.Buttondcoma.Size = New System.Drawing.Size(48, 43)
        Me.Buttondcoma.TabIndex = 46
        Me.Buttondcoma.Text = ","
        Me.Buttondcoma.UseVisualStyleBackColor = True
        Me.Buttondcoma.Visible = False
        '
        'BtnCambioPrecio
        '
        Me.BtnCambioPrecio.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.BtnCambioPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCambioPrecio.Location = New System.Drawing.Point(0, 73)
        Me.BtnCambioPrecio.Name = "BtnCambioPrecio"
        Me.BtnCambioPrecio.Size = New System.Drawing.Size(95, 37)
        Me.BtnCambioPrecio.TabIndex = 62
        Me.BtnCambioPrecio.Text = "Mod precio"
        Me.BtnCambioPrecio.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.LabelMesa)
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Location = New System.Drawing.Point(6, 201)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(156, 29)
        Me.Panel9.TabIndex = 50
        '
        'LabelMesa
        '
        Me.LabelMesa.AutoSize = True
        Me.LabelMesa.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelMesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMesa.Location = New System.Drawing.Point(132, 0)
        Me.LabelMesa.Name = "LabelMesa"
        Me.LabelMesa.Size = New System.Drawing.Size(24, 25)
        Me.LabelMesa.TabIndex = 1
        Me.LabelMesa.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Mesa"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.LabelPrecio)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Location = New System.Drawing.Point(0, 38)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(156, 29)
        Me.Panel8.TabIndex = 48
        '
        'LabelPrecio
        '
        Me.LabelPrecio.AutoSize = True
        Me.LabelPrecio.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrecio.Location = New System.Drawing.Point(132, 0)
        Me.LabelPrecio.Name = "LabelPrecio"
        Me.LabelPrecio.Size = New System.Drawing.Size(24, 25)
        Me.LabelPrecio.TabIndex = 1
        Me.LabelPrecio.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Precio"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LabelCant)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Location = New System.Drawing.Point(0, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(156, 29)
        Me.Panel5.TabIndex = 47
        '
        'LabelCant
        '
        Me.LabelCant.AutoSize = True
        Me.LabelCant.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelCant.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCant.Location = New System.Drawing.Point(132, 0)
        Me.LabelCant.Name = "LabelCant"
        Me.LabelCant.Size = New System.Drawing.Size(24, 25)
        Me.LabelCant.TabIndex = 1
        Me.LabelCant.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cantidad"
        '
        'ButtonLimpGrid
        '
        Me.ButtonLimpGrid.BackgroundImage = My.Resources.Resources.borrar1
        Me.ButtonLimpGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonLimpGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLimpGrid.Location = New System.Drawing.Point(162, 4)
        Me.ButtonLimpGrid.Name = "ButtonLimpGrid"
        Me.ButtonLimpGrid.Size = New System.Drawing.Size(43, 29)
        Me.ButtonLimpGrid.TabIndex = 48
        Me.ButtonLimpGrid.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.Controls.Add(Me.flppanbebida)
        Me.Panel4.Controls.Add(Me.flppostres)
        Me.Panel4.Controls.Add(Me.flpplatos2)
        Me.Panel4.Controls.Add(Me.flpplatos1)
        Me.Panel4.Controls.Add(Me.flpProductos)
        Me.Panel4.Controls.Add(Me.flpCategorias)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(654, 656)
        Me.Panel4.TabIndex = 15
        '
        'flppanbebida
        '
        Me.flppanbebida.AutoScroll = True
        Me.flppanbebida.AutoSize = True
        Me.flppanbebida.Dock = System.Windows.Forms.DockStyle.Top
        Me.flppanbebida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flppanbebida.Location = New System.Drawing.Point(0, 0)
        Me.flppanbebida.Name = "flppanbebida"
        Me.flppanbebida.Size = New System.Drawing.Size(654, 0)
        Me.flppanbebida.TabIndex = 15
        '
        'flppostres
        '
        Me.flppostres.AutoScroll = True
        Me.flppostres.AutoSize = True
        Me.flppostres.Dock = System.Windows.Forms.DockStyle.Top
        Me.flppostres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flppostres.Location = New System.Drawing.Point(0, 0)
        Me.flppostres.Name = "flppostres"
        Me.flppostres.Size = New System.Drawing.Size(654, 0)
        Me.flppostres.TabIndex = 14
        '
        'flpplatos2
        '
        Me.flpplatos2.AutoScroll = True
        Me.flpplatos2.AutoSize = True
        Me.flpplatos2.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpplatos2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flpplatos2.Location = New System.Drawing.Point(0, 0)
        Me.flpplatos2.Name = "flpplatos2"
        Me.flpplatos2.Size = New System.Drawing.Size(654, 0)
        Me.flpplatos2.TabIndex = 13
        '
        'flpplatos1
        '
        Me.flpplatos1.AutoScroll = True
        Me.flpplatos1.AutoSize = True
        Me.flpplatos1.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpplatos1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flpplatos1.Location = New System.Drawing.Point(0, 0)
        Me.flpplatos1.Name = "flpplatos1"
        Me.flpplatos1.Size = New System.Drawing.Size(654, 0)
        Me.flpplatos1.TabIndex = 12
        '
        'flpProductos
        '
        Me.flpProductos.AutoScroll = True
        Me.flpProductos.AutoSize = True
        Me.flpProductos.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpProductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flpProductos.Location = New System.Drawing.Point(0, 0)
        Me.flpProductos.Name = "flpProductos"
        Me.flpProductos.Size = New System.Drawing.Size(654, 0)
        Me.flpProductos.TabIndex = 10
        '
        'flpCategorias
        '
        Me.flpCategorias.AutoSize = True
        Me.flpCategorias.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpCategorias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flpCategorias.Location = New System.Drawing.Point(0, 0)
        Me.flpCategorias.Name = "flpCategorias"
        Me.flpCategorias.Size = New System.Drawing.Size(654, 0)
        Me.flpCategorias.TabIndex = 11
        '
        'Abrir_cajon
        '
        '
        'ImprimirComandaCarta
        '
        '
        'ImprimeTicket
        '
        '
        'Ventas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1165, 695)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Ventas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ventas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents flpProductos As FlowLayoutPanel
    Friend WithEvents flpCategorias As FlowLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents LabelMesa As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ButtonSalir As Button
    Friend WithEvents ButtonLimpGrid As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents LabelCant As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonAbircj As Button
    Friend WithEvents Buttonel0 As Button
    Friend WithEvents Buttonel9 As Button
    Friend WithEvents Buttonel8 As Button
    Friend WithEvents Buttonel7 As Button
    Friend WithEvents Buttonel6 As Button
    Friend WithEvents Buttonel5 As Button
    Friend WithEvents Buttonel4 As Button
    Friend WithEvents Buttonel3 As Button
    Friend WithEvents Buttonel2 As Button
    Friend WithEvents Buttonel1 As Button
    Friend WithEvents Buttondcoma As Button
    Friend WithEvents Abrir_cajon As Printing.PrintDocument
    Friend WithEvents flppanbebida As FlowLayoutPanel
    Friend WithEvents flppostres As FlowLayoutPanel
    Friend WithEvents flpplatos2 As FlowLayoutPanel
    Friend WithEvents flpplatos1 As FlowLayoutPanel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents dgvPedido As DataGridView
    Friend WithEvents Panel8 As Panel
    Friend WithEvents LabelPrecio As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnCambioPrecio As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents BtnCambioMesa As Button
    Friend WithEvents BtnModCant As Button
    Friend WithEvents BtnOKCamMes As Button
    Friend WithEvents lblTotalGeneral As Label
    Friend WithEvents BtnMenusV As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents ImprimirComandaCarta As Printing.PrintDocument
    Friend WithEvents ImprimeTicket As Printing.PrintDocument
End Class
