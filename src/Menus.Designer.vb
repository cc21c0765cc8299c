<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menus
    Inherits System.Windows.Forms.Form

    'Descartar reemplazos de formularios para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menus))
        Me.Panelmprod = New System.Windows.Forms.Panel()
        Me.CheckBoxtodosmenus = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panelmprod2 = New System.Windows.Forms.Panel()
        Me.FlpMenus = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.dgvDMenusPM = New System.Windows.Forms.DataGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.BtnRestarProd = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvDMenusM = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BtnmenosM = New System.Windows.Forms.Button()
        Me.BtnMasM = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckBoxPersonaBebidas = New System.Windows.Forms.CheckBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ButtonSalir = New System.Windows.Forms.Button()
        Me.Labelmenusel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Imprimirsincobrartodo = New System.Drawing.Printing.PrintDocument()
        Me.PrintPostres = New System.Drawing.Printing.PrintDocument()
        Me.PrintPrimeros = New System.Drawing.Printing.PrintDocument()
        Me.PrintSegundos = New System.Drawing.Printing.PrintDocument()
        Me.PrintCompartir = New System.Drawing.Printing.PrintDocument()
        Me.PrintBebidas = New System.Drawing.Printing.PrintDocument()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelMesaV = New System.Windows.Forms.Label()
        Me.Panelmprod.SuspendLayout()
        Me.Panelmprod2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvDMenusPM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvDMenusM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panelmprod
        '
        Me.Panelmprod.BackColor = System.Drawing.Color.LightGray
        Me.Panelmprod.Controls.Add(Me.LabelMesaV)
        Me.Panelmprod.Controls.Add(Me.Label2)
        Me.Panelmprod.Controls.Add(Me.CheckBoxtodosmenus)
        Me.Panelmprod.Controls.Add(Me.Button7)
        Me.Panelmprod.Controls.Add(Me.Button6)
        Me.Panelmprod.Controls.Add(Me.Button5)
        Me.Panelmprod.Controls.Add(Me.Button4)
        Me.Panelmprod.Controls.Add(Me.Button3)
        Me.Panelmprod.Controls.Add(Me.Button1)
        Me.Panelmprod.Controls.Add(Me.Button2)
        Me.Panelmprod.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panelmprod.Location = New System.Drawing.Point(0, 0)
        Me.Panelmprod.Name = "Panelmprod"
        Me.Panelmprod.Size = New System.Drawing.Size(1313, 43)
        Me.Panelmprod.TabIndex = 0
        '
        'CheckBoxtodosmenus
        '
        Me.CheckBoxtodosmenus.AutoSize = True
        Me.CheckBoxtodosmenus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxtodosmenus.Location = New System.Drawing.Point(825, 15)
        Me.CheckBoxtodosmenus.Name = "CheckBoxtodosmenus"
        Me.CheckBoxtodosmenus.Size = New System.Drawing.Size(222, 20)
        Me.CheckBoxtodosmenus.TabIndex = 78
        Me.CheckBoxtodosmenus.Text = "Ver todos los menús disponibles"
        Me.CheckBoxtodosmenus.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.SkyBlue
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(681, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(106, 37)
        Me.Button7.TabIndex = 77
        Me.Button7.Text = "Compartir"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.SkyBlue
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(568, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(106, 37)
        Me.Button6.TabIndex = 76
        Me.Button6.Text = "Cafes"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.SkyBlue
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(455, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(106, 37)
        Me.Button5.TabIndex = 75
        Me.Button5.Text = "Bebidas"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.SkyBlue
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(342, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(106, 37)
        Me.Button4.TabIndex = 74
        Me.Button4.Text = "Postres"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.SkyBlue
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(229, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 37)
        Me.Button3.TabIndex = 73
        Me.Button3.Text = "Segundos"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SkyBlue
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(116, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 37)
        Me.Button1.TabIndex = 72
        Me.Button1.Text = "Primeros"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SkyBlue
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 37)
        Me.Button2.TabIndex = 70
        Me.Button2.Text = "Menús"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panelmprod2
        '
        Me.Panelmprod2.BackColor = System.Drawing.Color.Moccasin
        Me.Panelmprod2.Controls.Add(Me.FlpMenus)
        Me.Panelmprod2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panelmprod2.Location = New System.Drawing.Point(0, 43)
        Me.Panelmprod2.Name = "Panelmprod2"
        Me.Panelmprod2.Size = New System.Drawing.Size(1313, 302)
        Me.Panelmprod2.TabIndex = 1
        '
        'FlpMenus
        '
        Me.FlpMenus.AutoScroll = True
        Me.FlpMenus.BackColor = System.Drawing.Color.LightGray
        Me.FlpMenus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlpMenus.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlpMenus.Location = New System.Drawing.Point(0, 0)
        Me.FlpMenus.Name = "FlpMenus"
        Me.FlpMenus.Size = New System.Drawing.Size(1313, 302)
        Me.FlpMenus.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 345)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1313, 316)
        Me.Panel1.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Aqua
        Me.Panel5.Controls.Add(Me.dgvDMenusPM)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(391, 44)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(922, 272)
        Me.Panel5.TabIndex = 4
        '
        'dgvDMenusPM
        '
        Me.dgvDMenusPM.AllowUserToAddRows = False
        Me.dgvDMenusPM.AllowUserToDeleteRows = False
        Me.dgvDMenusPM.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvDMenusPM.BackgroundColor = System.Drawing.Color.White
        Me.dgvDMenusPM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDMenusPM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDMenusPM.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDMenusPM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDMenusPM.GridColor = System.Drawing.Color.White
        Me.dgvDMenusPM.Location = New System.Drawing.Point(0, 40)
        Me.dgvDMenusPM.MultiSelect = False
        Me.dgvDMenusPM.Name = "dgvDMenusPM"
        Me.dgvDMenusPM.RowHeadersVisible = False
        Me.dgvDMenusPM.RowHeadersWidth = 25
        Me.dgvDMenusPM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDMenusPM.Size = New System.Drawing.Size(922, 232)
        Me.dgvDMenusPM.TabIndex = 62
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Panel6.Controls.Add(Me.BtnRestarProd)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(922, 40)
        Me.Panel6.TabIndex = 0
        '
        'BtnRestarProd
        '
        Me.BtnRestarProd.BackColor = System.Drawing.Color.Transparent
        Me.BtnRestarProd.BackgroundImage = Global.TalvaTix.My.Resources.Resources.menos1
        Me.BtnRestarProd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnRestarProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRestarProd.Location = New System.Drawing.Point(314, 3)
        Me.BtnRestarProd.Name = "BtnRestarProd"
        Me.BtnRestarProd.Size = New System.Drawing.Size(41, 35)
        Me.BtnRestarProd.TabIndex = 76
        Me.BtnRestarProd.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(377, 44)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(14, 272)
        Me.Panel7.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Aqua
        Me.Panel3.Controls.Add(Me.dgvDMenusM)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 44)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(377, 272)
        Me.Panel3.TabIndex = 1
        '
        'dgvDMenusM
        '
        Me.dgvDMenusM.AllowUserToAddRows = False
        Me.dgvDMenusM.AllowUserToDeleteRows = False
        Me.dgvDMenusM.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvDMenusM.BackgroundColor = System.Drawing.Color.White
        Me.dgvDMenusM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDMenusM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDMenusM.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDMenusM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDMenusM.GridColor = System.Drawing.Color.White
        Me.dgvDMenusM.Location = New System.Drawing.Point(0, 40)
        Me.dgvDMenusM.MultiSelect = False
        Me.dgvDMenusM.Name = "dgvDMenusM"
        Me.dgvDMenusM.RowHeadersVisible = False
        Me.dgvDMenusM.RowHeadersWidth = 25
        Me.dgvDMenusM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDMenusM.Size = New System.Drawing.Size(377, 232)
        Me.dgvDMenusM.TabIndex = 62
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Panel4.Controls.Add(Me.BtnmenosM)
        Me.Panel4.Controls.Add(Me.BtnMasM)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(377, 40)
        Me.Panel4.TabIndex = 0
        '
        'BtnmenosM
        '
        Me.BtnmenosM.BackColor = System.Drawing.Color.Transparent
        Me.BtnmenosM.BackgroundImage = Global.TalvaTix.My.Resources.Resources.menos1
        Me.BtnmenosM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnmenosM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnmenosM.Location = New System.Drawing.Point(333, 3)
        Me.BtnmenosM.Name = "BtnmenosM"
        Me.BtnmenosM.Size = New System.Drawing.Size(41, 35)
        Me.BtnmenosM.TabIndex = 75
        Me.BtnmenosM.UseVisualStyleBackColor = False
        '
        'BtnMasM
        '
        Me.BtnMasM.BackColor = System.Drawing.Color.Transparent
        Me.BtnMasM.BackgroundImage = Global.TalvaTix.My.Resources.Resources.mas
        Me.BtnMasM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnMasM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMasM.Location = New System.Drawing.Point(3, 3)
        Me.BtnMasM.Name = "BtnMasM"
        Me.BtnMasM.Size = New System.Drawing.Size(41, 35)
        Me.BtnMasM.TabIndex = 74
        Me.BtnMasM.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.Controls.Add(Me.CheckBoxPersonaBebidas)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.Labelmenusel)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1313, 44)
        Me.Panel2.TabIndex = 0
        '
        'CheckBoxPersonaBebidas
        '
        Me.CheckBoxPersonaBebidas.AutoSize = True
        Me.CheckBoxPersonaBebidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxPersonaBebidas.Location = New System.Drawing.Point(643, 17)
        Me.CheckBoxPersonaBebidas.Name = "CheckBoxPersonaBebidas"
        Me.CheckBoxPersonaBebidas.Size = New System.Drawing.Size(180, 20)
        Me.CheckBoxPersonaBebidas.TabIndex = 100
        Me.CheckBoxPersonaBebidas.Text = "Hay personal de bebidas"
        Me.CheckBoxPersonaBebidas.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.LightSalmon
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(391, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(246, 37)
        Me.Button8.TabIndex = 99
        Me.Button8.Text = "Enviar comanda"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ButtonSalir)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(1158, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(155, 44)
        Me.Panel8.TabIndex = 98
        '
        'ButtonSalir
        '
        Me.ButtonSalir.BackColor = System.Drawing.Color.Gold
        Me.ButtonSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSalir.Location = New System.Drawing.Point(3, 4)
        Me.ButtonSalir.Name = "ButtonSalir"
        Me.ButtonSalir.Size = New System.Drawing.Size(149, 37)
        Me.ButtonSalir.TabIndex = 97
        Me.ButtonSalir.Text = "Salir"
        Me.ButtonSalir.UseVisualStyleBackColor = False
        '
        'Labelmenusel
        '
        Me.Labelmenusel.AutoSize = True
        Me.Labelmenusel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelmenusel.Location = New System.Drawing.Point(191, 3)
        Me.Labelmenusel.Name = "Labelmenusel"
        Me.Labelmenusel.Size = New System.Drawing.Size(83, 24)
        Me.Labelmenusel.TabIndex = 70
        Me.Labelmenusel.Text = "Ninguno"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 24)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Menú seleccionado:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1092, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "Mesa"
        '
        'LabelMesaV
        '
        Me.LabelMesaV.AutoSize = True
        Me.LabelMesaV.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMesaV.Location = New System.Drawing.Point(1154, 8)
        Me.LabelMesaV.Name = "LabelMesaV"
        Me.LabelMesaV.Size = New System.Drawing.Size(20, 24)
        Me.LabelMesaV.TabIndex = 80
        Me.LabelMesaV.Text = "0"
        '
        'Menus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1313, 661)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panelmprod2)
        Me.Controls.Add(Me.Panelmprod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Menus"
        Me.Text = "Menus"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panelmprod.ResumeLayout(False)
        Me.Panelmprod.PerformLayout()
        Me.Panelmprod2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.dgvDMenusPM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvDMenusM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panelmprod As Panel
    Friend WithEvents Panelmprod2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents FlpMenus As FlowLayoutPanel
    Friend WithEvents CheckBoxtodosmenus As CheckBox
    Friend WithEvents Labelmenusel As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents dgvDMenusPM As DataGridView
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents dgvDMenusM As DataGridView
    Friend WithEvents BtnMasM As Button
    Friend WithEvents BtnmenosM As Button
    Friend WithEvents BtnRestarProd As Button
    Friend WithEvents Panel8 As Panel
    Friend WithEvents ButtonSalir As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Imprimirsincobrartodo As Printing.PrintDocument
    Friend WithEvents PrintPostres As Printing.PrintDocument
    Friend WithEvents PrintPrimeros As Printing.PrintDocument
    Friend WithEvents PrintSegundos As Printing.PrintDocument
    Friend WithEvents PrintCompartir As Printing.PrintDocument
    Friend WithEvents PrintBebidas As Printing.PrintDocument
    Friend WithEvents CheckBoxPersonaBebidas As CheckBox
    Friend WithEvents LabelMesaV As Label
    Friend WithEvents Label2 As Label
End Class
