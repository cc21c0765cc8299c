<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TicketsMal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TicketsMal))
        Me.DataGridViewconven = New System.Windows.Forms.DataGridView()
        Me.Labelcoevento = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CheckBoxcategoria = New System.Windows.Forms.CheckBox()
        Me.CheckBoxtrabajador = New System.Windows.Forms.CheckBox()
        Me.CheckBoxpago = New System.Windows.Forms.CheckBox()
        Me.CheckBoxproducto = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDinero = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCantidades = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ComboBoxaño = New System.Windows.Forms.ComboBox()
        Me.ComboBoxmes = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Buttoncuabuscar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6totalesvp = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBoxsincob = New System.Windows.Forms.CheckBox()
        Me.CheckBoxcancel = New System.Windows.Forms.CheckBox()
        Me.CheckBoxinita = New System.Windows.Forms.CheckBox()
        CType(Me.DataGridViewconven, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewconven
        '
        Me.DataGridViewconven.AllowUserToAddRows = False
        Me.DataGridViewconven.AllowUserToDeleteRows = False
        Me.DataGridViewconven.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewconven.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewconven.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewconven.EnableHeadersVisualStyles = False
        Me.DataGridViewconven.Location = New System.Drawing.Point(22, 149)
        Me.DataGridViewconven.Name = "DataGridViewconven"
        Me.DataGridViewconven.ReadOnly = True
        Me.DataGridViewconven.Size = New System.Drawing.Size(1465, 528)
        Me.DataGridViewconven.TabIndex = 10
        '
        'Labelcoevento
        '
        Me.Labelcoevento.AutoSize = True
        Me.Labelcoevento.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Labelcoevento.ForeColor = System.Drawing.Color.White
        Me.Labelcoevento.Location = New System.Drawing.Point(291, 3)
        Me.Labelcoevento.Name = "Labelcoevento"
        Me.Labelcoevento.Size = New System.Drawing.Size(93, 27)
        Me.Labelcoevento.TabIndex = 30
        Me.Labelcoevento.Text = "EVENTO"
        Me.Labelcoevento.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Firebrick
        Me.Panel3.Controls.Add(Me.Labelcoevento)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(22, 677)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1465, 34)
        Me.Panel3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(-5, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(290, 27)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "CONTROL DE TICKETS MAL"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Firebrick
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1487, 149)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(23, 562)
        Me.Panel4.TabIndex = 8
        '
        'CheckBoxcategoria
        '
        Me.CheckBoxcategoria.AutoSize = True
        Me.CheckBoxcategoria.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxcategoria.ForeColor = System.Drawing.Color.White
        Me.CheckBoxcategoria.Location = New System.Drawing.Point(220, 85)
        Me.CheckBoxcategoria.Name = "CheckBoxcategoria"
        Me.CheckBoxcategoria.Size = New System.Drawing.Size(188, 22)
        Me.CheckBoxcategoria.TabIndex = 34
        Me.CheckBoxcategoria.Text = "Agrupar por categoría"
        Me.CheckBoxcategoria.UseVisualStyleBackColor = True
        '
        'CheckBoxtrabajador
        '
        Me.CheckBoxtrabajador.AutoSize = True
        Me.CheckBoxtrabajador.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxtrabajador.ForeColor = System.Drawing.Color.White
        Me.CheckBoxtrabajador.Location = New System.Drawing.Point(6, 85)
        Me.CheckBoxtrabajador.Name = "CheckBoxtrabajador"
        Me.CheckBoxtrabajador.Size = New System.Drawing.Size(197, 22)
        Me.CheckBoxtrabajador.TabIndex = 33
        Me.CheckBoxtrabajador.Text = "Agrupar por trabajador"
        Me.CheckBoxtrabajador.UseVisualStyleBackColor = True
        '
        'CheckBoxpago
        '
        Me.CheckBoxpago.AutoSize = True
        Me.CheckBoxpago.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxpago.ForeColor = System.Drawing.Color.White
        Me.CheckBoxpago.Location = New System.Drawing.Point(220, 57)
        Me.CheckBoxpago.Name = "CheckBoxpago"
        Me.CheckBoxpago.Size = New System.Drawing.Size(231, 22)
        Me.CheckBoxpago.TabIndex = 32
        Me.CheckBoxpago.Text = "Agrupar por formas de pago"
        Me.CheckBoxpago.UseVisualStyleBackColor = True
        '
        'CheckBoxproducto
        '
        Me.CheckBoxproducto.AutoSize = True
        Me.CheckBoxproducto.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxproducto.ForeColor = System.Drawing.Color.White
        Me.CheckBoxproducto.Location = New System.Drawing.Point(6, 57)
        Me.CheckBoxproducto.Name = "CheckBoxproducto"
        Me.CheckBoxproducto.Size = New System.Drawing.Size(184, 22)
        Me.CheckBoxproducto.TabIndex = 31
        Me.CheckBoxproducto.Text = "Agrupar por Producto"
        Me.CheckBoxproducto.UseVisualStyleBackColor = True
        '
        'CheckBoxDinero
        '
        Me.CheckBoxDinero.AutoSize = True
        Me.CheckBoxDinero.Checked = True
        Me.CheckBoxDinero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDinero.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxDinero.ForeColor = System.Drawing.Color.White
        Me.CheckBoxDinero.Location = New System.Drawing.Point(180, 29)
        Me.CheckBoxDinero.Name = "CheckBoxDinero"
        Me.CheckBoxDinero.Size = New System.Drawing.Size(124, 22)
        Me.CheckBoxDinero.TabIndex = 30
        Me.CheckBoxDinero.Text = "Ver en dinero"
        Me.CheckBoxDinero.UseVisualStyleBackColor = True
        '
        'CheckBoxCantidades
        '
        Me.CheckBoxCantidades.AutoSize = True
        Me.CheckBoxCantidades.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxCantidades.ForeColor = System.Drawing.Color.White
        Me.CheckBoxCantidades.Location = New System.Drawing.Point(6, 29)
        Me.CheckBoxCantidades.Name = "CheckBoxCantidades"
        Me.CheckBoxCantidades.Size = New System.Drawing.Size(135, 22)
        Me.CheckBoxCantidades.TabIndex = 29
        Me.CheckBoxCantidades.Text = "Ver cantidades"
        Me.CheckBoxCantidades.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Firebrick
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 149)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(22, 562)
        Me.Panel2.TabIndex = 7
        '
        'ComboBoxaño
        '
        Me.ComboBoxaño.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBoxaño.FormattingEnabled = True
        Me.ComboBoxaño.Location = New System.Drawing.Point(195, 30)
        Me.ComboBoxaño.Name = "ComboBoxaño"
        Me.ComboBoxaño.Size = New System.Drawing.Size(94, 32)
        Me.ComboBoxaño.TabIndex = 1
        '
        'ComboBoxmes
        '
        Me.ComboBoxmes.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ComboBoxmes.FormattingEnabled = True
        Me.ComboBoxmes.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.ComboBoxmes.Location = New System.Drawing.Point(22, 30)
        Me.ComboBoxmes.Name = "ComboBoxmes"
        Me.ComboBoxmes.Size = New System.Drawing.Size(167, 32)
        Me.ComboBoxmes.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courgette", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 27)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Que ver"
        '
        'Buttoncuabuscar
        '
        Me.Buttoncuabuscar.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.Buttoncuabuscar.Location = New System.Drawing.Point(311, 19)
        Me.Buttoncuabuscar.Name = "Buttoncuabuscar"
        Me.Buttoncuabuscar.Size = New System.Drawing.Size(110, 52)
        Me.Buttoncuabuscar.TabIndex = 26
        Me.Buttoncuabuscar.Text = "BUSCAR"
        Me.Buttoncuabuscar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(192, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 18)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Año"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Courgette", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(790, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 39)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Salir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6totalesvp
        '
        Me.Label6totalesvp.AutoSize = True
        Me.Label6totalesvp.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6totalesvp.ForeColor = System.Drawing.Color.White
        Me.Label6totalesvp.Location = New System.Drawing.Point(724, 117)
        Me.Label6totalesvp.Name = "Label6totalesvp"
        Me.Label6totalesvp.Size = New System.Drawing.Size(18, 18)
        Me.Label6totalesvp.TabIndex = 28
        Me.Label6totalesvp.Text = "0"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.IndianRed
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.CheckBoxcategoria)
        Me.Panel5.Controls.Add(Me.CheckBoxtrabajador)
        Me.Panel5.Controls.Add(Me.CheckBoxpago)
        Me.Panel5.Controls.Add(Me.CheckBoxproducto)
        Me.Panel5.Controls.Add(Me.CheckBoxDinero)
        Me.Panel5.Controls.Add(Me.CheckBoxCantidades)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(911, 9)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(474, 126)
        Me.Panel5.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(19, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 18)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Mes"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Firebrick
        Me.Panel1.Controls.Add(Me.CheckBoxsincob)
        Me.Panel1.Controls.Add(Me.CheckBoxcancel)
        Me.Panel1.Controls.Add(Me.CheckBoxinita)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label6totalesvp)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Buttoncuabuscar)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBoxaño)
        Me.Panel1.Controls.Add(Me.ComboBoxmes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1510, 149)
        Me.Panel1.TabIndex = 6
        '
        'CheckBoxsincob
        '
        Me.CheckBoxsincob.AutoSize = True
        Me.CheckBoxsincob.Checked = True
        Me.CheckBoxsincob.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxsincob.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxsincob.ForeColor = System.Drawing.Color.White
        Me.CheckBoxsincob.Location = New System.Drawing.Point(510, 80)
        Me.CheckBoxsincob.Name = "CheckBoxsincob"
        Me.CheckBoxsincob.Size = New System.Drawing.Size(129, 22)
        Me.CheckBoxsincob.TabIndex = 33
        Me.CheckBoxsincob.Text = "Ver sin cobrar"
        Me.CheckBoxsincob.UseVisualStyleBackColor = True
        '
        'CheckBoxcancel
        '
        Me.CheckBoxcancel.AutoSize = True
        Me.CheckBoxcancel.Checked = True
        Me.CheckBoxcancel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxcancel.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxcancel.ForeColor = System.Drawing.Color.White
        Me.CheckBoxcancel.Location = New System.Drawing.Point(510, 52)
        Me.CheckBoxcancel.Name = "CheckBoxcancel"
        Me.CheckBoxcancel.Size = New System.Drawing.Size(136, 22)
        Me.CheckBoxcancel.TabIndex = 32
        Me.CheckBoxcancel.Text = "Ver cancelados"
        Me.CheckBoxcancel.UseVisualStyleBackColor = True
        '
        'CheckBoxinita
        '
        Me.CheckBoxinita.AutoSize = True
        Me.CheckBoxinita.Checked = True
        Me.CheckBoxinita.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxinita.Font = New System.Drawing.Font("Courgette", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxinita.ForeColor = System.Drawing.Color.White
        Me.CheckBoxinita.Location = New System.Drawing.Point(510, 24)
        Me.CheckBoxinita.Name = "CheckBoxinita"
        Me.CheckBoxinita.Size = New System.Drawing.Size(143, 22)
        Me.CheckBoxinita.TabIndex = 31
        Me.CheckBoxinita.Text = "Ver invitaciones"
        Me.CheckBoxinita.UseVisualStyleBackColor = True
        '
        'TicketsMal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1510, 711)
        Me.Controls.Add(Me.DataGridViewconven)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TicketsMal"
        Me.Text = "TicketsMal"
        CType(Me.DataGridViewconven, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewconven As DataGridView
    Friend WithEvents Labelcoevento As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents CheckBoxcategoria As CheckBox
    Friend WithEvents CheckBoxtrabajador As CheckBox
    Friend WithEvents CheckBoxpago As CheckBox
    Friend WithEvents CheckBoxproducto As CheckBox
    Friend WithEvents CheckBoxDinero As CheckBox
    Friend WithEvents CheckBoxCantidades As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ComboBoxaño As ComboBox
    Friend WithEvents ComboBoxmes As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Buttoncuabuscar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label6totalesvp As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents CheckBoxsincob As CheckBox
    Friend WithEvents CheckBoxcancel As CheckBox
    Friend WithEvents CheckBoxinita As CheckBox
End Class
