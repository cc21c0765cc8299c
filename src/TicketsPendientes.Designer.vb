<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TicketsPendientes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TicketsPendientes))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Labeltpevento = New System.Windows.Forms.Label()
        Me.Labelpanel = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonPENSALIR = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGridViewPendientes = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridViewPendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Labeltpevento)
        Me.Panel1.Controls.Add(Me.Labelpanel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1070, 49)
        Me.Panel1.TabIndex = 0
        '
        'Labeltpevento
        '
        Me.Labeltpevento.AutoSize = True
        Me.Labeltpevento.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Labeltpevento.ForeColor = System.Drawing.Color.White
        Me.Labeltpevento.Location = New System.Drawing.Point(230, 9)
        Me.Labeltpevento.Name = "Labeltpevento"
        Me.Labeltpevento.Size = New System.Drawing.Size(81, 24)
        Me.Labeltpevento.TabIndex = 12
        Me.Labeltpevento.Text = "EVENTO"
        Me.Labeltpevento.Visible = False
        '
        'Labelpanel
        '
        Me.Labelpanel.AutoSize = True
        Me.Labelpanel.Font = New System.Drawing.Font("Courgette", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Labelpanel.ForeColor = System.Drawing.Color.White
        Me.Labelpanel.Location = New System.Drawing.Point(22, 9)
        Me.Labelpanel.Name = "Labelpanel"
        Me.Labelpanel.Size = New System.Drawing.Size(202, 24)
        Me.Labelpanel.TabIndex = 11
        Me.Labelpanel.Text = "TICKETS PENDIENTES"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonPENSALIR)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 554)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1070, 45)
        Me.Panel2.TabIndex = 1
        '
        'ButtonPENSALIR
        '
        Me.ButtonPENSALIR.Font = New System.Drawing.Font("Courgette", 14.0!)
        Me.ButtonPENSALIR.Location = New System.Drawing.Point(938, 5)
        Me.ButtonPENSALIR.Name = "ButtonPENSALIR"
        Me.ButtonPENSALIR.Size = New System.Drawing.Size(112, 37)
        Me.ButtonPENSALIR.TabIndex = 13
        Me.ButtonPENSALIR.Text = "SALIR"
        Me.ButtonPENSALIR.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(1050, 49)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(20, 505)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 49)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(14, 505)
        Me.Panel4.TabIndex = 3
        '
        'DataGridViewPendientes
        '
        Me.DataGridViewPendientes.AllowUserToAddRows = False
        Me.DataGridViewPendientes.AllowUserToDeleteRows = False
        Me.DataGridViewPendientes.BackgroundColor = System.Drawing.Color.Black
        Me.DataGridViewPendientes.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridViewPendientes.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridViewPendientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPendientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPendientes.Location = New System.Drawing.Point(14, 49)
        Me.DataGridViewPendientes.Name = "DataGridViewPendientes"
        Me.DataGridViewPendientes.ReadOnly = True
        Me.DataGridViewPendientes.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Black
        Me.DataGridViewPendientes.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Comic Sans MS", 16.0!, System.Drawing.FontStyle.Bold)
        Me.DataGridViewPendientes.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.DataGridViewPendientes.Size = New System.Drawing.Size(1036, 505)
        Me.DataGridViewPendientes.TabIndex = 4
        '
        'TicketsPendientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1070, 599)
        Me.Controls.Add(Me.DataGridViewPendientes)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TicketsPendientes"
        Me.Text = "Tickets Pendientes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DataGridViewPendientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents DataGridViewPendientes As DataGridView
    Friend WithEvents Labelpanel As Label
    Friend WithEvents ButtonPENSALIR As Button
    Friend WithEvents Labeltpevento As Label
End Class
