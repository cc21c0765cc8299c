<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPagos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlPagos))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6totalesvpa = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Buttoncuabuscarp = New System.Windows.Forms.Button()
        Me.ComboBoxañop = New System.Windows.Forms.ComboBox()
        Me.ComboBoxmesp = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Labelcoeventop = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridVipagos = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridVipagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label6totalesvpa)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Buttoncuabuscarp)
        Me.Panel1.Controls.Add(Me.ComboBoxañop)
        Me.Panel1.Controls.Add(Me.ComboBoxmesp)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(904, 100)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Courgette", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(789, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 39)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Salir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6totalesvpa
        '
        Me.Label6totalesvpa.AutoSize = True
        Me.Label6totalesvpa.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6totalesvpa.ForeColor = System.Drawing.Color.White
        Me.Label6totalesvpa.Location = New System.Drawing.Point(567, 64)
        Me.Label6totalesvpa.Name = "Label6totalesvpa"
        Me.Label6totalesvpa.Size = New System.Drawing.Size(18, 18)
        Me.Label6totalesvpa.TabIndex = 32
        Me.Label6totalesvpa.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(193, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 18)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Año"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(20, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 18)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Mes"
        '
        'Buttoncuabuscarp
        '
        Me.Buttoncuabuscarp.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttoncuabuscarp.Location = New System.Drawing.Point(312, 30)
        Me.Buttoncuabuscarp.Name = "Buttoncuabuscarp"
        Me.Buttoncuabuscarp.Size = New System.Drawing.Size(110, 52)
        Me.Buttoncuabuscarp.TabIndex = 29
        Me.Buttoncuabuscarp.Text = "BUSCAR"
        Me.Buttoncuabuscarp.UseVisualStyleBackColor = True
        '
        'ComboBoxañop
        '
        Me.ComboBoxañop.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBoxañop.FormattingEnabled = True
        Me.ComboBoxañop.Location = New System.Drawing.Point(196, 41)
        Me.ComboBoxañop.Name = "ComboBoxañop"
        Me.ComboBoxañop.Size = New System.Drawing.Size(94, 32)
        Me.ComboBoxañop.TabIndex = 28
        '
        'ComboBoxmesp
        '
        Me.ComboBoxmesp.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBoxmesp.FormattingEnabled = True
        Me.ComboBoxmesp.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.ComboBoxmesp.Location = New System.Drawing.Point(23, 41)
        Me.ComboBoxmesp.Name = "ComboBoxmesp"
        Me.ComboBoxmesp.Size = New System.Drawing.Size(167, 32)
        Me.ComboBoxmesp.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 100)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 447)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(894, 100)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 447)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Labelcoeventop)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(10, 507)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(884, 40)
        Me.Panel4.TabIndex = 3
        '
        'Labelcoeventop
        '
        Me.Labelcoeventop.AutoSize = True
        Me.Labelcoeventop.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Labelcoeventop.ForeColor = System.Drawing.Color.White
        Me.Labelcoeventop.Location = New System.Drawing.Point(275, 9)
        Me.Labelcoeventop.Name = "Labelcoeventop"
        Me.Labelcoeventop.Size = New System.Drawing.Size(93, 27)
        Me.Labelcoeventop.TabIndex = 32
        Me.Labelcoeventop.Text = "EVENTO"
        Me.Labelcoeventop.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(6, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(221, 27)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "CONTROL DE PAGOS"
        '
        'DataGridVipagos
        '
        Me.DataGridVipagos.AllowUserToAddRows = False
        Me.DataGridVipagos.AllowUserToDeleteRows = False
        Me.DataGridVipagos.BackgroundColor = System.Drawing.Color.White
        Me.DataGridVipagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridVipagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridVipagos.EnableHeadersVisualStyles = False
        Me.DataGridVipagos.Location = New System.Drawing.Point(10, 100)
        Me.DataGridVipagos.Name = "DataGridVipagos"
        Me.DataGridVipagos.ReadOnly = True
        Me.DataGridVipagos.Size = New System.Drawing.Size(884, 407)
        Me.DataGridVipagos.TabIndex = 11
        '
        'ControlPagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(904, 547)
        Me.Controls.Add(Me.DataGridVipagos)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ControlPagos"
        Me.Text = "Control Pagos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DataGridVipagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Buttoncuabuscarp As Button
    Friend WithEvents ComboBoxañop As ComboBox
    Friend WithEvents ComboBoxmesp As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Labelcoeventop As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents DataGridVipagos As DataGridView
    Friend WithEvents Label6totalesvpa As Label
    Friend WithEvents Button1 As Button
End Class
