<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NuevoMenu
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelUsuarios As Panel
    Friend WithEvents PanelGestores As Panel
    Friend WithEvents LabelTitulo As Label
    Friend WithEvents LabelTamaño As Label
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelTitulo = New System.Windows.Forms.Label()
        Me.PanelUsuarios = New System.Windows.Forms.Panel()
        Me.PanelGestores = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelTitulo
        '
        Me.LabelTitulo.BackColor = System.Drawing.Color.Gray
        Me.LabelTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitulo.Font = New System.Drawing.Font("Candara", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitulo.ForeColor = System.Drawing.Color.White
        Me.LabelTitulo.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitulo.Name = "LabelTitulo"
        Me.LabelTitulo.Size = New System.Drawing.Size(1420, 50)
        Me.LabelTitulo.TabIndex = 2
        Me.LabelTitulo.Text = "TPV HOSPEDERÍA"
        Me.LabelTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelUsuarios
        '
        Me.PanelUsuarios.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelUsuarios.Location = New System.Drawing.Point(0, 50)
        Me.PanelUsuarios.Name = "PanelUsuarios"
        Me.PanelUsuarios.Size = New System.Drawing.Size(600, 894)
        Me.PanelUsuarios.TabIndex = 1
        '
        'PanelGestores
        '
        Me.PanelGestores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGestores.Location = New System.Drawing.Point(600, 50)
        Me.PanelGestores.Name = "PanelGestores"
        Me.PanelGestores.Size = New System.Drawing.Size(820, 894)
        Me.PanelGestores.TabIndex = 0
        Me.PanelGestores.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.TalvaTix.My.Resources.Resources.Logo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(76, 50)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'NuevoMenu
        '
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(1420, 944)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PanelGestores)
        Me.Controls.Add(Me.PanelUsuarios)
        Me.Controls.Add(Me.LabelTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NuevoMenu"
        Me.Text = "MENÚ PRINCIPAL"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
End Class
