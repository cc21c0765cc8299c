' Shows the tables of one dining room as buttons that the user can open for a sale, drag into
' place, flip, and move between an active panel and a panel of unused tables. The puedomover flag
' switches between sale mode, where clicking a table opens the Ventas form, and edit mode, where
' the mouse handlers drag buttons and each release writes the position to COORDENADASMESAS.
' Loading a room runs the Salones dialog and then builds the buttons from the database. Each
' button's Name carries the image name followed by the table id, and later handlers read its first
' five characters and its sixth character back. All commands share one connection, and
' MESASPORDEFECTO holds a default layout that can be saved from the screen or restored onto it.
Imports System.Data.SqlClient
Public Class mesasventa

    ''' <summary>
    ''' True from a left-button MouseDown in edit mode until the next MouseUp; Button_MouseMove only
    ''' moves a button while it is set.
    ''' </summary>
    Private isDragging As Boolean = False
    Private xOffset As Integer
    Private yOffset As Integer
    ''' <summary>
    ''' Mode flag, 0 for sale mode and 1 for edit mode, toggled by Bntmover_Click and read by the
    ''' mouse and click handlers; it is declared without a type, so it holds a late-bound Object.
    ''' </summary>
    Dim puedomover = 0
    ''' <summary>
    ''' Single connection shared by every command in the form; SqlDataAdapter.Fill opens it when it
    ''' is closed and returns it to that state afterwards.
    ''' </summary>
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    Dim botonPinchado
    Dim elboton
    ' Variables para almacenar la información del arrastre
    Dim startPoint As Point

    ''' <summary>
    ''' Set to 1 by Button_MouseUp only when the press lasted long enough for ButtonTimer to tick,
    ''' and reset to 0 by moves and clicks. Button_ClickS shows its menu only while it is 0. Because
    ''' WinForms raises MouseUp before Click, the click handlers see the value from the same press.
    ''' </summary>
    Dim laestoyusando As Object = 0
    ''' <summary>
    ''' Time of the latest MouseDown on any table button, recorded in both modes.
    ''' </summary>
    Dim Tiemporaton As DateTime

    ''' <summary>
    ''' Button the context menu acts on, set by Button_Click and Button_ClickS; the menu handlers
    ''' assume it has been set before they run.
    ''' </summary>
    Dim btnSEL As Button
    ''' <summary>
    ''' One-shot timer: MouseDown starts it, and its first tick stops it and marks a long press, so
    ''' a press held past the interval counts as long.
    ''' </summary>
    Private WithEvents ButtonTimer As New Timer() With {.Interval = 500}
    Private isLongPress As Boolean = False

    Private Sub Bntmover_Click(sender As Object, e As EventArgs) Handles Bntmover.Click
        ' Green marks edit mode, gold marks sale mode.
        If puedomover = 0 Then
            puedomover = 1
            Bntmover.BackColor = Color.DarkSeaGreen
        Else
            puedomover = 0
            Bntmover.BackColor = Color.Gold
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        NuevoMenu.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles ButtonSalones.Click

        ' This label text means no user has been chosen; Button1_Click_1 replaces it, and
        ' Button_Click puts it back after opening a sale.
        If Labeltrabajador.Text = "Selecciona usuario" Then
            MsgBox("Selecciona primero que usuario eres")
            Exit Sub
        End If

        ' Handlers are detached from the old buttons before the panels are cleared. The old
        ' buttons are then removed from the panels and disposed.
        Dim ctl As Control
        For Each ctl In PanelBotones.Controls
            If TypeOf ctl Is Button Then
                Dim Boton As Button = DirectCast(ctl, Button)
                RemoveHandler Boton.Click, AddressOf Button_Click
                RemoveHandler Boton.MouseDown, AddressOf Button_MouseDown
                RemoveHandler Boton.MouseMove, AddressOf Button_MouseMove
                RemoveHandler Boton.MouseUp, AddressOf Button_MouseUp
            End If
        Next

        For Each ctl In PanelSin.Controls
            If TypeOf ctl Is Button Then
                Dim Boton As Button = DirectCast(ctl, Button)
                RemoveHandler Boton.Click, AddressOf Button_ClickS
                RemoveHandler Boton.MouseDown, AddressOf Button_MouseDown
                RemoveHandler Boton.MouseMove, AddressOf Button_MouseMove
                RemoveHandler Boton.MouseUp, AddressOf Button_MouseUp
            End If
        Next

        ' Modal; the salon chosen here is read afterwards through SalonSeleccionadoID and
        ' SalonSeleccionado.
        Salones.ShowDialog()

        VaciarPanel(PanelBotones)
        VaciarPanel(PanelSin)

        ' Both halves return the in-use tables (COOUSO = 0) of the salon. The first takes tables
        ' with no unpaid, non-detail Trazas2 row dated today and uses COOIMAGEN. The second takes
        ' the rest and substitutes COOIMAGENOCUP under the same column name, so one loop can read
        ' either. Example: a table with an unpaid row for today appears only in the second half
        ' and is drawn with its occupied image.
        Dim QUERYDATOS = "SELECT COOIDMESA,COOTOP,COOLEFT,COOIMAGEN " & vbNewLine &
            "FROM TALVATIX.dbo.COORDENADASMESAS" & vbNewLine &
            "where COOUSO = 0 and COOSALON = @salon " & vbNewLine &
            "and COOIDMESA not in (select tzmesa" & vbNewLine &
            "from Trazas2 " & vbNewLine &
            "		where tzmesa = COOIDMESA" & vbNewLine &
            "		and TZCobrado = 'N'  AND TZDETALLEPLATO = 0" & vbNewLine &
            "		AND cast(TZFecha as date) = @fecha)" & vbNewLine &
            "" & vbNewLine &
            "union all" & vbNewLine &
            "" & vbNewLine &
            "SELECT COOIDMESA,COOTOP,COOLEFT,COOIMAGENOCUP as COOIMAGEN " & vbNewLine &
            "FROM TALVATIX.dbo.COORDENADASMESAS" & vbNewLine &
            "where COOUSO = 0 and COOSALON = @salon" & System.Environment.NewLine &
            "and COOIDMESA in (select tzmesa" & vbNewLine &
            "from Trazas2 " & vbNewLine &
            "		where tzmesa = COOIDMESA" & vbNewLine &
            "		and TZCobrado = 'N' AND TZDETALLEPLATO = 0" & vbNewLine &
            "		AND cast(TZFecha as date) = @fecha)" & vbNewLine &
            "" & vbNewLine &
            "	order by COOIDMESA"


        Dim comando = New SqlCommand(QUERYDATOS, ConexionCalrirel)
        comando.Parameters.AddWithValue("@salon", SalonSeleccionadoID)
        ' The date parameter is today's date, passed as a date value rather than as text.
        comando.Parameters.AddWithValue("@fecha", DateTime.Today)
        Dim adaptador = New SqlDataAdapter(comando)
        Dim tabla = New DataTable

        comando.CommandTimeout = 100

        ' Fill executes the query; on failure the method leaves with both panels already emptied.
        Try
            adaptador.Fill(tabla)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los botones disponibles del salón" & vbLf & ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        For index As Integer = 0 To tabla.Rows.Count - 1
            Dim laestructura = New Button()
            laestructura.TextAlign = ContentAlignment.MiddleCenter
            laestructura.Font = New Drawing.Font("Sans Serif", 20)
            laestructura.ForeColor = Color.Black
            laestructura.FlatAppearance.BorderSize = 0
            laestructura.Text = Convert.ToString(tabla.Rows(index).Item("COOIDMESA"))
            ' Name is the trimmed image name followed by the id, e.g. image Mesa6 and id 12 give
            ' Mesa612. The click and menu handlers rely on the first five characters being the
            ' image name and on a sixth character V marking a flipped table.
            laestructura.Name = Convert.ToString(tabla.Rows(index).Item("COOIMAGEN")).Trim & Convert.ToString(tabla.Rows(index).Item("COOIDMESA"))
            laestructura.Location = New Point(10, 10)
            laestructura.Size = New Size(105, 98)
            laestructura.FlatStyle = FlatStyle.Flat

            ' The stored coordinates overwrite the Location set above; the column values are
            ' turned into text and then implicitly into Integer for Left and Top.
            laestructura.Left = Convert.ToString(tabla.Rows(index).Item("COOLEFT"))
            laestructura.Top = Convert.ToString(tabla.Rows(index).Item("COOTOP"))
            laestructura.BringToFront()
            Dim NomImagen = Convert.ToString(tabla.Rows(index).Item("COOIMAGEN"))

            ' ResourceManager.GetObject returns Nothing for a name with no matching resource,
            ' which leaves the button without a background.
            laestructura.BackgroundImage = My.Resources.ResourceManager.GetObject(NomImagen.Trim)
            laestructura.BackgroundImageLayout = ImageLayout.Stretch
            elboton = Convert.ToString(tabla.Rows(index).Item("COOIDMESA"))
            PanelBotones.Controls.Add(laestructura)
            ' Agregar controladores de eventos
            AddHandler laestructura.Click, AddressOf Button_Click
            AddHandler laestructura.MouseDown, AddressOf Button_MouseDown
            AddHandler laestructura.MouseMove, AddressOf Button_MouseMove
            AddHandler laestructura.MouseUp, AddressOf Button_MouseUp
        Next


        ' Unused tables (COOUSO = 1) go to PanelSin; they skip the Trazas2 check and have no
        ' occupied image.
        Dim comandoSIN = New SqlCommand("SELECT COOIDMESA,COOTOP,COOLEFT,COOIMAGEN FROM TALVATIX.dbo.COORDENADASMESAS" & vbNewLine &
        "where COOUSO = 1 and COOSALON = @salon order by COOIDMESA", ConexionCalrirel)
        comandoSIN.Parameters.AddWithValue("@salon", SalonSeleccionadoID)
        Dim adaptadorSIN = New SqlDataAdapter(comandoSIN)
        Dim tablaSIN = New DataTable

        comandoSIN.CommandTimeout = 100

        Try
            adaptadorSIN.Fill(tablaSIN)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los botones disponibles del salón" & vbLf & ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        For index As Integer = 0 To tablaSIN.Rows.Count - 1
            Dim laestructura = New Button()
            laestructura.TextAlign = ContentAlignment.MiddleCenter
            laestructura.Font = New Drawing.Font("Sans Serif", 20)
            laestructura.ForeColor = Color.Black
            laestructura.FlatAppearance.BorderSize = 0
            laestructura.Text = Convert.ToString(tablaSIN.Rows(index).Item("COOIDMESA"))

            laestructura.Name = Convert.ToString(tablaSIN.Rows(index).Item("COOIMAGEN")).Trim & Convert.ToString(tablaSIN.Rows(index).Item("COOIDMESA"))
            laestructura.Location = New Point(10, 10)
            laestructura.Size = New Size(105, 98)
            laestructura.FlatStyle = FlatStyle.Flat
            ' Docking to the top stacks these buttons as a list, so their stored COOLEFT and
            ' COOTOP are not applied.
            laestructura.Dock = DockStyle.Top
            laestructura.BringToFront()
            Dim NomImagen = Convert.ToString(tablaSIN.Rows(index).Item("COOIMAGEN"))
            laestructura.BackgroundImage = My.Resources.ResourceManager.GetObject(NomImagen.Trim)
            laestructura.BackgroundImageLayout = ImageLayout.Stretch

            elboton = Convert.ToString(tablaSIN.Rows(index).Item("COOIDMESA"))
            PanelSin.Controls.Add(laestructura)
            ' Agregar controladores de eventos
            AddHandler laestructura.Click, AddressOf Button_ClickS
            AddHandler laestructura.MouseDown, AddressOf Button_MouseDown
            AddHandler laestructura.MouseMove, AddressOf Button_MouseMove
            AddHandler laestructura.MouseUp, AddressOf Button_MouseUp
        Next
        ButtonSalones.Text = "Salon (" & SalonSeleccionado & ")"
        ConexionCalrirel.Close()
    End Sub

    ''' <summary>
    ''' In edit mode a left press starts a drag and the long-press timer; startPoint is in the
    ''' button's own coordinates, which Button_MouseMove compares against later positions.
    ''' </summary>
    Private Sub Button_MouseDown(sender As Object, e As MouseEventArgs)
        If puedomover = 1 Then
            ' Guardamos la posición inicial del ratón y del control
            If e.Button = MouseButtons.Left Then
                startPoint = e.Location
                isDragging = True
                xOffset = e.X
                yOffset = e.Y
                isLongPress = False ' Reiniciamos la variable cuando se hace clic
                ButtonTimer.Start()
            End If
        End If

        Tiemporaton = DateTime.Now
    End Sub
    Private Sub ButtonTimer_Tick(sender As Object, e As EventArgs) Handles ButtonTimer.Tick
        ButtonTimer.Stop()
        isLongPress = True
    End Sub
    ''' <summary>
    ''' Ends a press: it turns the long-press result into laestoyusando for the Click handler that
    ''' follows, and in edit mode it stores the button's final position.
    ''' </summary>
    Private Sub Button_MouseUp(sender As Object, e As MouseEventArgs)
        Dim FinalTime As DateTime = DateTime.Now
        Dim elapsedTime As TimeSpan = FinalTime - Tiemporaton
        Dim expectedInterval As TimeSpan = TimeSpan.FromMilliseconds(500)

        ' Stopping the timer first keeps a late tick from marking a long press after the release.
        ButtonTimer.Stop()
        laestoyusando = 0
        If Not isLongPress Then


            laestoyusando = 0
        Else

            laestoyusando = 1
        End If
        ' Cleared here because MouseDown resets it only in edit mode.
        isLongPress = False

        If puedomover = 1 Then
            isDragging = False


            Dim X = e.X
            Dim Y = e.Y
            ' The table id comes from the button text, and the saved position is the button's Left
            ' and Top within its panel, not the mouse coordinates in e.
            Dim MiBoton = DirectCast(sender, Button)
            Dim Numboton = MiBoton.Text
            Dim Y1 = MiBoton.Top
            Dim X1 = MiBoton.Left
            Dim COMANDO = New SqlCommand("UPDATE COORDENADASMESAS SET COOLEFT = @left, COOTOP = @top" &
            " WHERE COOIDMESA = @mesa", ConexionCalrirel)
            COMANDO.Parameters.AddWithValue("@left", X1)
            COMANDO.Parameters.AddWithValue("@top", Y1)
            COMANDO.Parameters.AddWithValue("@mesa", Numboton)
            Dim adaptador = New SqlDataAdapter(COMANDO)
            Dim tabla = New DataTable

            COMANDO.CommandTimeout = 100
            Try
                ' Fill runs the UPDATE; the statement returns no rows, so the table stays empty.
                adaptador.Fill(tabla)
            Catch ex As Exception
                MsgBox("No se ha podido guardar las coordenadas de la mesa", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try

        End If
    End Sub

    Private Sub Button_MouseMove(sender As Object, e As MouseEventArgs)
        If puedomover = 1 Then
            If isDragging Then
                ' Calcular el desplazamiento
                Dim deltaX As Integer = e.X - startPoint.X
                Dim deltaY As Integer = e.Y - startPoint.Y

                ' Mover el botón
                Dim botonMovido = DirectCast(sender, Button)
                botonMovido.Left += deltaX
                botonMovido.Top += deltaY
                laestoyusando = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Click on an in-use table. In edit mode it opens the context menu for that table. In sale
    ''' mode it passes the table and the user to the Ventas form through the globals mesaselect and
    ''' TrabActivo, then closes this form.
    ''' </summary>
    Private Sub Button_Click(sender As Object, e As EventArgs)

        If Labeltrabajador.Text = "Selecciona usuario" Then
            MsgBox("Selecciona primero que usuario eres")
            Exit Sub
        End If

        btnSEL = DirectCast(sender, Button)

        If puedomover = 1 Then

            ' Flipping is offered only for prefixes other than Mesa4 and tabur; Mid counts from 1,
            ' so this reads the first five characters of the Name.
            If Mid(btnSEL.Name, 1, 5) <> "Mesa4" And Mid(btnSEL.Name, 1, 5) <> "tabur" Then
                VOLTEARToolStripMenuItem.Visible = True
            Else
                VOLTEARToolStripMenuItem.Visible = False
            End If
            ContextMenuStripmod.Show(Cursor.Position)

        End If

        If puedomover = 0 Then
            mesaselect = btnSEL.Text
            TrabActivo = Labeltrabajador.Text

            Dim FormVenta As New Ventas
            FormVenta.Show()
            Me.Close()
            ' Puts the no-user text back so the next sale needs a user to be chosen again.
            Labeltrabajador.Text = "Selecciona usuario"
        End If
        laestoyusando = 0
    End Sub

    ''' <summary>
    ''' Click on an unused table. In edit mode, after confirmation, it marks the table in use in
    ''' both tables and moves it to PanelBotones as a new button. In sale mode it opens the context
    ''' menu for the table, unless the press was long.
    ''' </summary>
    Private Sub Button_ClickS(sender As Object, e As EventArgs)

        Dim botonclicado = DirectCast(sender, Button)
        If puedomover = 1 Then
            Dim RespMsgBox = MsgBox("Seguro que quiere añadir la mesa: " & botonclicado.Text & " y ponerla en uso?", vbYesNo, "¿Añadir?")
            If RespMsgBox = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim comando = New SqlCommand("UPDATE COORDENADASMESAS SET COOUSO = 0 WHERE COOIDMESA = @mesa", ConexionCalrirel)
            comando.Parameters.AddWithValue("@mesa", botonclicado.Text)
            Dim adaptador = New SqlDataAdapter(comando)
            Dim tabla = New DataTable

            comando.CommandTimeout = 100
            Try
                adaptador.Fill(tabla)
            Catch ex As Exception
                MsgBox("No se ha podido guardar las coordenadas de la mesa", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try

            ' If this second update fails, the first has already cleared COOUSO, and the method
            ' returns before the panels change.
            Dim comando2 = New SqlCommand("UPDATE MESASPORDEFECTO SET COODUSO = 0 " _
                                           & "WHERE COODIDMESA = @mesa and COODSALON =  @salon", ConexionCalrirel)
            comando2.Parameters.AddWithValue("@mesa", botonclicado.Text)
            comando2.Parameters.AddWithValue("@salon", SalonSeleccionadoID)
            Dim adaptador2 = New SqlDataAdapter(comando2)
            Dim tabla2 = New DataTable

            comando2.CommandTimeout = 100
            Try
                adaptador2.Fill(tabla2)
            Catch ex As Exception
                MsgBox("No se ha podido guardar las coordenadas de la mesa 2", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try


            RemoveHandler botonclicado.Click, AddressOf Button_ClickS

            Dim laestructura = New Button()
            laestructura.TextAlign = ContentAlignment.MiddleCenter
            laestructura.Font = New Drawing.Font("Sans Serif", 20)
            laestructura.ForeColor = Color.Black
            laestructura.FlatAppearance.BorderSize = 0
            laestructura.Text = botonclicado.Text

            laestructura.Name = botonclicado.Name
            laestructura.Location = New Point(10, 10)
            laestructura.Size = New Size(105, 98)
            laestructura.FlatStyle = FlatStyle.Flat

            ' The new button takes the old one's Left and Top, which are its place in the docked
            ' list of PanelSin, and is undocked so it can be dragged from there.
            laestructura.Left = botonclicado.Left
            laestructura.Top = botonclicado.Top
            laestructura.BringToFront()
            laestructura.Dock = DockStyle.None


            ' The image is rebuilt from the first five characters of the Name, e.g. Mesa612 yields
            ' Mesa6.
            Dim NomImagen1 = Mid(laestructura.Name, 1, 5)
            laestructura.BackgroundImage = My.Resources.ResourceManager.GetObject(NomImagen1.Trim)
            laestructura.BackgroundImageLayout = ImageLayout.Stretch

            AddHandler laestructura.Click, AddressOf Button_Click
            AddHandler laestructura.MouseDown, AddressOf Button_MouseDown
            AddHandler laestructura.MouseMove, AddressOf Button_MouseMove
            AddHandler laestructura.MouseUp, AddressOf Button_MouseUp


            ' Removing the old button and adding the replacement moves the table from one panel to
            ' the other.
            PanelSin.Controls.Remove(botonclicado)
            PanelBotones.Controls.Add(laestructura)
        End If
        If puedomover = 0 And laestoyusando = 0 Then
            btnSEL = botonclicado
            ContextMenuStripmod.Show(Cursor.Position)
        End If

        laestoyusando = 0

    End Sub
    ''' <summary>
    ''' Saves the screen as the salon's default layout in MESASPORDEFECTO: the positions of the
    ''' PanelBotones buttons, and COODUSO = 1 for each PanelSin button. Rows are written one at a
    ''' time, so a failure leaves the earlier rows saved and skips the success message.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Zero means no salon has been chosen in Salones yet.
        If SalonSeleccionadoID = 0 Then
            MsgBox("No hay salón seleccionado", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If puedomover = 1 Then
            isDragging = False
        End If

        For Each ctl As Control In PanelBotones.Controls
            If TypeOf ctl Is Button Then
                Dim Boton As Button = DirectCast(ctl, Button)
                Dim unboton = Boton.Top
                Dim unboton2 = Boton.Left
                Dim unbotontexto = Boton.Text

                ' Only coordinates are written for in-use tables; their COODUSO is left as stored.
                Dim comando = New SqlCommand("UPDATE MESASPORDEFECTO SET COODLEFT = @left, COODTOP = @top" _
                                             & " WHERE COODIDMESA = @mesa and COODSALON =  @salon", ConexionCalrirel)
                comando.Parameters.AddWithValue("@left", unboton2)
                comando.Parameters.AddWithValue("@top", unboton)
                comando.Parameters.AddWithValue("@mesa", unbotontexto)
                comando.Parameters.AddWithValue("@salon", SalonSeleccionadoID)
                Dim adaptador = New SqlDataAdapter(comando)
                Dim tabla = New DataTable

                comando.CommandTimeout = 100
                Try
                    adaptador.Fill(tabla)
                Catch ex As Exception
                    MsgBox("No se ha podido guardar las coordenadas de la mesa 2", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try


            End If
        Next

        For Each ctl As Control In PanelSin.Controls
            If TypeOf ctl Is Button Then
                Dim Boton As Button = DirectCast(ctl, Button)
                Dim unboton = Boton.Top
                Dim unboton2 = Boton.Left
                Dim unbotontexto = Boton.Text

                Dim comando = New SqlCommand("UPDATE MESASPORDEFECTO SET COODUSO = 1 " _
                                             & "WHERE COODIDMESA = @mesa and COODSALON =  @salon", ConexionCalrirel)
                comando.Parameters.AddWithValue("@mesa", unbotontexto)
                comando.Parameters.AddWithValue("@salon", SalonSeleccionadoID)
                Dim adaptador = New SqlDataAdapter(comando)
                Dim tabla = New DataTable

                comando.CommandTimeout = 100
                Try
                    adaptador.Fill(tabla)
                Catch ex As Exception
                    MsgBox("No se ha podido guardar las coordenadas de la mesa 2", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try
            End If

        Next
        MsgBox("Mesas predefinidas con exito")

        ConexionCalrirel.Close()
    End Sub
    ''' <summary>
    ''' Stores an image name for a table id in COOIMAGEN of COORDENADASMESAS; on failure it shows a
    ''' message and leaves the function.
    ''' </summary>
    Private Function Guardaimagen(NomImagen As String, NumMesa As String) As String
        Dim comando = New SqlCommand("UPDATE COORDENADASMESAS SET COOIMAGEN = @imagen" _
                                     & " WHERE COOIDMESA = @mesa", ConexionCalrirel)
        comando.Parameters.AddWithValue("@imagen", NomImagen)
        comando.Parameters.AddWithValue("@mesa", NumMesa)
        Dim adaptador = New SqlDataAdapter(comando)
        Dim tabla = New DataTable
        comando.CommandTimeout = 100

        Try
            adaptador.Fill(tabla)
        Catch ex As Exception
            MsgBox("No se ha podido guardar las coordenadas de la mesa 3", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Marks a table id as unused (COOUSO = 1) in COORDENADASMESAS, the same write that
    ''' PONERSINUSOToolStripMenuItem_Click makes.
    ''' </summary>
    Private Function ocultaimagen(NumMesa As String) As String
        Dim comando = New SqlCommand("UPDATE COORDENADASMESAS SET COOUSO = 1 WHERE COOIDMESA = @mesa", ConexionCalrirel)
        comando.Parameters.AddWithValue("@mesa", NumMesa)
        Dim adaptador = New SqlDataAdapter(comando)
        Dim tabla = New DataTable
        comando.CommandTimeout = 100

        Try
            adaptador.Fill(tabla)
        Catch ex As Exception
            MsgBox("No se ha podido guardar las coordenadas de la mesa 3", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Restores the default layout. After confirmation and the Salones dialog, it rebuilds
    ''' PanelBotones from MESASPORDEFECTO and copies each default position back into
    ''' COORDENADASMESAS, so later loads show the same layout.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        If SalonSeleccionadoID = 0 Then
            MsgBox("No hay salón seleccionado", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The message names the salon that is current before the Salones dialog below; the rows
        ' loaded afterwards use SalonSeleccionadoID as that dialog leaves it.
        Dim RespMsgBox = MsgBox("¿Seguro que quieres poner las mesas por defecto del salon " & SalonSeleccionado & "?. Despúes no se puede volver atras", vbYesNo, "¿Por defecto?")
        If RespMsgBox = MsgBoxResult.No Then
            Exit Sub
        End If

        For Each ctl As Control In PanelBotones.Controls
            If TypeOf ctl Is Button Then
                Dim Boton As Button = DirectCast(ctl, Button)
                RemoveHandler Boton.Click, AddressOf Button_Click
                RemoveHandler Boton.MouseDown, AddressOf Button_MouseDown
                RemoveHandler Boton.MouseMove, AddressOf Button_MouseMove
                RemoveHandler Boton.MouseUp, AddressOf Button_MouseUp
            End If
        Next

        Salones.ShowDialog()

        ' Only PanelBotones is emptied; PanelSin keeps its buttons.
        VaciarPanel(PanelBotones)

        Dim comando = New SqlCommand("select * from MESASPORDEFECTO WHERE COODSALON =  @salon order by COODIDMESA", ConexionCalrirel)
        comando.Parameters.AddWithValue("@salon", SalonSeleccionadoID)
        Dim adaptador = New SqlDataAdapter(comando)
        Dim tabla = New DataTable

        comando.CommandTimeout = 100
        Try
            adaptador.Fill(tabla)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los botones disponibles del salón" & vbLf & ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        ' Each default row gets a button in PanelBotones, including rows marked unused, which are
        ' hidden below instead of going to PanelSin.
        For index As Integer = 0 To tabla.Rows.Count - 1
            Dim laestructura = New Button()
            laestructura.TextAlign = ContentAlignment.MiddleCenter
            laestructura.Font = New Drawing.Font("Sans Serif", 20)
            laestructura.ForeColor = Color.Black
            laestructura.FlatAppearance.BorderSize = 0
            laestructura.Text = Convert.ToString(tabla.Rows(index).Item("COODIDMESA"))

            laestructura.Name = Convert.ToString(tabla.Rows(index).Item("COODIMAGEN")).Trim & Convert.ToString(tabla.Rows(index).Item("COODIDMESA"))
            laestructura.Location = New Point(10, 10)
            laestructura.Size = New Size(105, 98)
            laestructura.FlatStyle = FlatStyle.Flat

            laestructura.Left = Convert.ToString(tabla.Rows(index).Item("COODLEFT"))
            laestructura.Top = Convert.ToString(tabla.Rows(index).Item("COODTOP"))
            laestructura.BringToFront()
            Dim NomImagen = Convert.ToString(tabla.Rows(index).Item("COODIMAGEN"))
            laestructura.BackgroundImage = My.Resources.ResourceManager.GetObject(NomImagen.Trim)
            laestructura.BackgroundImageLayout = ImageLayout.Stretch
            elboton = Convert.ToString(tabla.Rows(index).Item("COODIDMESA"))
            PanelBotones.Controls.Add(laestructura)
            ' Agregar controladores de eventos
            AddHandler laestructura.Click, AddressOf Button_Click
            AddHandler laestructura.MouseDown, AddressOf Button_MouseDown
            AddHandler laestructura.MouseMove, AddressOf Button_MouseMove
            AddHandler laestructura.MouseUp, AddressOf Button_MouseUp

            Dim unboton2 = Convert.ToInt32(tabla.Rows(index).Item("COODLEFT"))
            Dim unboton = Convert.ToInt32(tabla.Rows(index).Item("COODTOP"))
            Dim unbotontexto = Convert.ToInt32(tabla.Rows(index).Item("COODIDMESA"))
            Dim NomImagen2 = Convert.ToString(tabla.Rows(index).Item("COODIMAGEN"))
            Dim mesaesta = Convert.ToInt32(tabla.Rows(index).Item("COODUSO"))

            ' Finds the button just added by its text; the comparison converts between String and
            ' Integer, so button text 12 matches id 12. Positions are applied again. Images named
            ' Mesa4, Mesa6 and Mesa8 are replaced with fixed resources, with Mesa6 mapping to
            ' Mesa6V, and any other image keeps the one found by name.
            For Each controlB As Control In PanelBotones.Controls
                If TypeOf controlB Is Button Then
                    Dim BotonB As Button = DirectCast(controlB, Button)
                    If BotonB.Text = unbotontexto Then
                        BotonB.Top = unboton
                        BotonB.Left = unboton2
                        BotonB.Text = unbotontexto
                        Select Case NomImagen2.Trim
                            Case "Mesa4"
                                BotonB.BackgroundImage = My.Resources.Mesa4

                            Case "Mesa6"
                                BotonB.BackgroundImage = My.Resources.Mesa6V

                            Case "Mesa8"
                                BotonB.BackgroundImage = My.Resources.Mesa8

                        End Select
                        ' COODUSO = 1 hides the button but leaves it in the panel; COOUSO in
                        ' COORDENADASMESAS is not changed here.
                        If mesaesta = 1 Then
                            BotonB.Visible = False
                        End If

                    End If
                End If
            Next

            ' Copies the default coordinates into COORDENADASMESAS; a failure stops the loop with
            ' the earlier tables already copied.
            Dim comandoMP = New SqlCommand("UPDATE COORDENADASMESAS SET COOLEFT = @left, COOTOP = @top" _
                                            & " WHERE COOIDMESA = @mesa", ConexionCalrirel)
            comandoMP.Parameters.AddWithValue("@left", unboton2)
            comandoMP.Parameters.AddWithValue("@top", unboton)
            comandoMP.Parameters.AddWithValue("@mesa", unbotontexto)
            Dim adaptadorMP = New SqlDataAdapter(comandoMP)
            Dim tablaMP = New DataTable

            comandoMP.CommandTimeout = 100
            Try
                adaptadorMP.Fill(tablaMP)
            Catch ex As Exception
                MsgBox("No se ha podido guardar las coordenadas de la mesa", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        Next
        ConexionCalrirel.Close()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        ' Turns on double buffering for the form itself whenever Panel1 paints; after the first
        ' paint the assignment changes nothing.
        DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' Takes the table in btnSEL out of use: it sets COOUSO = 1 and replaces the button with one
    ''' docked in PanelSin that answers only Click, through Button_ClickS. MESASPORDEFECTO is not
    ''' touched here; Button4_Click records it.
    ''' </summary>
    Private Sub PONERSINUSOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PONERSINUSOToolStripMenuItem.Click

        Dim RespMsgBox = MsgBox("Seguro que quiere eliminar la mesa: " & btnSEL.Text & " y ponerla en sin uso?", vbYesNo, "¿Eliminar?")
        If RespMsgBox = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim comando = New SqlCommand("UPDATE COORDENADASMESAS SET COOUSO = 1 WHERE COOIDMESA = @mesa", ConexionCalrirel)
        comando.Parameters.AddWithValue("@mesa", btnSEL.Text)
        Dim adaptador = New SqlDataAdapter(comando)
        Dim tabla = New DataTable

        comando.CommandTimeout = 100
        Try
            adaptador.Fill(tabla)
        Catch ex As Exception
            MsgBox("No se ha podido guardar las coordenadas de la mesa", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        RemoveHandler btnSEL.Click, AddressOf Button_Click

        Dim laestructura = New Button()
        laestructura.TextAlign = ContentAlignment.MiddleCenter
        laestructura.Font = New Drawing.Font("Sans Serif", 20)
        laestructura.ForeColor = Color.Black
        laestructura.FlatAppearance.BorderSize = 0
        laestructura.Text = btnSEL.Text
        laestructura.Name = btnSEL.Name
        laestructura.Location = New Point(10, 10)
        laestructura.Size = New Size(105, 98)
        laestructura.FlatStyle = FlatStyle.Flat


        laestructura.Dock = DockStyle.Top
        laestructura.BringToFront()
        ' The image is rebuilt from the first five characters of the Name, so a flipped table
        ' shows its unflipped image in PanelSin while the Name keeps its V.
        Dim NomImagen = Mid(laestructura.Name, 1, 5)
        laestructura.BackgroundImage = My.Resources.ResourceManager.GetObject(NomImagen.Trim)
        laestructura.BackgroundImageLayout = ImageLayout.Stretch

        AddHandler laestructura.Click, AddressOf Button_ClickS

        PanelBotones.Controls.Remove(btnSEL)
        PanelSin.Controls.Add(laestructura)
    End Sub

    ''' <summary>
    ''' Flips a table between two orientations, with a sixth Name character V as the marker.
    ''' Example: Mesa612 becomes Mesa6V12 at size 98 by 120 with image Mesa6V, and flipping again
    ''' gives back Mesa612 at 105 by 98. Mesa4 is never flipped. The image name is saved to
    ''' COOIMAGEN so the next load draws the same orientation.
    ''' </summary>
    Private Sub VOLTEARToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VOLTEARToolStripMenuItem.Click
        If Mid(btnSEL.Name, 6, 1) = "V" And Mid(btnSEL.Name, 1, 5) <> "Mesa4" Then

            btnSEL.Size = New Size(105, 98)
            btnSEL.BackgroundImage = My.Resources.ResourceManager.GetObject(Mid(btnSEL.Name, 1, 5))
            btnSEL.Name = Mid(btnSEL.Name, 1, 5) & btnSEL.Text
            Dim comando = New SqlCommand("UPDATE COORDENADASMESAS SET COOIMAGEN = @imagen" _
                                     & " WHERE COOIDMESA = @mesa", ConexionCalrirel)
            ' The Name has already been rewritten, but its first five characters are unchanged, so
            ' the stored image name is the base one.
            comando.Parameters.AddWithValue("@imagen", Mid(btnSEL.Name, 1, 5))
            comando.Parameters.AddWithValue("@mesa", btnSEL.Text)
            Dim adaptador = New SqlDataAdapter(comando)
            Dim tabla = New DataTable
            comando.CommandTimeout = 100

            Try
                adaptador.Fill(tabla)
            Catch ex As Exception
                MsgBox("No se ha podido guardar las coordenadas de la mesa", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        Else
            If Mid(btnSEL.Name, 1, 5) <> "Mesa4" And Mid(btnSEL.Name, 6, 1) <> "V" Then
                btnSEL.Size = New Size(98, 120)
                btnSEL.BackgroundImage = My.Resources.ResourceManager.GetObject(Mid(btnSEL.Name, 1, 5) & "V")
                btnSEL.Name = Mid(btnSEL.Name, 1, 5) & "V" & btnSEL.Text
                Dim comando = New SqlCommand("UPDATE COORDENADASMESAS SET COOIMAGEN = @imagen " _
                                     & "WHERE COOIDMESA = @mesa", ConexionCalrirel)
                comando.Parameters.AddWithValue("@imagen", Mid(btnSEL.Name, 1, 5) & "V")
                comando.Parameters.AddWithValue("@mesa", btnSEL.Text)
                Dim adaptador = New SqlDataAdapter(comando)
                Dim tabla = New DataTable
                comando.CommandTimeout = 100

                Try
                    adaptador.Fill(tabla)
                Catch ex As Exception
                    MsgBox("No se ha podido guardar las coordenadas de la mesa", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Chooses the current user through the modal CambioUsuario dialog and shows that user in the
    ''' label the other handlers check.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        CambioUsuario.ShowDialog()
        Labeltrabajador.Text = trabajadorSeleccionado

    End Sub
End Class
