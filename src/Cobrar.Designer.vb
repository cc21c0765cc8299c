<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cobrar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cobrar))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.ButtonSalir = New System.Windows.Forms.Button()
        Me.LabelMesaC = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonAbircj = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblTotalGeneral = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvPedidoCob = New System.Windows.Forms.DataGridView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ButtonCobrR = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TextBoxQuienInvita = New System.Windows.Forms.TextBox()
        Me.LabelQInvit = New System.Windows.Forms.Label()
        Me.ButtonFact = New System.Windows.Forms.Button()
        Me.TextBoxPTarjeta = New System.Windows.Forms.TextBox()
        Me.LabelTarj = New System.Windows.Forms.Label()
        Me.TextBoxEntregado = New System.Windows.Forms.TextBox()
        Me.Buttonefectivo = New System.Windows.Forms.Button()
        Me.Buttontarjeta = New System.Windows.Forms.Button()
        Me.TextBoxdev = New System.Windows.Forms.TextBox()
        Me.Labelent = New System.Windows.Forms.Label()
        Me.Labeldev = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.ButtonLimpTk = New System.Windows.Forms.Button()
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
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ButtonaBRIRcAJON = New System.Windows.Forms.Button()
        Me.TicketCobrado = New System.Drawing.Printing.PrintDocument()
        Me.TicketCobradoInvitacion = New System.Drawing.Printing.PrintDocument()
        Me.ImprimeTicketC = New System.Drawing.Printing.PrintDocument()
        Me.ImprimeTicketCSEL = New System.Drawing.Printing.PrintDocument()
        Me.Abrir_cajonC = New System.Drawing.Printing.PrintDocument()
        Me.Panel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvPedidoCob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.LabelMesaC)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.ButtonAbircj)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1003, 88)
        Me.Panel1.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.ButtonSalir)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(811, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(192, 88)
        Me.Panel9.TabIndex = 55
        '
        'ButtonSalir
        '
        Me.ButtonSalir.BackColor = System.Drawing.Color.Gold
        Me.ButtonSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSalir.Location = New System.Drawing.Point(63, 18)
        Me.ButtonSalir.Name = "ButtonSalir"
        Me.ButtonSalir.Size = New System.Drawing.Size(115, 44)
        Me.ButtonSalir.TabIndex = 51
        Me.ButtonSalir.Text = "Salir"
        Me.ButtonSalir.UseVisualStyleBackColor = False
        '
        'LabelMesaC
        '
        Me.LabelMesaC.AutoSize = True
        Me.LabelMesaC.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMesaC.Location = New System.Drawing.Point(108, 46)
        Me.LabelMesaC.Name = "LabelMesaC"
        Me.LabelMesaC.Size = New System.Drawing.Size(29, 31)
        Me.LabelMesaC.TabIndex = 54
        Me.LabelMesaC.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 31)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "MESA"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.PeachPuff
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(216, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(219, 46)
        Me.Button1.TabIndex = 52
        Me.Button1.Text = "COBRO PARCIAL"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ButtonAbircj
        '
        Me.ButtonAbircj.BackColor = System.Drawing.Color.PeachPuff
        Me.ButtonAbircj.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAbircj.ForeColor = System.Drawing.Color.Black
        Me.ButtonAbircj.Location = New System.Drawing.Point(444, 16)
        Me.ButtonAbircj.Name = "ButtonAbircj"
        Me.ButtonAbircj.Size = New System.Drawing.Size(219, 46)
        Me.ButtonAbircj.TabIndex = 50
        Me.ButtonAbircj.Text = "COBRAR TODO"
        Me.ButtonAbircj.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 37)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "COBRAR"
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 566)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblTotalGeneral)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(10, 591)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(993, 63)
        Me.Panel3.TabIndex = 2
        '
        'lblTotalGeneral
        '
        Me.lblTotalGeneral.AutoSize = True
        Me.lblTotalGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalGeneral.Location = New System.Drawing.Point(18, 14)
        Me.lblTotalGeneral.Name = "lblTotalGeneral"
        Me.lblTotalGeneral.Size = New System.Drawing.Size(0, 31)
        Me.lblTotalGeneral.TabIndex = 56
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgvPedidoCob)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(10, 88)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(596, 503)
        Me.Panel4.TabIndex = 3
        '
        'dgvPedidoCob
        '
        Me.dgvPedidoCob.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvPedidoCob.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPedidoCob.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPedidoCob.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPedidoCob.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPedidoCob.Location = New System.Drawing.Point(0, 0)
        Me.dgvPedidoCob.Name = "dgvPedidoCob"
        Me.dgvPedidoCob.Size = New System.Drawing.Size(596, 503)
        Me.dgvPedidoCob.TabIndex = 61
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(606, 88)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 503)
        Me.Panel5.TabIndex = 4
        '
        'ButtonCobrR
        '
        Me.ButtonCobrR.BackColor = System.Drawing.Color.Green
        Me.ButtonCobrR.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCobrR.ForeColor = System.Drawing.Color.White
        Me.ButtonCobrR.Location = New System.Drawing.Point(6, 200)
        Me.ButtonCobrR.Name = "ButtonCobrR"
        Me.ButtonCobrR.Size = New System.Drawing.Size(183, 71)
        Me.ButtonCobrR.TabIndex = 17
        Me.ButtonCobrR.Text = "COBRAR"
        Me.ButtonCobrR.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.MistyRose
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(6, 177)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(199, 43)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "Pago efectivo y tarjeta"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TextBoxQuienInvita)
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.LabelQInvit)
        Me.Panel6.Controls.Add(Me.ButtonFact)
        Me.Panel6.Controls.Add(Me.TextBoxPTarjeta)
        Me.Panel6.Controls.Add(Me.LabelTarj)
        Me.Panel6.Controls.Add(Me.TextBoxEntregado)
        Me.Panel6.Controls.Add(Me.Buttonefectivo)
        Me.Panel6.Controls.Add(Me.Buttontarjeta)
        Me.Panel6.Controls.Add(Me.TextBoxdev)
        Me.Panel6.Controls.Add(Me.Labelent)
        Me.Panel6.Controls.Add(Me.Labeldev)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(616, 88)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(387, 226)
        Me.Panel6.TabIndex = 31
        '
        'TextBoxQuienInvita
        '
        Me.TextBoxQuienInvita.BackColor = System.Drawing.Color.White
        Me.TextBoxQuienInvita.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxQuienInvita.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxQuienInvita.ForeColor = System.Drawing.Color.Black
        Me.TextBoxQuienInvita.Location = New System.Drawing.Point(122, 149)
        Me.TextBoxQuienInvita.Name = "TextBoxQuienInvita"
        Me.TextBoxQuienInvita.Size = New System.Drawing.Size(248, 22)
        Me.TextBoxQuienInvita.TabIndex = 57
        Me.TextBoxQuienInvita.Visible = False
        '
        'LabelQInvit
        '
        Me.LabelQInvit.AutoSize = True
        Me.LabelQInvit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelQInvit.ForeColor = System.Drawing.Color.Black
        Me.LabelQInvit.Location = New System.Drawing.Point(122, 129)
        Me.LabelQInvit.Name = "LabelQInvit"
        Me.LabelQInvit.Size = New System.Drawing.Size(95, 17)
        Me.LabelQInvit.TabIndex = 56
        Me.LabelQInvit.Text = "Quien invita"
        Me.LabelQInvit.Visible = False
        '
        'ButtonFact
        '
        Me.ButtonFact.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ButtonFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonFact.ForeColor = System.Drawing.Color.White
        Me.ButtonFact.Location = New System.Drawing.Point(6, 123)
        Me.ButtonFact.Name = "ButtonFact"
        Me.ButtonFact.Size = New System.Drawing.Size(110, 48)
        Me.ButtonFact.TabIndex = 55
        Me.ButtonFact.Text = "Invitación"
        Me.ButtonFact.UseVisualStyleBackColor = False
        '
        'TextBoxPTarjeta
        '
        Me.TextBoxPTarjeta.BackColor = System.Drawing.Color.White
        Me.TextBoxPTarjeta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxPTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxPTarjeta.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPTarjeta.Location = New System.Drawing.Point(122, 95)
        Me.TextBoxPTarjeta.Name = "TextBoxPTarjeta"
        Me.TextBoxPTarjeta.Size = New System.Drawing.Size(93, 22)
        Me.TextBoxPTarjeta.TabIndex = 54
        Me.TextBoxPTarjeta.Text = "0"
        Me.TextBoxPTarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxPTarjeta.Visible = False
        '
        'LabelTarj
        '
        Me.LabelTarj.AutoSize = True
        Me.LabelTarj.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTarj.ForeColor = System.Drawing.Color.Black
        Me.LabelTarj.Location = New System.Drawing.Point(122, 75)
        Me.LabelTarj.Name = "LabelTarj"
        Me.LabelTarj.Size = New System.Drawing.Size(60, 17)
        Me.LabelTarj.TabIndex = 53
        Me.LabelTarj.Text = "Tarjeta"
        Me.LabelTarj.Visible = False
        '
        'TextBoxEntregado
        '
        Me.TextBoxEntregado.BackColor = System.Drawing.Color.White
        Me.TextBoxEntregado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxEntregado.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxEntregado.ForeColor = System.Drawing.Color.Black
        Me.TextBoxEntregado.Location = New System.Drawing.Point(122, 36)
        Me.TextBoxEntregado.Name = "TextBoxEntregado"
        Me.TextBoxEntregado.Size = New System.Drawing.Size(93, 22)
        Me.TextBoxEntregado.TabIndex = 52
        Me.TextBoxEntregado.Text = "0"
        Me.TextBoxEntregado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxEntregado.Visible = False
        '
        'Buttonefectivo
        '
        Me.Buttonefectivo.BackgroundImage = My.Resources.Resources.monedas2
        Me.Buttonefectivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttonefectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonefectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Buttonefectivo.Location = New System.Drawing.Point(6, 6)
        Me.Buttonefectivo.Name = "Buttonefectivo"
        Me.Buttonefectivo.Size = New System.Drawing.Size(110, 52)
        Me.Buttonefectivo.TabIndex = 28
        Me.Buttonefectivo.Text = "Efectivo"
        Me.Buttonefectivo.UseVisualStyleBackColor = True
        '
        'Buttontarjeta
        '
        Me.Buttontarjeta.BackgroundImage = My.Resources.Resources.tarjeta
        Me.Buttontarjeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Buttontarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttontarjeta.Location = New System.Drawing.Point(6, 64)
        Me.Buttontarjeta.Name = "Buttontarjeta"
        Me.Buttontarjeta.Size = New System.Drawing.Size(110, 53)
        Me.Buttontarjeta.TabIndex = 29
        Me.Buttontarjeta.Text = "Tarjeta"
        Me.Buttontarjeta.UseVisualStyleBackColor = True
        '
        'TextBoxdev
        '
        Me.TextBoxdev.BackColor = System.Drawing.Color.DimGray
        Me.TextBoxdev.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxdev.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxdev.ForeColor = System.Drawing.Color.White
        Me.TextBoxdev.Location = New System.Drawing.Point(308, 39)
        Me.TextBoxdev.Name = "TextBoxdev"
        Me.TextBoxdev.Size = New System.Drawing.Size(72, 19)
        Me.TextBoxdev.TabIndex = 51
        Me.TextBoxdev.Text = "0"
        Me.TextBoxdev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxdev.Visible = False
        '
        'Labelent
        '
        Me.Labelent.AutoSize = True
        Me.Labelent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labelent.ForeColor = System.Drawing.Color.Black
        Me.Labelent.Location = New System.Drawing.Point(122, 16)
        Me.Labelent.Name = "Labelent"
        Me.Labelent.Size = New System.Drawing.Size(83, 17)
        Me.Labelent.TabIndex = 48
        Me.Labelent.Text = "Entregado"
        Me.Labelent.Visible = False
        '
        'Labeldev
        '
        Me.Labeldev.AutoSize = True
        Me.Labeldev.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labeldev.ForeColor = System.Drawing.Color.Black
        Me.Labeldev.Location = New System.Drawing.Point(218, 40)
        Me.Labeldev.Name = "Labeldev"
        Me.Labeldev.Size = New System.Drawing.Size(85, 17)
        Me.Labeldev.TabIndex = 49
        Me.Labeldev.Text = "A devolver"
        Me.Labeldev.Visible = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.ButtonLimpTk)
        Me.Panel7.Controls.Add(Me.Buttonel0)
        Me.Panel7.Controls.Add(Me.Buttonel9)
        Me.Panel7.Controls.Add(Me.Buttonel8)
        Me.Panel7.Controls.Add(Me.Buttonel7)
        Me.Panel7.Controls.Add(Me.Buttonel6)
        Me.Panel7.Controls.Add(Me.Buttonel5)
        Me.Panel7.Controls.Add(Me.Buttonel4)
        Me.Panel7.Controls.Add(Me.Buttonel3)
        Me.Panel7.Controls.Add(Me.Buttonel2)
        Me.Panel7.Controls.Add(Me.Buttonel1)
        Me.Panel7.Controls.Add(Me.Buttondcoma)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(825, 314)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(178, 277)
        Me.Panel7.TabIndex = 32
        '
        'ButtonLimpTk
        '
        Me.ButtonLimpTk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ButtonLimpTk.Location = New System.Drawing.Point(8, 201)
        Me.ButtonLimpTk.Name = "ButtonLimpTk"
        Me.ButtonLimpTk.Size = New System.Drawing.Size(88, 31)
        Me.ButtonLimpTk.TabIndex = 59
        Me.ButtonLimpTk.Text = "Limpiar"
        Me.ButtonLimpTk.UseVisualStyleBackColor = True
        '
        'Buttonel0
        '
        Me.Buttonel0.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel0.Location = New System.Drawing.Point(8, 152)
        Me.Buttonel0.Name = "Buttonel0"
        Me.Buttonel0.Size = New System.Drawing.Size(102, 43)
        Me.Buttonel0.TabIndex = 57
        Me.Buttonel0.Text = "0"
        Me.Buttonel0.UseVisualStyleBackColor = True
        '
        'Buttonel9
        '
        Me.Buttonel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel9.Location = New System.Drawing.Point(116, 9)
        Me.Buttonel9.Name = "Buttonel9"
        Me.Buttonel9.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel9.TabIndex = 56
        Me.Buttonel9.Text = "9"
        Me.Buttonel9.UseVisualStyleBackColor = True
        '
        'Buttonel8
        '
        Me.Buttonel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel8.Location = New System.Drawing.Point(62, 9)
        Me.Buttonel8.Name = "Buttonel8"
        Me.Buttonel8.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel8.TabIndex = 55
        Me.Buttonel8.Text = "8"
        Me.Buttonel8.UseVisualStyleBackColor = True
        '
        'Buttonel7
        '
        Me.Buttonel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel7.Location = New System.Drawing.Point(8, 9)
        Me.Buttonel7.Name = "Buttonel7"
        Me.Buttonel7.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel7.TabIndex = 54
        Me.Buttonel7.Text = "7"
        Me.Buttonel7.UseVisualStyleBackColor = True
        '
        'Buttonel6
        '
        Me.Buttonel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel6.Location = New System.Drawing.Point(116, 56)
        Me.Buttonel6.Name = "Buttonel6"
        Me.Buttonel6.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel6.TabIndex = 53
        Me.Buttonel6.Text = "6"
        Me.Buttonel6.UseVisualStyleBackColor = True
        '
        'Buttonel5
        '
        Me.Buttonel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel5.Location = New System.Drawing.Point(62, 56)
        Me.Buttonel5.Name = "Buttonel5"
        Me.Buttonel5.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel5.TabIndex = 52
        Me.Buttonel5.Text = "5"
        Me.Buttonel5.UseVisualStyleBackColor = True
        '
        'Buttonel4
        '
        Me.Buttonel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel4.Location = New System.Drawing.Point(8, 56)
        Me.Buttonel4.Name = "Buttonel4"
        Me.Buttonel4.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel4.TabIndex = 51
        Me.Buttonel4.Text = "4"
        Me.Buttonel4.UseVisualStyleBackColor = True
        '
        'Buttonel3
        '
        Me.Buttonel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel3.Location = New System.Drawing.Point(116, 103)
        Me.Buttonel3.Name = "Buttonel3"
        Me.Buttonel3.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel3.TabIndex = 50
        Me.Buttonel3.Text = "3"
        Me.Buttonel3.UseVisualStyleBackColor = True
        '
        'Buttonel2
        '
        Me.Buttonel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel2.Location = New System.Drawing.Point(62, 103)
        Me.Buttonel2.Name = "Buttonel2"
        Me.Buttonel2.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel2.TabIndex = 49
        Me.Buttonel2.Text = "2"
        Me.Buttonel2.UseVisualStyleBackColor = True
        '
        'Buttonel1
        '
        Me.Buttonel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.Buttonel1.Location = New System.Drawing.Point(8, 103)
        Me.Buttonel1.Name = "Buttonel1"
        Me.Buttonel1.Size = New System.Drawing.Size(48, 43)
        Me.Buttonel1.TabIndex = 48
        Me.Buttonel1.Text = "1"
        Me.Buttonel1.UseVisualStyleBackColor = True
        '
        'Buttondcoma
        '
        Me.Buttondcoma.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttondcoma.Location = New System.Drawing.Point(116, 152)
        Me.Buttondcoma.Name = "Buttondcoma"
        Me.Buttondcoma.Size = New System.Drawing.Size(48, 43)
        Me.Buttondcoma.TabIndex = 58
        Me.Buttondcoma.Text = ","
        Me.Buttondcoma.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Button4)
        Me.Panel8.Controls.Add(Me.ButtonaBRIRcAJON)
        Me.Panel8.Controls.Add(Me.ButtonCobrR)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel8.Location = New System.Drawing.Point(616, 314)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(209, 277)
        Me.Panel8.TabIndex = 33
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Green
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(6, 50)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(183, 58)
        Me.Button4.TabIndex = 68
        Me.Button4.Text = "IMPRIMIR"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ButtonaBRIRcAJON
        '
        Me.ButtonaBRIRcAJON.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ButtonaBRIRcAJON.Location = New System.Drawing.Point(6, 9)
        Me.ButtonaBRIRcAJON.Name = "ButtonaBRIRcAJON"
        Me.ButtonaBRIRcAJON.Size = New System.Drawing.Size(183, 35)
        Me.ButtonaBRIRcAJON.TabIndex = 58
        Me.ButtonaBRIRcAJON.Text = "Abrir cajón"
        Me.ButtonaBRIRcAJON.UseVisualStyleBackColor = True
        '
        'TicketCobrado
        '
        '
        'TicketCobradoInvitacion
        '
        '
        'ImprimeTicketC
        '
        '
        'ImprimeTicketCSEL
        '
        '
        'Abrir_cajonC
        '
        '
        'Cobrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1003, 654)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Cobrar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cobrar"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvPedidoCob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents LabelMesaC As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents ButtonSalir As Button
    Friend WithEvents ButtonAbircj As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents dgvPedidoCob As DataGridView
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ButtonCobrR As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Buttonefectivo As Button
    Friend WithEvents Buttontarjeta As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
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
    Friend WithEvents ButtonLimpTk As Button
    Friend WithEvents lblTotalGeneral As Label
    Friend WithEvents TextBoxPTarjeta As TextBox
    Friend WithEvents LabelTarj As Label
    Friend WithEvents TextBoxEntregado As TextBox
    Friend WithEvents TextBoxdev As TextBox
    Friend WithEvents Labelent As Label
    Friend WithEvents Labeldev As Label
    Friend WithEvents TextBoxQuienInvita As TextBox
    Friend WithEvents LabelQInvit As Label
    Friend WithEvents ButtonFact As Button
    Friend WithEvents Panel8 As Panel
    Friend WithEvents TicketCobrado As Printing.PrintDocument
    Friend WithEvents ButtonaBRIRcAJON As Button
    Friend WithEvents Panel9 As Panel
    Friend WithEvents TicketCobradoInvitacion As Printing.PrintDocument
    Friend WithEvents Button4 As Button
    Friend WithEvents ImprimeTicketC As Printing.PrintDocument
    Friend WithEvents ImprimeTicketCSEL As Printing.PrintDocument
    Friend WithEvents Abrir_cajonC As Printing.PrintDocument
End Class
