<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DiseñarMenus
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(
            ByVal disposing As Boolean)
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
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiseñarMenus))
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.dgvDMenus = New System.Windows.Forms.DataGridView()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.LabelMenuselec = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.TextBoxNuevoMenu = New System.Windows.Forms.TextBox()
    Me.BtnAñadirMenu = New System.Windows.Forms.Button()
    Me.Panel7 = New System.Windows.Forms.Panel()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.DataGridCompM = New System.Windows.Forms.DataGridView()
    Me.Panel5 = New System.Windows.Forms.Panel()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Panel6 = New System.Windows.Forms.Panel()
    Me.DataGridCompAña = New System.Windows.Forms.DataGridView()
    Me.Panel9 = New System.Windows.Forms.Panel()
    Me.ButtonElimCompMenu = New System.Windows.Forms.Button()
    Me.Panel8 = New System.Windows.Forms.Panel()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.TextBoxsupPri = New System.Windows.Forms.TextBox()
    Me.TextBoxSupSeg = New System.Windows.Forms.TextBox()
    Me.TextBoxPrecioMenu = New System.Windows.Forms.TextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.CheckBoxMUSO = New System.Windows.Forms.CheckBox()
    Me.ButtonGuardarMenu = New System.Windows.Forms.Button()
    Me.ButtonElimMenu = New System.Windows.Forms.Button()
    Me.ButtonSalir = New System.Windows.Forms.Button()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Panel10 = New System.Windows.Forms.Panel()
    Me.CheckBoxtpmgrup = New System.Windows.Forms.CheckBox()
    Me.CheckBoxtpminf = New System.Windows.Forms.CheckBox()
    Me.CheckBoxtpmdia = New System.Windows.Forms.CheckBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.TextBoxnmprecio = New System.Windows.Forms.TextBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.TextBoxnmsupseg = New System.Windows.Forms.TextBox()
    Me.TextBoxnmsuppri = New System.Windows.Forms.TextBox()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.CheckBoxmenesp = New System.Windows.Forms.CheckBox()
    Me.Panel1.SuspendLayout()
    CType(Me.dgvDMenus, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel3.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.Panel4.SuspendLayout()
    CType(Me.DataGridCompM, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel5.SuspendLayout()
    Me.Panel6.SuspendLayout()
    CType(Me.DataGridCompAña, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel9.SuspendLayout()
    Me.Panel8.SuspendLayout()
    Me.Panel10.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.SandyBrown
    Me.Panel1.Controls.Add(Me.dgvDMenus)
    Me.Panel1.Controls.Add(Me.Panel3)
    Me.Panel1.Controls.Add(Me.Panel2)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(354, 661)
    Me.Panel1.TabIndex = 0
    '
    'dgvDMenus
    '
    Me.dgvDMenus.AllowUserToAddRows = False
    Me.dgvDMenus.AllowUserToDeleteRows = False
    Me.dgvDMenus.BackgroundColor = System.Drawing.Color.White
    Me.dgvDMenus.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.dgvDMenus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.dgvDMenus.DefaultCellStyle = DataGridViewCellStyle1
    Me.dgvDMenus.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dgvDMenus.GridColor = System.Drawing.Color.White
    Me.dgvDMenus.Location = New System.Drawing.Point(0, 38)
    Me.dgvDMenus.MultiSelect = False
    Me.dgvDMenus.Name = "dgvDMenus"
    Me.dgvDMenus.ReadOnly = True
    Me.dgvDMenus.RowHeadersWidth = 25
    Me.dgvDMenus.Size = New System.Drawing.Size(354, 553)
    Me.dgvDMenus.TabIndex = 61
    '
    'Panel3
    '
    Me.Panel3.BackColor = System.Drawing.Color.LightGray
    Me.Panel3.Controls.Add(Me.Label1)
    Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel3.Location = New System.Drawing.Point(0, 0)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(354, 38)
    Me.Panel3.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 9)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(132, 24)
    Me.Label1.TabIndex = 68
    Me.Label1.Text = "Listado menús"
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.LightGray
    Me.Panel2.Controls.Add(Me.LabelMenuselec)
    Me.Panel2.Controls.Add(Me.Label8)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel2.Location = New System.Drawing.Point(0, 591)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(354, 70)
    Me.Panel2.TabIndex = 0
    '
    'LabelMenuselec
    '
    Me.LabelMenuselec.AutoSize = True
    Me.LabelMenuselec.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelMenuselec.Location = New System.Drawing.Point(12, 38)
    Me.LabelMenuselec.Name = "LabelMenuselec"
    Me.LabelMenuselec.Size = New System.Drawing.Size(75, 20)
    Me.LabelMenuselec.TabIndex = 79
    Me.LabelMenuselec.Text = "Ninguno"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.Location = New System.Drawing.Point(12, 8)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(146, 20)
    Me.Label8.TabIndex = 78
    Me.Label8.Text = "Menú seleccionado"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(3, 4)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(120, 24)
    Me.Label3.TabIndex = 67
    Me.Label3.Text = "Nuevo menú"
    '
    'TextBoxNuevoMenu
    '
    Me.TextBoxNuevoMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.TextBoxNuevoMenu.Location = New System.Drawing.Point(7, 35)
    Me.TextBoxNuevoMenu.Name = "TextBoxNuevoMenu"
    Me.TextBoxNuevoMenu.Size = New System.Drawing.Size(235, 26)
    Me.TextBoxNuevoMenu.TabIndex = 66
    '
    'BtnAñadirMenu
    '
    Me.BtnAñadirMenu.BackColor = System.Drawing.Color.SkyBlue
    Me.BtnAñadirMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnAñadirMenu.Location = New System.Drawing.Point(8, 308)
    Me.BtnAñadirMenu.Name = "BtnAñadirMenu"
    Me.BtnAñadirMenu.Size = New System.Drawing.Size(235, 37)
    Me.BtnAñadirMenu.TabIndex = 65
    Me.BtnAñadirMenu.Text = "Añadir menú"
    Me.BtnAñadirMenu.UseVisualStyleBackColor = False
    '
    'Panel7
    '
    Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
    Me.Panel7.Location = New System.Drawing.Point(354, 0)
    Me.Panel7.Name = "Panel7"
    Me.Panel7.Size = New System.Drawing.Size(21, 661)
    Me.Panel7.TabIndex = 2
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.LightGray
    Me.Panel4.Controls.Add(Me.DataGridCompM)
    Me.Panel4.Controls.Add(Me.Panel5)
    Me.Panel4.Controls.Add(Me.Panel6)
    Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
    Me.Panel4.Location = New System.Drawing.Point(375, 0)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(290, 661)
    Me.Panel4.TabIndex = 3
    '
    'DataGridCompM
    '
    Me.DataGridCompM.AllowUserToAddRows = False
    Me.DataGridCompM.AllowUserToDeleteRows = False
    Me.DataGridCompM.BackgroundColor = System.Drawing.Color.White
    Me.DataGridCompM.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DataGridCompM.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
    Me.DataGridCompM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridCompM.DefaultCellStyle = DataGridViewCellStyle2
    Me.DataGridCompM.Dock = System.Windows.Forms.DockStyle.Fill
    Me.DataGridCompM.Location = New System.Drawing.Point(0, 38)
    Me.DataGridCompM.Name = "DataGridCompM"
    Me.DataGridCompM.ReadOnly = True
    Me.DataGridCompM.RowHeadersWidth = 25
    Me.DataGridCompM.Size = New System.Drawing.Size(290, 238)
    Me.DataGridCompM.TabIndex = 61
    '
    'Panel5
    '
    Me.Panel5.BackColor = System.Drawing.Color.LightGray
    Me.Panel5.Controls.Add(Me.Label2)
    Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel5.Location = New System.Drawing.Point(0, 0)
    Me.Panel5.Name = "Panel5"
    Me.Panel5.Size = New System.Drawing.Size(290, 38)
    Me.Panel5.TabIndex = 1
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(8, 9)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(214, 24)
    Me.Label2.TabIndex = 68
    Me.Label2.Text = "Componentes del menú"
    '
    'Panel6
    '
    Me.Panel6.BackColor = System.Drawing.Color.LightGray
    Me.Panel6.Controls.Add(Me.DataGridCompAña)
    Me.Panel6.Controls.Add(Me.Panel9)
    Me.Panel6.Controls.Add(Me.Panel8)
    Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel6.Location = New System.Drawing.Point(0, 276)
    Me.Panel6.Name = "Panel6"
    Me.Panel6.Size = New System.Drawing.Size(290, 385)
    Me.Panel6.TabIndex = 0
    '
    'DataGridCompAña
    '
    Me.DataGridCompAña.AllowUserToAddRows = False
    Me.DataGridCompAña.AllowUserToDeleteRows = False
    Me.DataGridCompAña.BackgroundColor = System.Drawing.Color.White
    Me.DataGridCompAña.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DataGridCompAña.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
    Me.DataGridCompAña.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridCompAña.DefaultCellStyle = DataGridViewCellStyle3
    Me.DataGridCompAña.Dock = System.Windows.Forms.DockStyle.Fill
    Me.DataGridCompAña.GridColor = System.Drawing.Color.White
    Me.DataGridCompAña.Location = New System.Drawing.Point(0, 74)
    Me.DataGridCompAña.Name = "DataGridCompAña"
    Me.DataGridCompAña.ReadOnly = True
    Me.DataGridCompAña.RowHeadersWidth = 25
    Me.DataGridCompAña.Size = New System.Drawing.Size(290, 250)
    Me.DataGridCompAña.TabIndex = 70
    '
    'Panel9
    '
    Me.Panel9.Controls.Add(Me.ButtonElimCompMenu)
    Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel9.Location = New System.Drawing.Point(0, 324)
    Me.Panel9.Name = "Panel9"
    Me.Panel9.Size = New System.Drawing.Size(290, 61)
    Me.Panel9.TabIndex = 69
    '
    'ButtonElimCompMenu
    '
    Me.ButtonElimCompMenu.BackColor = System.Drawing.Color.OrangeRed
    Me.ButtonElimCompMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ButtonElimCompMenu.Location = New System.Drawing.Point(12, 12)
    Me.ButtonElimCompMenu.Name = "ButtonElimCompMenu"
    Me.ButtonElimCompMenu.Size = New System.Drawing.Size(235, 37)
    Me.ButtonElimCompMenu.TabIndex = 65
    Me.ButtonElimCompMenu.Text = "Eliminar componente menú"
    Me.ButtonElimCompMenu.UseVisualStyleBackColor = False
    '
    'Panel8
    '
    Me.Panel8.Controls.Add(Me.Button1)
    Me.Panel8.Controls.Add(Me.Label4)
    Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel8.Location = New System.Drawing.Point(0, 0)
    Me.Panel8.Name = "Panel8"
    Me.Panel8.Size = New System.Drawing.Size(290, 74)
    Me.Panel8.TabIndex = 68
    '
    'Button1
    '
    Me.Button1.BackColor = System.Drawing.Color.SkyBlue
    Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button1.Location = New System.Drawing.Point(12, 3)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(235, 37)
    Me.Button1.TabIndex = 68
    Me.Button1.Text = "Añadir componente"
    Me.Button1.UseVisualStyleBackColor = False
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(8, 51)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(238, 20)
    Me.Label4.TabIndex = 67
    Me.Label4.Text = "Componentes añadidos al menú"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(685, 10)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(173, 20)
    Me.Label5.TabIndex = 68
    Me.Label5.Text = "Suplemento 2 primeros"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(685, 43)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(182, 20)
    Me.Label6.TabIndex = 69
    Me.Label6.Text = "Suplemento 2 segundos"
    '
    'TextBoxsupPri
    '
    Me.TextBoxsupPri.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.TextBoxsupPri.Location = New System.Drawing.Point(873, 7)
    Me.TextBoxsupPri.Name = "TextBoxsupPri"
    Me.TextBoxsupPri.Size = New System.Drawing.Size(52, 26)
    Me.TextBoxsupPri.TabIndex = 70
    Me.TextBoxsupPri.Text = "0"
    Me.TextBoxsupPri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'TextBoxSupSeg
    '
    Me.TextBoxSupSeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.TextBoxSupSeg.Location = New System.Drawing.Point(873, 40)
    Me.TextBoxSupSeg.Name = "TextBoxSupSeg"
    Me.TextBoxSupSeg.Size = New System.Drawing.Size(52, 26)
    Me.TextBoxSupSeg.TabIndex = 71
    Me.TextBoxSupSeg.Text = "0"
    Me.TextBoxSupSeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'TextBoxPrecioMenu
    '
    Me.TextBoxPrecioMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.TextBoxPrecioMenu.Location = New System.Drawing.Point(864, 72)
    Me.TextBoxPrecioMenu.Name = "TextBoxPrecioMenu"
    Me.TextBoxPrecioMenu.Size = New System.Drawing.Size(61, 26)
    Me.TextBoxPrecioMenu.TabIndex = 73
    Me.TextBoxPrecioMenu.Text = "0"
    Me.TextBoxPrecioMenu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(685, 75)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(97, 20)
    Me.Label7.TabIndex = 72
    Me.Label7.Text = "Precio menú"
    '
    'CheckBoxMUSO
    '
    Me.CheckBoxMUSO.AutoSize = True
    Me.CheckBoxMUSO.Checked = True
    Me.CheckBoxMUSO.CheckState = System.Windows.Forms.CheckState.Checked
    Me.CheckBoxMUSO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.CheckBoxMUSO.Location = New System.Drawing.Point(689, 110)
    Me.CheckBoxMUSO.Name = "CheckBoxMUSO"
    Me.CheckBoxMUSO.Size = New System.Drawing.Size(120, 24)
    Me.CheckBoxMUSO.TabIndex = 74
    Me.CheckBoxMUSO.Text = "Menú en uso"
    Me.CheckBoxMUSO.UseVisualStyleBackColor = True
    '
    'ButtonGuardarMenu
    '
    Me.ButtonGuardarMenu.BackColor = System.Drawing.Color.SkyBlue
    Me.ButtonGuardarMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ButtonGuardarMenu.Location = New System.Drawing.Point(689, 149)
    Me.ButtonGuardarMenu.Name = "ButtonGuardarMenu"
    Me.ButtonGuardarMenu.Size = New System.Drawing.Size(235, 37)
    Me.ButtonGuardarMenu.TabIndex = 75
    Me.ButtonGuardarMenu.Text = "Guardar cambios menú"
    Me.ButtonGuardarMenu.UseVisualStyleBackColor = False
    '
    'ButtonElimMenu
    '
    Me.ButtonElimMenu.BackColor = System.Drawing.Color.OrangeRed
    Me.ButtonElimMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ButtonElimMenu.Location = New System.Drawing.Point(689, 192)
    Me.ButtonElimMenu.Name = "ButtonElimMenu"
    Me.ButtonElimMenu.Size = New System.Drawing.Size(235, 37)
    Me.ButtonElimMenu.TabIndex = 76
    Me.ButtonElimMenu.Text = "Eliminar menú"
    Me.ButtonElimMenu.UseVisualStyleBackColor = False
    '
    'ButtonSalir
    '
    Me.ButtonSalir.BackColor = System.Drawing.Color.Gold
    Me.ButtonSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ButtonSalir.Location = New System.Drawing.Point(684, 612)
    Me.ButtonSalir.Name = "ButtonSalir"
    Me.ButtonSalir.Size = New System.Drawing.Size(236, 37)
    Me.ButtonSalir.TabIndex = 77
    Me.ButtonSalir.Text = "Salir"
    Me.ButtonSalir.UseVisualStyleBackColor = False
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.Location = New System.Drawing.Point(927, 10)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(18, 20)
    Me.Label9.TabIndex = 80
    Me.Label9.Text = "€"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.Location = New System.Drawing.Point(927, 43)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(18, 20)
    Me.Label10.TabIndex = 81
    Me.Label10.Text = "€"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.Location = New System.Drawing.Point(927, 75)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(18, 20)
    Me.Label11.TabIndex = 82
    Me.Label11.Text = "€"
    '
    'Panel10
    '
    Me.Panel10.BackColor = System.Drawing.Color.Silver
    Me.Panel10.Controls.Add(Me.CheckBoxmenesp)
    Me.Panel10.Controls.Add(Me.CheckBoxtpmgrup)
    Me.Panel10.Controls.Add(Me.CheckBoxtpminf)
    Me.Panel10.Controls.Add(Me.CheckBoxtpmdia)
    Me.Panel10.Controls.Add(Me.Label12)
    Me.Panel10.Controls.Add(Me.Label13)
    Me.Panel10.Controls.Add(Me.Label14)
    Me.Panel10.Controls.Add(Me.TextBoxnmprecio)
    Me.Panel10.Controls.Add(Me.Label15)
    Me.Panel10.Controls.Add(Me.TextBoxnmsupseg)
    Me.Panel10.Controls.Add(Me.TextBoxnmsuppri)
    Me.Panel10.Controls.Add(Me.Label16)
    Me.Panel10.Controls.Add(Me.Label17)
    Me.Panel10.Controls.Add(Me.Label3)
    Me.Panel10.Controls.Add(Me.BtnAñadirMenu)
    Me.Panel10.Controls.Add(Me.TextBoxNuevoMenu)
    Me.Panel10.Location = New System.Drawing.Point(677, 235)
    Me.Panel10.Name = "Panel10"
    Me.Panel10.Size = New System.Drawing.Size(268, 365)
    Me.Panel10.TabIndex = 83
    '
    'CheckBoxtpmgrup
    '
    Me.CheckBoxtpmgrup.AutoSize = True
    Me.CheckBoxtpmgrup.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.CheckBoxtpmgrup.Location = New System.Drawing.Point(12, 250)
    Me.CheckBoxtpmgrup.Name = "CheckBoxtpmgrup"
    Me.CheckBoxtpmgrup.Size = New System.Drawing.Size(135, 24)
    Me.CheckBoxtpmgrup.TabIndex = 95
    Me.CheckBoxtpmgrup.Text = "Menú de grupo"
    Me.CheckBoxtpmgrup.UseVisualStyleBackColor = True
    '
    'CheckBoxtpminf
    '
    Me.CheckBoxtpminf.AutoSize = True
    Me.CheckBoxtpminf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.CheckBoxtpminf.Location = New System.Drawing.Point(12, 223)
    Me.CheckBoxtpminf.Name = "CheckBoxtpminf"
    Me.CheckBoxtpminf.Size = New System.Drawing.Size(118, 24)
    Me.CheckBoxtpminf.TabIndex = 94
    Me.CheckBoxtpminf.Text = "Menú infantil"
    Me.CheckBoxtpminf.UseVisualStyleBackColor = True
    '
    'CheckBoxtpmdia
    '
    Me.CheckBoxtpmdia.AutoSize = True
    Me.CheckBoxtpmdia.Checked = True
    Me.CheckBoxtpmdia.CheckState = System.Windows.Forms.CheckState.Checked
    Me.CheckBoxtpmdia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.CheckBoxtpmdia.Location = New System.Drawing.Point(12, 196)
    Me.CheckBoxtpmdia.Name = "CheckBoxtpmdia"
    Me.CheckBoxtpmdia.Size = New System.Drawing.Size(110, 24)
    Me.CheckBoxtpmdia.TabIndex = 93
    Me.CheckBoxtpmdia.Text = "Menú diario"
    Me.CheckBoxtpmdia.UseVisualStyleBackColor = True
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.Location = New System.Drawing.Point(245, 151)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(18, 20)
    Me.Label12.TabIndex = 92
    Me.Label12.Text = "€"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.Location = New System.Drawing.Point(245, 115)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(18, 20)
    Me.Label13.TabIndex = 91
    Me.Label13.Text = "€"
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.Location = New System.Drawing.Point(245, 85)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(18, 20)
    Me.Label14.TabIndex = 90
    Me.Label14.Text = "€"
    '
    'TextBoxnmprecio
    '
    Me.TextBoxnmprecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.TextBoxnmprecio.Location = New System.Drawing.Point(181, 148)
    Me.TextBoxnmprecio.Name = "TextBoxnmprecio"
    Me.TextBoxnmprecio.Size = New System.Drawing.Size(61, 26)
    Me.TextBoxnmprecio.TabIndex = 88
    Me.TextBoxnmprecio.Text = "0"
    Me.TextBoxnmprecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.Location = New System.Drawing.Point(3, 151)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(97, 20)
    Me.Label15.TabIndex = 87
    Me.Label15.Text = "Precio menú"
    '
    'TextBoxnmsupseg
    '
    Me.TextBoxnmsupseg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.TextBoxnmsupseg.Location = New System.Drawing.Point(191, 112)
    Me.TextBoxnmsupseg.Name = "TextBoxnmsupseg"
    Me.TextBoxnmsupseg.Size = New System.Drawing.Size(52, 26)
    Me.TextBoxnmsupseg.TabIndex = 86
    Me.TextBoxnmsupseg.Text = "0"
    Me.TextBoxnmsupseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'TextBoxnmsuppri
    '
    Me.TextBoxnmsuppri.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.TextBoxnmsuppri.Location = New System.Drawing.Point(191, 82)
    Me.TextBoxnmsuppri.Name = "TextBoxnmsuppri"
    Me.TextBoxnmsuppri.Size = New System.Drawing.Size(52, 26)
    Me.TextBoxnmsuppri.TabIndex = 85
    Me.TextBoxnmsuppri.Text = "0"
    Me.TextBoxnmsuppri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.Location = New System.Drawing.Point(3, 115)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(182, 20)
    Me.Label16.TabIndex = 84
    Me.Label16.Text = "Suplemento 2 segundos"
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.Location = New System.Drawing.Point(3, 85)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(173, 20)
    Me.Label17.TabIndex = 83
    Me.Label17.Text = "Suplemento 2 primeros"
    '
    'CheckBoxmenesp
    '
    Me.CheckBoxmenesp.AutoSize = True
    Me.CheckBoxmenesp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
    Me.CheckBoxmenesp.Location = New System.Drawing.Point(12, 277)
    Me.CheckBoxmenesp.Name = "CheckBoxmenesp"
    Me.CheckBoxmenesp.Size = New System.Drawing.Size(130, 24)
    Me.CheckBoxmenesp.TabIndex = 96
    Me.CheckBoxmenesp.Text = "Menú especial"
    Me.CheckBoxmenesp.UseVisualStyleBackColor = True
    '
    'DiseñarMenus
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightGray
    Me.ClientSize = New System.Drawing.Size(948, 661)
    Me.Controls.Add(Me.Panel10)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.ButtonSalir)
    Me.Controls.Add(Me.ButtonElimMenu)
    Me.Controls.Add(Me.ButtonGuardarMenu)
    Me.Controls.Add(Me.CheckBoxMUSO)
    Me.Controls.Add(Me.TextBoxPrecioMenu)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.TextBoxSupSeg)
    Me.Controls.Add(Me.TextBoxsupPri)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Panel4)
    Me.Controls.Add(Me.Panel7)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "DiseñarMenus"
    Me.Text = "Diseñar Menus"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    Me.Panel1.ResumeLayout(False)
    CType(Me.dgvDMenus, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.Panel4.ResumeLayout(False)
    CType(Me.DataGridCompM, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel5.ResumeLayout(False)
    Me.Panel5.PerformLayout()
    Me.Panel6.ResumeLayout(False)
    CType(Me.DataGridCompAña, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel9.ResumeLayout(False)
    Me.Panel8.ResumeLayout(False)
    Me.Panel8.PerformLayout()
    Me.Panel10.ResumeLayout(False)
    Me.Panel10.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxNuevoMenu As System.Windows.Forms.TextBox
    Friend WithEvents BtnAñadirMenu As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvDMenus As System.Windows.Forms.DataGridView
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGridCompM As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents DataGridCompAña As System.Windows.Forms.DataGridView
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents ButtonElimCompMenu As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxsupPri As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSupSeg As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPrecioMenu As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxMUSO As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonGuardarMenu As System.Windows.Forms.Button
    Friend WithEvents ButtonElimMenu As System.Windows.Forms.Button
    Friend WithEvents ButtonSalir As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuselec As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBoxnmprecio As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBoxnmsupseg As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxnmsuppri As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxtpmgrup As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxtpminf As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxtpmdia As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxmenesp As System.Windows.Forms.CheckBox
End Class
