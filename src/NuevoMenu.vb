Public Class NuevoMenu
    Private botonesUsuarios As List(Of Button)
    Private botonesGestores As List(Of Button)
    Private ButtonToggleGestores As Button
    Private Sub NuevoMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Configurar visibilidad según el nivel de acceso
        If accniveltra = "10" Then
            ' Only access level "10" shows the manager panel; AjustarBotones reads this Visible
            ' value, so it must be set before the first adjustment.
            PanelGestores.Visible = True
        Else
            PanelGestores.Visible = False
        End If

        ' Crear el botón de salir
        ButtonToggleGestores = New Button() With {
    .Text = "SALIR",
    .Font = New Font("Candara", 18, FontStyle.Bold),
    .ForeColor = Color.Black,
    .BackColor = Color.Gold,
    .Dock = DockStyle.Bottom,
    .Height = 80
}
        ' Added to the form rather than to a panel, so the panel layout never counts or moves it.
        AddHandler ButtonToggleGestores.Click, AddressOf TogglePanelGestores
        ' Añadir el botón al formulario, no al panel
        Me.Controls.Add(ButtonToggleGestores)

        ' Configurar el panel de usuarios
        Dim textosUsuarios As String() = {"Venta de productos", "Control de productos", "Cierre diario", "Venta en barra", "Venta en comedor", "", "", ""}
        ' The blank captions still become buttons, keeping both panels at eight equal rows.
        botonesUsuarios = CrearBotones(textosUsuarios, PanelUsuarios, AddressOf BotonUsuario_Click)

        Dim textosGestores As String() = {"Trazas", "Cuadrante por meses", "Control de cierres", "Control de Tickets", "Control de Pagos", "Tickets sin contabilizar", "Configuración Platos menú", "Nuevo Menú"}
        botonesGestores = CrearBotones(textosGestores, PanelGestores, AddressOf BotonGestor_Click)

        ' Ajustar tamaño de botones
        AjustarBotones()
    End Sub


    Private Function CrearBotones(textos As String(), panel As Panel, eventoClick As EventHandler) As List(Of Button)
        Dim botones As New List(Of Button)
        For Each texto In textos
            Dim boton As New Button()
            boton.Text = texto
            boton.Font = New Font("Candara", 21, FontStyle.Bold)
            boton.BackColor = Color.FromArgb(254, 212, 171)
            ' AjustarBotonesEnPanel overwrites this height.
            boton.Height = 30
            AddHandler boton.Click, eventoClick
            panel.Controls.Add(boton)
            botones.Add(boton)
        Next
        Return botones
    End Function

    ''' <summary>
    ''' With the manager panel shown, each panel gets half the client width; 1420 gives 710.
    ''' </summary>
    Private Sub AjustarBotones()
        ' Ajustar el ancho del panel de usuarios y gestores
        Dim anchoPanel As Integer = If(PanelGestores.Visible, Me.ClientSize.Width \ 2, Me.ClientSize.Width)

        ' Actualizar el ancho de los paneles
        PanelUsuarios.Width = anchoPanel

        ' Ajustar los botones dentro de PanelUsuarios
        AjustarBotonesEnPanel(PanelUsuarios)

        ' Ajustar los botones dentro de PanelGestores si es visible
        If PanelGestores.Visible Then
            PanelGestores.Width = anchoPanel

            ' Ajustar los botones dentro de PanelGestores
            AjustarBotonesEnPanel(PanelGestores)
        End If

    End Sub

    Private Sub AjustarBotonesEnPanel(panel As Panel)
        ' Obtener la cantidad de botones en el panel
        Dim botones As List(Of Button) = panel.Controls.OfType(Of Button)().ToList()
        Dim totalBotones As Integer = botones.Count

        ' Resize can fire before Load has created any buttons, so an empty panel must return here.
        If totalBotones = 0 Then Return  ' No hay botones que ajustar

        ' Obtener el tamaño disponible del panel
        Dim panelHeight As Integer = panel.ClientSize.Height

        ' Calcular el alto disponible para los botones
        Dim alto As Integer = Math.Max(30, (panelHeight - (5 * (totalBotones - 1))) \ totalBotones)

        ' With 894 px of height and 8 buttons, alto = (894 - 35) \ 8 = 107, so buttons start at 5,
        ' 117, 229 and so on.
        Dim topPos As Integer = 5 ' Posición inicial

        ' Recorrer cada botón y ajustar su tamaño y posición
        For Each boton As Button In botones
            boton.Height = alto
            boton.Width = panel.ClientSize.Width - 10 ' Dar un pequeño margen
            boton.Location = New Point(5, topPos) ' Posicionar el botón
            topPos += alto + 5 ' Incrementar la posición para el siguiente botón
        Next
    End Sub



    Private Sub NuevoMenu_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        AjustarBotones()
    End Sub

    Private Sub TogglePanelGestores(sender As Object, e As EventArgs)
        AjustarBotones()
        ' The menu is disposed before the application is ended.
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub BotonUsuario_Click(sender As Object, e As EventArgs)
        Dim boton As Button = CType(sender, Button)
        ' Dispatch is by caption, so each Case must match its text in textosUsuarios exactly; the
        ' blank buttons match no Case and do nothing.
        Select Case boton.Text
            Case "Control de productos"
                NuevoProducto.Show()
                Me.Close()
            Case "Venta de productos"
                mesasventa.Show()
                Me.Close()
            Case "Cierre diario"
                Cierre.Show()
                Me.Close()
            Case "Venta en barra"
                Venta.Show()
                Me.Close()
            Case "Venta en comedor"
                Ventas2.Show()
                Me.Close()
        End Select
    End Sub

    Private Sub BotonGestor_Click(sender As Object, e As EventArgs)
        Dim boton As Button = CType(sender, Button)
        ' Captions must match textosGestores exactly; any caption with no matching Case reaches
        ' Case Else and shows a message.
        Select Case boton.Text
            Case "Trazas"
                Dim nuevoForm As New Trazas()
                nuevoForm.Show()
                Me.Close()
            Case "Cuadrante por meses"
                ControlVentas.Show()
                Me.Close()
            Case "Control de cierres"
                ControlCaja.Show()
                Me.Close()
            Case "Control de Tickets"
                TicketsMal.Show()
                Me.Close()
            Case "Control de Pagos"
                ControlPagos.Show()
                Me.Close()
            Case "Tickets sin contabilizar"
                elimninarPresencias.Show()
                Me.Close()
            Case "Configuración Platos menú"
                ConfigurarMenus.Show()
                Me.Close()
            Case "Nuevo Menú"
                DiseñarMenus.Show()
                Me.Close()
            Case Else
                MessageBox.Show($"Botón de gestor desconocido: {boton.Text}")
        End Select
    End Sub
End Class
