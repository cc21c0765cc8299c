<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NuevoProducto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NuevoProducto))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelBuscar = New System.Windows.Forms.Label()
        Me.TextBoxBuscar = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxcoste = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxprecio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxNombre = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxCategoria = New System.Windows.Forms.ComboBox()
        Me.CheckBoxuso = New System.Windows.Forms.CheckBox()
        Me.ButtonMof = New System.Windows.Forms.Button()
        Me.Buttonguardar = New System.Windows.Forms.Button()
        Me.Buttonactua = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Labelcpevento = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGridViewProductos = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridViewProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.LabelBuscar)
        Me.Panel1.Controls.Add(Me.TextBoxBuscar)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBoxcoste)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TextBoxprecio)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBoxNombre)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBoxCategoria)
        Me.Panel1.Controls.Add(Me.CheckBoxuso)
        Me.Panel1.Controls.Add(Me.ButtonMof)
        Me.Panel1.Controls.Add(Me.Buttonguardar)
        Me.Panel1.Controls.Add(Me.Buttonactua)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1158, 168)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.BackColor = System.Drawing.Color.Gold
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(984, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(155, 53)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "Salir"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LabelBuscar
        '
        Me.LabelBuscar.AutoSize = True
        Me.LabelBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelBuscar.ForeColor = System.Drawing.Color.White
        Me.LabelBuscar.Location = New System.Drawing.Point(700, 44)
        Me.LabelBuscar.Name = "LabelBuscar"
        Me.LabelBuscar.Size = New System.Drawing.Size(60, 17)
        Me.LabelBuscar.TabIndex = 30
        Me.LabelBuscar.Text = "Buscar"
        '
        'TextBoxBuscar
        '
        Me.TextBoxBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxBuscar.Location = New System.Drawing.Point(703, 65)
        Me.TextBoxBuscar.Name = "TextBoxBuscar"
        Me.TextBoxBuscar.Size = New System.Drawing.Size(200, 27)
        Me.TextBoxBuscar.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(14, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(314, 36)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Control de productos"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(723, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Coste"
        Me.Label3.Visible = False
        '
        'TextBoxcoste
        '
        Me.TextBoxcoste.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxcoste.Location = New System.Drawing.Point(709, 65)
        Me.TextBoxcoste.Name = "TextBoxcoste"
        Me.TextBoxcoste.Size = New System.Drawing.Size(68, 29)
        Me.TextBoxcoste.TabIndex = 28
        Me.TextBoxcoste.Text = "0"
        Me.TextBoxcoste.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(366, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 17)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "PVP"
        '
        'TextBoxprecio
        '
        Me.TextBoxprecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxprecio.Location = New System.Drawing.Point(348, 65)
        Me.TextBoxprecio.Name = "TextBoxprecio"
        Me.TextBoxprecio.Size = New System.Drawing.Size(68, 27)
        Me.TextBoxprecio.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(17, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Nombre producto"
        '
        'TextBoxNombre
        '
        Me.TextBoxNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.TextBoxNombre.Location = New System.Drawing.Point(20, 65)
        Me.TextBoxNombre.MaxLength = 40
        Me.TextBoxNombre.Name = "TextBoxNombre"
        Me.TextBoxNombre.Size = New System.Drawing.Size(322, 27)
        Me.TextBoxNombre.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(418, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 17)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Categoría"
        '
        'ComboBoxCategoria
        '
        Me.ComboBoxCategoria.DropDownHeight = 500
        Me.ComboBoxCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBoxCategoria.FormattingEnabled = True
        Me.ComboBoxCategoria.IntegralHeight = False
        Me.ComboBoxCategoria.ItemHeight = 20
        Me.ComboBoxCategoria.Location = New System.Drawing.Point(421, 64)
        Me.ComboBoxCategoria.Name = "ComboBoxCategoria"
        Me.ComboBoxCategoria.Size = New System.Drawing.Size(281, 28)
        Me.ComboBoxCategoria.TabIndex = 22
        Me.ComboBoxCategoria.Text = "Bebida"
        '
        'CheckBoxuso
        '
        Me.CheckBoxuso.AutoSize = True
        Me.CheckBoxuso.Checked = True
        Me.CheckBoxuso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxuso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxuso.ForeColor = System.Drawing.Color.White
        Me.CheckBoxuso.Location = New System.Drawing.Point(373, 117)
        Me.CheckBoxuso.Name = "CheckBoxuso"
        Me.CheckBoxuso.Size = New System.Drawing.Size(161, 21)
        Me.CheckBoxuso.TabIndex = 19
        Me.CheckBoxuso.Text = "Ver solo activados"
        Me.CheckBoxuso.UseVisualStyleBackColor = True
        '
        'ButtonMof
        '
        Me.ButtonMof.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonMof.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMof.Location = New System.Drawing.Point(567, 107)
        Me.ButtonMof.Name = "ButtonMof"
        Me.ButtonMof.Size = New System.Drawing.Size(136, 36)
        Me.ButtonMof.TabIndex = 18
        Me.ButtonMof.Text = "Modificar"
        Me.ButtonMof.UseVisualStyleBackColor = False
        '
        'Buttonguardar
        '
        Me.Buttonguardar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Buttonguardar.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonguardar.Location = New System.Drawing.Point(20, 107)
        Me.Buttonguardar.Name = "Buttonguardar"
        Me.Buttonguardar.Size = New System.Drawing.Size(136, 38)
        Me.Buttonguardar.TabIndex = 17
        Me.Buttonguardar.Text = "Añadir"
        Me.Buttonguardar.UseVisualStyleBackColor = False
        '
        'Buttonactua
        '
        Me.Buttonactua.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Buttonactua.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Buttonactua.Location = New System.Drawing.Point(206, 107)
        Me.Buttonactua.Name = "Buttonactua"
        Me.Buttonactua.Size = New System.Drawing.Size(136, 38)
        Me.Buttonactua.TabIndex = 16
        Me.Buttonactua.Text = "Refrescar"
        Me.Buttonactua.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Labelcpevento)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 638)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1158, 43)
        Me.Panel2.TabIndex = 1
        '
        'Labelcpevento
        '
        Me.Labelcpevento.AutoSize = True
        Me.Labelcpevento.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Labelcpevento.ForeColor = System.Drawing.Color.White
        Me.Labelcpevento.Location = New System.Drawing.Point(330, 6)
        Me.Labelcpevento.Name = "Labelcpevento"
        Me.Labelcpevento.Size = New System.Drawing.Size(114, 36)
        Me.Labelcpevento.TabIndex = 13
        Me.Labelcpevento.Text = "Evento"
        Me.Labelcpevento.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 168)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(20, 470)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1139, 168)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(19, 470)
        Me.Panel4.TabIndex = 3
        '
        'DataGridViewProductos
        '
        Me.DataGridViewProductos.AllowUserToAddRows = False
        Me.DataGridViewProductos.AllowUserToDeleteRows = False
        Me.DataGridViewProductos.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewProductos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewProductos.EnableHeadersVisualStyles = False
        Me.DataGridViewProductos.Location = New System.Drawing.Point(20, 168)
        Me.DataGridViewProductos.MultiSelect = False
        Me.DataGridViewProductos.Name = "DataGridViewProductos"
        Me.DataGridViewProductos.ReadOnly = True
        Me.DataGridViewProductos.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewProductos.RowTemplate.Height = 50
        Me.DataGridViewProductos.Size = New System.Drawing.Size(1119, 470)
        Me.DataGridViewProductos.TabIndex = 4
        '
        'NuevoProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1158, 681)
        Me.Controls.Add(Me.DataGridViewProductos)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NuevoProducto"
        Me.Text = "Control de productos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridViewProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents DataGridViewProductos As DataGridView
    Friend WithEvents ButtonMof As Button
    Friend WithEvents Buttonguardar As Button
    Friend WithEvents Buttonactua As Button
    Friend WithEvents CheckBoxuso As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBoxCategoria As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxcoste As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxprecio As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxNombre As TextBox
    Friend WithEvents Labelcpevento As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents LabelBuscar As Label
    Friend WithEvents TextBoxBuscar As TextBox
End Class
