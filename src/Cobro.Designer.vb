<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cobro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cobro))
        Me.Label1comopaga = New System.Windows.Forms.Label()
        Me.Buttoncobrado = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Buttonefectivo = New System.Windows.Forms.Button()
        Me.Buttontarjeta = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridViewconceptos2 = New System.Windows.Forms.DataGridView()
        Me.Panelhab1 = New System.Windows.Forms.Panel()
        Me.Buttonbushab = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxnumhab = New System.Windows.Forms.TextBox()
        Me.Labeltotalacobrar = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Buttonasignar = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Labelhabasig = New System.Windows.Forms.Label()
        Me.Labelasihab = New System.Windows.Forms.Label()
        Me.Buttonvercambio = New System.Windows.Forms.Button()
        Me.Labelcambio = New System.Windows.Forms.Label()
        Me.Label1dev = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridViewhabdisp = New System.Windows.Forms.DataGridView()
        Me.Buttoncargohab = New System.Windows.Forms.Button()
        Me.Buttonpatido = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Buttont0 = New System.Windows.Forms.Button()
        Me.Buttont9 = New System.Windows.Forms.Button()
        Me.Buttont8 = New System.Windows.Forms.Button()
        Me.Buttont7 = New System.Windows.Forms.Button()
        Me.Buttont6 = New System.Windows.Forms.Button()
        Me.Buttont5 = New System.Windows.Forms.Button()
        Me.Buttont4 = New System.Windows.Forms.Button()
        Me.Buttont3 = New System.Windows.Forms.Button()
        Me.Buttont2 = New System.Windows.Forms.Button()
        Me.Buttont1 = New System.Windows.Forms.Button()
        Me.Buttontcoma = New System.Windows.Forms.Button()
        Me.CheckBoximptk = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Labeletar = New System.Windows.Forms.Label()
        Me.Labeleefc = New System.Windows.Forms.Label()
        Me.Labeltarj = New System.Windows.Forms.Label()
        Me.TextBoxenttarj = New System.Windows.Forms.TextBox()
        Me.Labelefec = New System.Windows.Forms.Label()
        Me.TextBoxentefec = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridViewconceptos2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelhab1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridViewhabdisp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1comopaga
        '
        Me.Label1comopaga.AutoSize = True
        Me.Label1comopaga.Font = New System.Drawing.Font("Courgette", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1comopaga.ForeColor = System.Drawing.Color.White
        Me.Label1comopaga.Location = New System.Drawing.Point(6, 294)
        Me.Label1comopaga.Name = "Label1comopaga"
        Me.Label1comopaga.Size = New System.Drawing.Size(61, 20)
        Me.Label1comopaga.TabIndex = 59
        Me.Label1comopaga.Text = "Tarjeta"
        '
        'Buttoncobrado
        '
        Me.Buttoncobrado.BackColor = System.Drawing.Color.Green
        Me.Buttoncobrado.Font = New System.Drawing.Font("Courgette", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttoncobrado.ForeColor = System.Drawing.Color.White
        Me.Buttoncobrado.Location = New System.Drawing.Point(130, 197)
        Me.Buttoncobrado.Name = "Buttoncobrado"
        Me.Buttoncobrado.Size = New System.Drawing.Size(199, 70)
        Me.Buttoncobrado.TabIndex = 49
        Me.Buttoncobrado.Text = "Cobrado"
        Me.Buttoncobrado.UseVisualStyleBackColor = False
        Me.Buttoncobrado.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Courgette", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(6, 264)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 20)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "Forma pago:"
        '
        'Buttonefectivo
        '
        Me.Buttonefectivo.BackgroundImage = My.Resources.Resources.monedas2
        Me.Buttonefectivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttonefectivo.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttonefectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Buttonefectivo.Location = New System.Drawing.Point(31, 72)
        Me.Buttonefectivo.Name = "Buttonefectivo"
        Me.Buttonefectivo.Size = New System.Drawing.Size(145, 38)
        Me.Buttonefectivo.TabIndex = 14
        Me.Buttonefectivo.Text = "Efectivo"
        Me.Buttonefectivo.UseVisualStyleBackColor = True
        '
        'Buttontarjeta
        '
        Me.Buttontarjeta.BackgroundImage = My.Resources.Resources.tarjeta
        Me.Buttontarjeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttontarjeta.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttontarjeta.Location = New System.Drawing.Point(31, 112)
        Me.Buttontarjeta.Name = "Buttontarjeta"
        Me.Buttontarjeta.Size = New System.Drawing.Size(145, 38)
        Me.Buttontarjeta.TabIndex = 15
        Me.Buttontarjeta.Text = "Tarjeta"
        Me.Buttontarjeta.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courgette", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 40)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "COBRAR"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridViewconceptos2)
        Me.Panel1.Controls.Add(Me.Panelhab1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(836, 55)
        Me.Panel1.TabIndex = 55
        '
        'DataGridViewconceptos2
        '
        Me.DataGridViewconceptos2.AllowUserToAddRows = False
        Me.DataGridViewconceptos2.AllowUserToDeleteRows = False
        Me.DataGridViewconceptos2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewconceptos2.Location = New System.Drawing.Point(554, 9)
        Me.DataGridViewconceptos2.Name = "DataGridViewconceptos2"
        Me.DataGridViewconceptos2.ReadOnly = True
        Me.DataGridViewconceptos2.Size = New System.Drawing.Size(17, 10)
        Me.DataGridViewconceptos2.TabIndex = 62
        Me.DataGridViewconceptos2.Visible = False
        '
        'Panelhab1
        '
        Me.Panelhab1.Controls.Add(Me.Buttonbushab)
        Me.Panelhab1.Controls.Add(Me.Label7)
        Me.Panelhab1.Controls.Add(Me.TextBoxnumhab)
        Me.Panelhab1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panelhab1.Location = New System.Drawing.Point(538, 0)
        Me.Panelhab1.Name = "Panelhab1"
        Me.Panelhab1.Size = New System.Drawing.Size(298, 55)
        Me.Panelhab1.TabIndex = 57
        Me.Panelhab1.Visible = False
        '
        'Buttonbushab
        '
        Me.Buttonbushab.BackColor = System.Drawing.Color.DarkCyan
        Me.Buttonbushab.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonbushab.ForeColor = System.Drawing.Color.White
        Me.Buttonbushab.Location = New System.Drawing.Point(177, 9)
        Me.Buttonbushab.Name = "Buttonbushab"
        Me.Buttonbushab.Size = New System.Drawing.Size(106, 40)
        Me.Buttonbushab.TabIndex = 60
        Me.Buttonbushab.Text = "Buscar"
        Me.Buttonbushab.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(11, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 18)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "Habitación"
        '
        'TextBoxnumhab
        '
        Me.TextBoxnumhab.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxnumhab.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxnumhab.Location = New System.Drawing.Point(102, 12)
        Me.TextBoxnumhab.Name = "TextBoxnumhab"
        Me.TextBoxnumhab.Size = New System.Drawing.Size(68, 34)
        Me.TextBoxnumhab.TabIndex = 57
        Me.TextBoxnumhab.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labeltotalacobrar
        '
        Me.Labeltotalacobrar.AutoSize = True
        Me.Labeltotalacobrar.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltotalacobrar.ForeColor = System.Drawing.Color.Coral
        Me.Labeltotalacobrar.Location = New System.Drawing.Point(260, 10)
        Me.Labeltotalacobrar.Name = "Labeltotalacobrar"
        Me.Labeltotalacobrar.Size = New System.Drawing.Size(69, 27)
        Me.Labeltotalacobrar.TabIndex = 56
        Me.Labeltotalacobrar.Text = "0,00 "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(5, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "IMPORTE A COBRAR"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Buttonasignar)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Labelhabasig)
        Me.Panel2.Controls.Add(Me.Labelasihab)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 487)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(836, 66)
        Me.Panel2.TabIndex = 56
        '
        'Buttonasignar
        '
        Me.Buttonasignar.BackColor = System.Drawing.Color.Green
        Me.Buttonasignar.Font = New System.Drawing.Font("Courgette", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonasignar.ForeColor = System.Drawing.Color.White
        Me.Buttonasignar.Location = New System.Drawing.Point(645, 6)
        Me.Buttonasignar.Name = "Buttonasignar"
        Me.Buttonasignar.Size = New System.Drawing.Size(178, 50)
        Me.Buttonasignar.TabIndex = 62
        Me.Buttonasignar.Text = "Asignar"
        Me.Buttonasignar.UseVisualStyleBackColor = False
        Me.Buttonasignar.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.DarkSalmon
        Me.Button5.Font = New System.Drawing.Font("Courgette", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(8, 13)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(156, 43)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "Abrir cajón"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Labelhabasig
        '
        Me.Labelhabasig.AutoSize = True
        Me.Labelhabasig.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelhabasig.ForeColor = System.Drawing.Color.White
        Me.Labelhabasig.Location = New System.Drawing.Point(538, 19)
        Me.Labelhabasig.Name = "Labelhabasig"
        Me.Labelhabasig.Size = New System.Drawing.Size(88, 24)
        Me.Labelhabasig.TabIndex = 59
        Me.Labelhabasig.Text = "Ninguna"
        Me.Labelhabasig.Visible = False
        '
        'Labelasihab
        '
        Me.Labelasihab.AutoSize = True
        Me.Labelasihab.Font = New System.Drawing.Font("Courgette", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelasihab.ForeColor = System.Drawing.Color.White
        Me.Labelasihab.Location = New System.Drawing.Point(290, 19)
        Me.Labelasihab.Name = "Labelasihab"
        Me.Labelasihab.Size = New System.Drawing.Size(242, 24)
        Me.Labelasihab.TabIndex = 58
        Me.Labelasihab.Text = "Asignado a la habitación"
        Me.Labelasihab.Visible = False
        '
        'Buttonvercambio
        '
        Me.Buttonvercambio.BackColor = System.Drawing.Color.DarkOrange
        Me.Buttonvercambio.Font = New System.Drawing.Font("Courgette", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonvercambio.ForeColor = System.Drawing.Color.Black
        Me.Buttonvercambio.Location = New System.Drawing.Point(8, 212)
        Me.Buttonvercambio.Name = "Buttonvercambio"
        Me.Buttonvercambio.Size = New System.Drawing.Size(35, 30)
        Me.Buttonvercambio.TabIndex = 60
        Me.Buttonvercambio.Text = "Ver cambio"
        Me.Buttonvercambio.UseVisualStyleBackColor = False
        Me.Buttonvercambio.Visible = False
        '
        'Labelcambio
        '
        Me.Labelcambio.AutoSize = True
        Me.Labelcambio.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelcambio.ForeColor = System.Drawing.Color.PaleGreen
        Me.Labelcambio.Location = New System.Drawing.Point(182, 154)
        Me.Labelcambio.Name = "Labelcambio"
        Me.Labelcambio.Size = New System.Drawing.Size(47, 27)
        Me.Labelcambio.TabIndex = 57
        Me.Labelcambio.Text = "0 €"
        Me.Labelcambio.Visible = False
        '
        'Label1dev
        '
        Me.Label1dev.AutoSize = True
        Me.Label1dev.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1dev.ForeColor = System.Drawing.Color.White
        Me.Label1dev.Location = New System.Drawing.Point(14, 154)
        Me.Label1dev.Name = "Label1dev"
        Me.Label1dev.Size = New System.Drawing.Size(121, 27)
        Me.Label1dev.TabIndex = 56
        Me.Label1dev.Text = "A devolver"
        Me.Label1dev.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DataGridViewhabdisp)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(538, 55)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(298, 432)
        Me.Panel3.TabIndex = 57
        '
        'DataGridViewhabdisp
        '
        Me.DataGridViewhabdisp.AllowUserToAddRows = False
        Me.DataGridViewhabdisp.AllowUserToDeleteRows = False
        Me.DataGridViewhabdisp.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridViewhabdisp.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridViewhabdisp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewhabdisp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewhabdisp.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewhabdisp.MultiSelect = False
        Me.DataGridViewhabdisp.Name = "DataGridViewhabdisp"
        Me.DataGridViewhabdisp.ReadOnly = True
        Me.DataGridViewhabdisp.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewhabdisp.Size = New System.Drawing.Size(298, 432)
        Me.DataGridViewhabdisp.TabIndex = 0
        Me.DataGridViewhabdisp.Visible = False
        '
        'Buttoncargohab
        '
        Me.Buttoncargohab.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttoncargohab.Location = New System.Drawing.Point(197, 72)
        Me.Buttoncargohab.Name = "Buttoncargohab"
        Me.Buttoncargohab.Size = New System.Drawing.Size(170, 38)
        Me.Buttoncargohab.TabIndex = 61
        Me.Buttoncargohab.Text = "Cargo habitación"
        Me.Buttoncargohab.UseVisualStyleBackColor = True
        '
        'Buttonpatido
        '
        Me.Buttonpatido.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttonpatido.Location = New System.Drawing.Point(31, 167)
        Me.Buttonpatido.Name = "Buttonpatido"
        Me.Buttonpatido.Size = New System.Drawing.Size(145, 38)
        Me.Buttonpatido.TabIndex = 62
        Me.Buttonpatido.Text = "Pago partido"
        Me.Buttonpatido.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Buttont0)
        Me.Panel5.Controls.Add(Me.Buttont9)
        Me.Panel5.Controls.Add(Me.Buttont8)
        Me.Panel5.Controls.Add(Me.Buttont7)
        Me.Panel5.Controls.Add(Me.Label1comopaga)
        Me.Panel5.Controls.Add(Me.Buttont6)
        Me.Panel5.Controls.Add(Me.Buttont5)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.Buttont4)
        Me.Panel5.Controls.Add(Me.Buttont3)
        Me.Panel5.Controls.Add(Me.Buttont2)
        Me.Panel5.Controls.Add(Me.Buttont1)
        Me.Panel5.Controls.Add(Me.Buttontcoma)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(372, 55)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(166, 432)
        Me.Panel5.TabIndex = 63
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.MediumBlue
        Me.Button1.Font = New System.Drawing.Font("Courgette", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(6, 202)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(156, 43)
        Me.Button1.TabIndex = 62
        Me.Button1.Text = "Borrar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Buttont0
        '
        Me.Buttont0.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont0.Location = New System.Drawing.Point(6, 155)
        Me.Buttont0.Name = "Buttont0"
        Me.Buttont0.Size = New System.Drawing.Size(102, 43)
        Me.Buttont0.TabIndex = 34
        Me.Buttont0.Text = "0"
        Me.Buttont0.UseVisualStyleBackColor = True
        '
        'Buttont9
        '
        Me.Buttont9.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont9.Location = New System.Drawing.Point(114, 12)
        Me.Buttont9.Name = "Buttont9"
        Me.Buttont9.Size = New System.Drawing.Size(48, 43)
        Me.Buttont9.TabIndex = 31
        Me.Buttont9.Text = "9"
        Me.Buttont9.UseVisualStyleBackColor = True
        '
        'Buttont8
        '
        Me.Buttont8.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont8.Location = New System.Drawing.Point(60, 12)
        Me.Buttont8.Name = "Buttont8"
        Me.Buttont8.Size = New System.Drawing.Size(48, 43)
        Me.Buttont8.TabIndex = 30
        Me.Buttont8.Text = "8"
        Me.Buttont8.UseVisualStyleBackColor = True
        '
        'Buttont7
        '
        Me.Buttont7.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont7.Location = New System.Drawing.Point(6, 12)
        Me.Buttont7.Name = "Buttont7"
        Me.Buttont7.Size = New System.Drawing.Size(48, 43)
        Me.Buttont7.TabIndex = 29
        Me.Buttont7.Text = "7"
        Me.Buttont7.UseVisualStyleBackColor = True
        '
        'Buttont6
        '
        Me.Buttont6.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont6.Location = New System.Drawing.Point(114, 57)
        Me.Buttont6.Name = "Buttont6"
        Me.Buttont6.Size = New System.Drawing.Size(48, 43)
        Me.Buttont6.TabIndex = 28
        Me.Buttont6.Text = "6"
        Me.Buttont6.UseVisualStyleBackColor = True
        '
        'Buttont5
        '
        Me.Buttont5.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont5.Location = New System.Drawing.Point(60, 57)
        Me.Buttont5.Name = "Buttont5"
        Me.Buttont5.Size = New System.Drawing.Size(48, 43)
        Me.Buttont5.TabIndex = 27
        Me.Buttont5.Text = "5"
        Me.Buttont5.UseVisualStyleBackColor = True
        '
        'Buttont4
        '
        Me.Buttont4.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont4.Location = New System.Drawing.Point(6, 57)
        Me.Buttont4.Name = "Buttont4"
        Me.Buttont4.Size = New System.Drawing.Size(48, 43)
        Me.Buttont4.TabIndex = 26
        Me.Buttont4.Text = "4"
        Me.Buttont4.UseVisualStyleBackColor = True
        '
        'Buttont3
        '
        Me.Buttont3.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont3.Location = New System.Drawing.Point(114, 106)
        Me.Buttont3.Name = "Buttont3"
        Me.Buttont3.Size = New System.Drawing.Size(48, 43)
        Me.Buttont3.TabIndex = 25
        Me.Buttont3.Text = "3"
        Me.Buttont3.UseVisualStyleBackColor = True
        '
        'Buttont2
        '
        Me.Buttont2.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont2.Location = New System.Drawing.Point(60, 106)
        Me.Buttont2.Name = "Buttont2"
        Me.Buttont2.Size = New System.Drawing.Size(48, 43)
        Me.Buttont2.TabIndex = 24
        Me.Buttont2.Text = "2"
        Me.Buttont2.UseVisualStyleBackColor = True
        '
        'Buttont1
        '
        Me.Buttont1.Font = New System.Drawing.Font("Courgette", 22.0!)
        Me.Buttont1.Location = New System.Drawing.Point(6, 106)
        Me.Buttont1.Name = "Buttont1"
        Me.Buttont1.Size = New System.Drawing.Size(48, 43)
        Me.Buttont1.TabIndex = 23
        Me.Buttont1.Text = "1"
        Me.Buttont1.UseVisualStyleBackColor = True
        '
        'Buttontcoma
        '
        Me.Buttontcoma.Font = New System.Drawing.Font("Courgette", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttontcoma.Location = New System.Drawing.Point(114, 155)
        Me.Buttontcoma.Name = "Buttontcoma"
        Me.Buttontcoma.Size = New System.Drawing.Size(48, 43)
        Me.Buttontcoma.TabIndex = 46
        Me.Buttontcoma.Text = ","
        Me.Buttontcoma.UseVisualStyleBackColor = True
        '
        'CheckBoximptk
        '
        Me.CheckBoximptk.AutoSize = True
        Me.CheckBoximptk.Checked = True
        Me.CheckBoximptk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoximptk.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoximptk.ForeColor = System.Drawing.Color.White
        Me.CheckBoximptk.Location = New System.Drawing.Point(231, 182)
        Me.CheckBoximptk.Name = "CheckBoximptk"
        Me.CheckBoximptk.Size = New System.Drawing.Size(136, 22)
        Me.CheckBoximptk.TabIndex = 64
        Me.CheckBoximptk.Text = "Imprimir ticket"
        Me.CheckBoximptk.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Labeletar)
        Me.Panel10.Controls.Add(Me.Labelcambio)
        Me.Panel10.Controls.Add(Me.Labeltotalacobrar)
        Me.Panel10.Controls.Add(Me.Buttoncobrado)
        Me.Panel10.Controls.Add(Me.Buttonvercambio)
        Me.Panel10.Controls.Add(Me.Labeleefc)
        Me.Panel10.Controls.Add(Me.Label1dev)
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Controls.Add(Me.Labeltarj)
        Me.Panel10.Controls.Add(Me.TextBoxenttarj)
        Me.Panel10.Controls.Add(Me.Labelefec)
        Me.Panel10.Controls.Add(Me.TextBoxentefec)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 217)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(372, 270)
        Me.Panel10.TabIndex = 64
        '
        'Labeletar
        '
        Me.Labeletar.AutoSize = True
        Me.Labeletar.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeletar.ForeColor = System.Drawing.Color.White
        Me.Labeletar.Location = New System.Drawing.Point(318, 105)
        Me.Labeletar.Name = "Labeletar"
        Me.Labeletar.Size = New System.Drawing.Size(26, 27)
        Me.Labeletar.TabIndex = 61
        Me.Labeletar.Text = "€"
        Me.Labeletar.Visible = False
        '
        'Labeleefc
        '
        Me.Labeleefc.AutoSize = True
        Me.Labeleefc.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeleefc.ForeColor = System.Drawing.Color.White
        Me.Labeleefc.Location = New System.Drawing.Point(318, 65)
        Me.Labeleefc.Name = "Labeleefc"
        Me.Labeleefc.Size = New System.Drawing.Size(26, 27)
        Me.Labeleefc.TabIndex = 60
        Me.Labeleefc.Text = "€"
        Me.Labeleefc.Visible = False
        '
        'Labeltarj
        '
        Me.Labeltarj.AutoSize = True
        Me.Labeltarj.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltarj.ForeColor = System.Drawing.Color.White
        Me.Labeltarj.Location = New System.Drawing.Point(12, 105)
        Me.Labeltarj.Name = "Labeltarj"
        Me.Labeltarj.Size = New System.Drawing.Size(193, 27)
        Me.Labeltarj.TabIndex = 56
        Me.Labeltarj.Text = "Entregado tarjeta"
        Me.Labeltarj.Visible = False
        '
        'TextBoxenttarj
        '
        Me.TextBoxenttarj.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxenttarj.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxenttarj.ForeColor = System.Drawing.Color.White
        Me.TextBoxenttarj.Location = New System.Drawing.Point(223, 102)
        Me.TextBoxenttarj.Name = "TextBoxenttarj"
        Me.TextBoxenttarj.Size = New System.Drawing.Size(89, 34)
        Me.TextBoxenttarj.TabIndex = 55
        Me.TextBoxenttarj.Text = "0"
        Me.TextBoxenttarj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxenttarj.Visible = False
        '
        'Labelefec
        '
        Me.Labelefec.AutoSize = True
        Me.Labelefec.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelefec.ForeColor = System.Drawing.Color.White
        Me.Labelefec.Location = New System.Drawing.Point(12, 65)
        Me.Labelefec.Name = "Labelefec"
        Me.Labelefec.Size = New System.Drawing.Size(205, 27)
        Me.Labelefec.TabIndex = 54
        Me.Labelefec.Text = "Entregado efectivo"
        Me.Labelefec.Visible = False
        '
        'TextBoxentefec
        '
        Me.TextBoxentefec.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxentefec.Font = New System.Drawing.Font("Courgette", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxentefec.ForeColor = System.Drawing.Color.White
        Me.TextBoxentefec.Location = New System.Drawing.Point(223, 62)
        Me.TextBoxentefec.Name = "TextBoxentefec"
        Me.TextBoxentefec.Size = New System.Drawing.Size(89, 34)
        Me.TextBoxentefec.TabIndex = 16
        Me.TextBoxentefec.Text = "0"
        Me.TextBoxentefec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxentefec.Visible = False
        '
        'Cobro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(836, 553)
        Me.Controls.Add(Me.CheckBoximptk)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Buttonpatido)
        Me.Controls.Add(Me.Buttoncargohab)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Buttonefectivo)
        Me.Controls.Add(Me.Buttontarjeta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Cobro"
        Me.Text = "Cobro"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridViewconceptos2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelhab1.ResumeLayout(False)
        Me.Panelhab1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DataGridViewhabdisp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1comopaga As Label
    Friend WithEvents Buttoncobrado As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents Buttonefectivo As Button
    Friend WithEvents Buttontarjeta As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panelhab1 As Panel
    Friend WithEvents Buttonbushab As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxnumhab As TextBox
    Friend WithEvents Labeltotalacobrar As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Labelhabasig As Label
    Friend WithEvents Labelasihab As Label
    Friend WithEvents Labelcambio As Label
    Friend WithEvents Label1dev As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents DataGridViewhabdisp As DataGridView
    Friend WithEvents Buttoncargohab As Button
    Friend WithEvents Buttonpatido As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Button5 As Button
    Friend WithEvents Buttont0 As Button
    Friend WithEvents Buttont9 As Button
    Friend WithEvents Buttont8 As Button
    Friend WithEvents Buttont7 As Button
    Friend WithEvents Buttont6 As Button
    Friend WithEvents Buttont5 As Button
    Friend WithEvents Buttont4 As Button
    Friend WithEvents Buttont3 As Button
    Friend WithEvents Buttont2 As Button
    Friend WithEvents Buttont1 As Button
    Friend WithEvents Buttontcoma As Button
    Friend WithEvents CheckBoximptk As CheckBox
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Buttonvercambio As Button
    Friend WithEvents Labeltarj As Label
    Friend WithEvents TextBoxenttarj As TextBox
    Friend WithEvents Labelefec As Label
    Friend WithEvents TextBoxentefec As TextBox
    Friend WithEvents Labeletar As Label
    Friend WithEvents Labeleefc As Label
    Friend WithEvents DataGridViewconceptos2 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Buttonasignar As Button
End Class
