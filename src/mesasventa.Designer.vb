<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mesasventa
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mesasventa))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Bntmover = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ButtonSalones = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Labeltrabajador = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PanelBotones = New System.Windows.Forms.Panel()
        Me.PanelSinUso = New System.Windows.Forms.Panel()
        Me.PanelSin = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStripmod = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VOLTEARToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PONERSINUSOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelSinUso.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStripmod.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Bntmover)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.ButtonSalones)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1243, 57)
        Me.Panel1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(269, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(309, 57)
        Me.Panel4.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button1.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(255, 57)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cambio usuario"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Snow
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button6.Font = New System.Drawing.Font("Cambria", 14.25!)
        Me.Button6.Location = New System.Drawing.Point(790, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(123, 57)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "Mesas predefinidas"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Bntmover
        '
        Me.Bntmover.BackColor = System.Drawing.Color.DarkBlue
        Me.Bntmover.Dock = System.Windows.Forms.DockStyle.Right
        Me.Bntmover.Font = New System.Drawing.Font("Cambria", 14.25!)
        Me.Bntmover.ForeColor = System.Drawing.Color.White
        Me.Bntmover.Location = New System.Drawing.Point(913, 0)
        Me.Bntmover.Name = "Bntmover"
        Me.Bntmover.Size = New System.Drawing.Size(165, 57)
        Me.Bntmover.TabIndex = 3
        Me.Bntmover.Text = "Modificar mesas"
        Me.Bntmover.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gold
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Font = New System.Drawing.Font("Cambria", 14.25!)
        Me.Button3.Location = New System.Drawing.Point(1078, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(165, 57)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "SALIR"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ButtonSalones
        '
        Me.ButtonSalones.BackColor = System.Drawing.Color.Bisque
        Me.ButtonSalones.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonSalones.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSalones.Location = New System.Drawing.Point(0, 0)
        Me.ButtonSalones.Name = "ButtonSalones"
        Me.ButtonSalones.Size = New System.Drawing.Size(269, 57)
        Me.ButtonSalones.TabIndex = 0
        Me.ButtonSalones.Text = "Salones"
        Me.ButtonSalones.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Labeltrabajador)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 613)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1243, 51)
        Me.Panel2.TabIndex = 1
        '
        'Labeltrabajador
        '
        Me.Labeltrabajador.AutoSize = True
        Me.Labeltrabajador.Font = New System.Drawing.Font("Cambria", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltrabajador.Location = New System.Drawing.Point(107, 12)
        Me.Labeltrabajador.Name = "Labeltrabajador"
        Me.Labeltrabajador.Size = New System.Drawing.Size(179, 25)
        Me.Labeltrabajador.TabIndex = 6
        Me.Labeltrabajador.Text = "Selecciona usuario"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Cambria", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 25)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Usuario:"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.LightCyan
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.Font = New System.Drawing.Font("Cambria", 14.25!)
        Me.Button4.Location = New System.Drawing.Point(998, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(245, 51)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Predefinir mesas"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'PanelBotones
        '
        Me.PanelBotones.BackColor = System.Drawing.Color.White
        Me.PanelBotones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBotones.Location = New System.Drawing.Point(0, 57)
        Me.PanelBotones.Name = "PanelBotones"
        Me.PanelBotones.Size = New System.Drawing.Size(1243, 556)
        Me.PanelBotones.TabIndex = 5
        '
        'PanelSinUso
        '
        Me.PanelSinUso.BackColor = System.Drawing.Color.Azure
        Me.PanelSinUso.Controls.Add(Me.PanelSin)
        Me.PanelSinUso.Controls.Add(Me.Panel3)
        Me.PanelSinUso.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelSinUso.Location = New System.Drawing.Point(1173, 57)
        Me.PanelSinUso.Name = "PanelSinUso"
        Me.PanelSinUso.Size = New System.Drawing.Size(70, 556)
        Me.PanelSinUso.TabIndex = 8
        '
        'PanelSin
        '
        Me.PanelSin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSin.Location = New System.Drawing.Point(0, 17)
        Me.PanelSin.Name = "PanelSin"
        Me.PanelSin.Size = New System.Drawing.Size(70, 539)
        Me.PanelSin.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(70, 17)
        Me.Panel3.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sin uso"
        '
        'ContextMenuStripmod
        '
        Me.ContextMenuStripmod.Font = New System.Drawing.Font("Cambria", 26.25!)
        Me.ContextMenuStripmod.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VOLTEARToolStripMenuItem, Me.PONERSINUSOToolStripMenuItem})
        Me.ContextMenuStripmod.Name = "ContextMenuStripmod"
        Me.ContextMenuStripmod.Size = New System.Drawing.Size(337, 96)
        '
        'VOLTEARToolStripMenuItem
        '
        Me.VOLTEARToolStripMenuItem.Name = "VOLTEARToolStripMenuItem"
        Me.VOLTEARToolStripMenuItem.Size = New System.Drawing.Size(336, 46)
        Me.VOLTEARToolStripMenuItem.Text = "VOLTEAR"
        '
        'PONERSINUSOToolStripMenuItem
        '
        Me.PONERSINUSOToolStripMenuItem.Name = "PONERSINUSOToolStripMenuItem"
        Me.PONERSINUSOToolStripMenuItem.Size = New System.Drawing.Size(336, 46)
        Me.PONERSINUSOToolStripMenuItem.Text = "PONER SIN USO"
        '
        'mesasventa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1243, 664)
        Me.Controls.Add(Me.PanelSinUso)
        Me.Controls.Add(Me.PanelBotones)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mesasventa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mesas venta"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelSinUso.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ContextMenuStripmod.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Bntmover As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents ButtonSalones As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button4 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents PanelBotones As Panel
    Friend WithEvents PanelSinUso As Panel
    Friend WithEvents PanelSin As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents ContextMenuStripmod As ContextMenuStrip
    Friend WithEvents VOLTEARToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PONERSINUSOToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button1 As Button
    Friend WithEvents Labeltrabajador As Label
    Friend WithEvents Label2 As Label
End Class
