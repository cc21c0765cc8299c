<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Acceso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Acceso))
        Me.TextBoxanom = New System.Windows.Forms.TextBox()
        Me.TextBoxpass = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Buttonentrar = New System.Windows.Forms.Button()
        Me.Buttonsalir = New System.Windows.Forms.Button()
        Me.Labelvr = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'TextBoxanom
        '
        Me.TextBoxanom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TextBoxanom.Location = New System.Drawing.Point(44, 109)
        Me.TextBoxanom.Name = "TextBoxanom"
        Me.TextBoxanom.Size = New System.Drawing.Size(124, 23)
        Me.TextBoxanom.TabIndex = 0
        '
        'TextBoxpass
        '
        Me.TextBoxpass.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TextBoxpass.Location = New System.Drawing.Point(197, 109)
        Me.TextBoxpass.Name = "TextBoxpass"
        Me.TextBoxpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxpass.Size = New System.Drawing.Size(124, 23)
        Me.TextBoxpass.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(41, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Usuario"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(194, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Contraseña"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(42, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(225, 33)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Pelnovan SC"
        '
        'Buttonentrar
        '
        Me.Buttonentrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonentrar.Location = New System.Drawing.Point(44, 150)
        Me.Buttonentrar.Name = "Buttonentrar"
        Me.Buttonentrar.Size = New System.Drawing.Size(124, 36)
        Me.Buttonentrar.TabIndex = 5
        Me.Buttonentrar.Text = "Entrar"
        Me.Buttonentrar.UseVisualStyleBackColor = True
        '
        'Buttonsalir
        '
        Me.Buttonsalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Buttonsalir.Location = New System.Drawing.Point(197, 150)
        Me.Buttonsalir.Name = "Buttonsalir"
        Me.Buttonsalir.Size = New System.Drawing.Size(124, 36)
        Me.Buttonsalir.TabIndex = 6
        Me.Buttonsalir.Text = "Salir"
        Me.Buttonsalir.UseVisualStyleBackColor = True
        '
        'Labelvr
        '
        Me.Labelvr.AutoSize = True
        Me.Labelvr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labelvr.ForeColor = System.Drawing.Color.White
        Me.Labelvr.Location = New System.Drawing.Point(12, 226)
        Me.Labelvr.Name = "Labelvr"
        Me.Labelvr.Size = New System.Drawing.Size(17, 17)
        Me.Labelvr.TabIndex = 8
        Me.Labelvr.Text = "0"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(44, 192)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(277, 21)
        Me.ComboBox1.TabIndex = 9
        Me.ComboBox1.Visible = False
        '
        'Acceso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(369, 253)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Labelvr)
        Me.Controls.Add(Me.Buttonsalir)
        Me.Controls.Add(Me.Buttonentrar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxpass)
        Me.Controls.Add(Me.TextBoxanom)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Acceso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acceso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBoxanom As TextBox
    Friend WithEvents TextBoxpass As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Buttonentrar As Button
    Friend WithEvents Buttonsalir As Button
    Friend WithEvents Labelvr As Label
    Friend WithEvents ComboBox1 As ComboBox
End Class
