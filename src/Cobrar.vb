' Windows Forms screen that charges a table's unpaid order lines stored in Trazas2 for today's
' date, either all at once or only the lines the user picks. Loading fills pedidoActual from SQL
' Server and binds it to dgvPedidoCob: grouped per product for whole-table mode, or one row per
' stored line with its TZID for partial mode. The grid's LightGray back colour doubles as the lock
' flag that stops manual selection. EstadoPago and ImpTodoMesa steer the on-screen keypad, the
' amount check, and which update queries ButtonCobrR_Click runs. A charge takes a new ticket
' number, marks the lines as paid one grid row at a time, records a movement, prints a receipt
' from the grid's selected rows and reloads the table, closing the form once nothing is left to
' pay.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO

Public Class Cobrar
    ''' <summary>
    ''' List bound as the grid's DataSource. Every load clears and refills it, and the whole-table
    ''' totals are summed from it rather than from the grid cells.
    ''' </summary>
    Private pedidoActual As New List(Of ProductoPedido)
    Dim connectionString As String = CadenaConexionBetania2
    ''' <summary>
    ''' Shared connection used only for the ticket-number query in ButtonCobrR_Click. The adapter
    ''' opens and closes it around Fill, while every other query opens its own connection from
    ''' connectionString.
    ''' </summary>
    Dim ConexionBetania As New SqlConnection(connectionString)
    ''' <summary>
    ''' Payment mode set by the mode buttons: 0 none chosen, 1 cash, 2 card, 3 cash plus card, 4
    ''' invitation. The keypad handlers, the checks in ButtonCobrR_Click and the receipt text all
    ''' branch on it.
    ''' </summary>
    Dim EstadoPago = 0
    ''' <summary>
    ''' Indexes of grid rows the user has toggled on in partial mode. dgvPedido_CellMouseUp and
    ''' ActualizarSeleccion keep the grid selection equal to this set.
    ''' </summary>
    Private filasSeleccionadas As New HashSet(Of Integer)
    Dim imptotal As Decimal
    ''' <summary>
    ''' Payment text written by ButtonCobrR_Click just before printing and drawn near the foot of
    ''' the paid receipt.
    ''' </summary>
    Dim cobradoTexo = ""
    Dim TicketCob = 0
    ''' <summary>
    ''' 0 charges the whole table from grouped rows; 1 charges only the rows selected from the
    ''' per-line load. It decides which load, which update functions, which amount check and which
    ''' rows the receipts use.
    ''' </summary>
    Dim ImpTodoMesa = 0
    ''' <summary>
    ''' Ticket number read as max(TZTicket)+1 at charge time. It is stamped on every updated line,
    ''' passed to AñadirMovimiento and printed zero-padded on the paid and invitation receipts.
    ''' </summary>
    Dim NuevoNumTicket = 0

    ''' <summary>
    ''' Starts in whole-table mode with the grid locked. The LightGray colour set here is what
    ''' dgvPedido_CellMouseUp checks to refuse selection, so rows only become selectable after
    ''' Button1 is pressed.
    ''' </summary>
    Private Sub Cobrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Configuramos el DataGridView
        ConfigurarDataGridView()
        'Cargamos los productos del ticket
        ActualizaDataLoad(mesaselect, Mid(Now, 1, 10))

        dgvPedidoCob.Enabled = False
        dgvPedidoCob.DefaultCellStyle.BackColor = Color.LightGray

        dgvPedidoCob.ClearSelection()

        LabelMesaC.Text = mesaselect
    End Sub
    ''' <summary>
    ''' Loads the table's unpaid lines for the given date, one grid row per product, price, name and
    ''' ticket group, with quantities summed. Every row gets TZID 0 because a group has no single
    ''' line id, so these rows can only be charged by product id (whole-table mode), never by TZID.
    ''' </summary>
    Private Sub ActualizaDataLoad(TBMesa As String, TFecha As String)

        ' The first branch covers product ids above 200, named from Productos; the second covers
        ' ids 12 and 13, named from the categories table. Both skip paid lines and lines with
        ' TZPALTOMENU = 1. Example: two lines of product 305 at 2,50 with quantities 1 and 2 on
        ' the same ticket become one row with Cantidad 3.
        Dim sql As String = "select max(TZIDProducto) as TZIDProducto,TZPrecio,sum(TZCantidad) as TZCantidad,Nombre  ,TZTicket,TZMESA,0 as TZID
        from Trazas2 INNER JOIN Productos ON IDProducto = TZIDProducto 
        where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha and TZIDProducto > 200 and TZPALTOMENU <> 1
        group by TZIDProducto,TZPrecio,Nombre,TZTicket ,TZMESA
        union all
        select max(TZIDProducto) as TZIDProducto,TZPrecio,sum(TZCantidad) as TZCantidad,CATNombre as Nombre  ,TZTicket,TZMESA,0 as TZID
        from Trazas2 INNER JOIN [TALVATIX].[dbo].[Categorias] ON CATID = TZIDProducto 
        where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha and TZIDProducto in (12,13) and TZPALTOMENU <> 1
        group by TZPrecio,CATNombre,TZTicket ,TZMESA"


        'Borramos el DataGridView
        dgvPedidoCob.DataSource = Nothing
        'Borramos la lista
        pedidoActual.Clear()

        ' The outer Catch reports failures to open the connection, and the inner one reports
        ' reading or conversion failures. Either way the grid stays empty and the total label
        ' keeps its previous text, because ActualizarDataGridViewlOAD is not reached.
        Try
            Using conn As New SqlConnection(connectionString)
                conn.Open()
                Dim cmd As New SqlCommand(sql, conn)
                ' Both parameters go in as text. The date comes from the first 10 characters of
                ' Now in the current culture, for example dd/MM/yyyy, and SQL Server must read
                ' that text as a date to compare it with cast(TZFecha as date).
                cmd.Parameters.AddWithValue("@Mesa", TBMesa)
                cmd.Parameters.AddWithValue("@Fecha", TFecha)
                Try
                    Dim reader As SqlDataReader = cmd.ExecuteReader
                    Dim pedidoOriginal As New List(Of ProductoPedido)
                    While reader.Read()
                        ' Convert.ToInt32 and Convert.ToDecimal throw on a NULL column value,
                        ' which lands in the inner Catch and leaves the list partly filled but
                        ' unbound.
                        pedidoActual.Add(New ProductoPedido With
                         {
                        .IdProducto = Convert.ToInt32(reader("TZIDProducto")),
                        .NombreProducto = reader("Nombre").ToString(),
                        .Precio = Convert.ToDecimal(reader("TZPrecio")),
                        .Cantidad = Convert.ToInt32(reader("TZCantidad")),
                        .TZid = Convert.ToInt32(reader("TZid"))})

                    End While
                    ' Bound only after the list is complete, so the grid builds its rows from the
                    ' full list in one pass.
                    dgvPedidoCob.DataSource = pedidoActual

                    ActualizarDataGridViewlOAD()
                    conn.Close()
                Catch ex As Exception
                    ' Style 0 + 16 is an OK-only box with the critical-error icon. The message is
                    ' shown and the method returns without binding.
                    MsgBox("No se ha podido añadir el producto del ticket" & ex.Message, 0 + 16)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar el ticket: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the sum of every loaded row's Total in the current culture's currency format. It
    ''' ignores the selection, which is why Button1_Click overwrites the label with 0 after a
    ''' partial-mode load.
    ''' </summary>
    Private Sub ActualizarDataGridViewlOAD()
        ' Calcular total
        Dim total As Decimal = pedidoActual.Sum(Function(p) p.Total)
        lblTotalGeneral.Text = "Total: " & total.ToString("C2")
    End Sub


    ''' <summary>
    ''' Builds the fixed column set. AutoGenerateColumns is off so only these columns appear, and
    ''' the Name values matter: ButtonCobrR_Click, the selection handler and the receipt handlers
    ''' read cells by these names.
    ''' </summary>
    Private Sub ConfigurarDataGridView()
        dgvPedidoCob.Columns.Clear()
        dgvPedidoCob.AutoGenerateColumns = False
        ' Columna PRODUCTO
        ' Columnas
        Dim colNombre As New DataGridViewTextBoxColumn()
        colNombre.Name = "Producto"
        colNombre.DataPropertyName = "NombreProducto"
        colNombre.HeaderText = "Producto"
        colNombre.Width = 250 ' Ancho fijo
        colNombre.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        colNombre.DefaultCellStyle.WrapMode = DataGridViewTriState.True ' Ajuste de texto
        dgvPedidoCob.Columns.Add(colNombre)

        ' Columna CANTIDAD
        Dim colCantidad As New DataGridViewTextBoxColumn()
        colCantidad.Name = "Cantidad"
        colCantidad.DataPropertyName = "Cantidad"
        colCantidad.HeaderText = "Cant"
        colCantidad.Width = 40
        colCantidad.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvPedidoCob.Columns.Add(colCantidad)

        ' Columna PRECIO
        Dim colPrecio As New DataGridViewTextBoxColumn()
        colPrecio.Name = "Precio"
        colPrecio.DataPropertyName = "Precio"
        colPrecio.HeaderText = "Precio"
        ' Shown as currency in the current culture. The receipts format the same cell values
        ' themselves with 0.00.
        colPrecio.DefaultCellStyle.Format = "C2"
        colPrecio.Width = 100
        colPrecio.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPedidoCob.Columns.Add(colPrecio)


        Dim colTotal As New DataGridViewTextBoxColumn()
        colTotal.Name = "Total"
        colTotal.HeaderText = "Total"
        colTotal.DataPropertyName = "Total"
        colTotal.DefaultCellStyle.Format = "C2"
        colTotal.Width = 100
        colTotal.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPedidoCob.Columns.Add(colTotal)

        ' Hidden, but ButtonCobrR_Click reads it to send product 12 to the menu update functions
        ' instead of the single-product ones.
        Dim colIdProducto As New DataGridViewTextBoxColumn()
        colIdProducto.Name = "IdProducto"
        colIdProducto.DataPropertyName = "IdProducto"
        colIdProducto.HeaderText = "ID"
        colIdProducto.Visible = False
        dgvPedidoCob.Columns.Add(colIdProducto)

        Dim colMuCATEGORIA As New DataGridViewTextBoxColumn()

        colMuCATEGORIA.DataPropertyName = "MUCATEGORIA"
        colMuCATEGORIA.HeaderText = "MUCATEGORIA"
        colMuCATEGORIA.Visible = False
        dgvPedidoCob.Columns.Add(colMuCATEGORIA)

        ' Hidden line id. It holds the real TZID only after ActualizaDataLoadUnd and 0 after the
        ' grouped load. Partial-mode charging passes it to GuardarTicketProductoParcial and
        ' GuardarTicketProductoMenuP.
        Dim colTZID As New DataGridViewTextBoxColumn()
        colTZID.Name = "TZID"
        colTZID.DataPropertyName = "TZID"
        colTZID.HeaderText = "TZID"
        colTZID.Visible = False
        dgvPedidoCob.Columns.Add(colTZID)


        ' Full-row selection with MultiSelect lets one charge cover several lines. The grid is
        ' read-only and has no new-row placeholder, so every row corresponds to loaded order data.
        dgvPedidoCob.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvPedidoCob.MultiSelect = True

        dgvPedidoCob.AllowUserToAddRows = False
        dgvPedidoCob.ReadOnly = True
        dgvPedidoCob.RowHeadersVisible = False
        dgvPedidoCob.RowTemplate.Height = 40
    End Sub

    ''' <summary>
    ''' Returns to whole-table mode: locks the grid, sets ImpTodoMesa to 0 and reloads grouped rows,
    ''' which drops any partial selection.
    ''' </summary>
    Private Sub ButtonAbircj_Click(sender As Object, e As EventArgs) Handles ButtonAbircj.Click
        dgvPedidoCob.Enabled = False
        dgvPedidoCob.DefaultCellStyle.BackColor = Color.LightGray

        dgvPedidoCob.ClearSelection()
        ImpTodoMesa = 0
        ActualizaDataLoad(mesaselect, Mid(Now, 1, 10))

        ' Repeated after the reload so the freshly bound rows also start locked and unselected.
        dgvPedidoCob.Enabled = False
        dgvPedidoCob.DefaultCellStyle.BackColor = Color.LightGray

        dgvPedidoCob.ClearSelection()
    End Sub

    ''' <summary>
    ''' Switches to partial mode. It unlocks the grid (the white colour is what the selection
    ''' handler checks), sets ImpTodoMesa to 1 and loads one row per stored line so each row carries
    ''' its own TZID.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        dgvPedidoCob.Enabled = True
        dgvPedidoCob.DefaultCellStyle.BackColor = Color.White

        dgvPedidoCob.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvPedidoCob.MultiSelect = True
        dgvPedidoCob.ClearSelection()
        lblTotalGeneral.Text = "Total: " & 0 & " €"
        ImpTodoMesa = 1
        ' Saved indexes belong to the previous rows, which the reload below replaces, so the set
        ' is emptied first.
        filasSeleccionadas.Clear()
        ActualizaDataLoadUnd(mesaselect, Mid(Now, 1, 10))
        dgvPedidoCob.ClearSelection()
        ' Deselects row by row as well, leaving the grid in step with the now-empty
        ' filasSeleccionadas.
        For Each fila As DataGridViewRow In dgvPedidoCob.Rows
            fila.Selected = False
        Next
        ' The reload has just written the full table sum to the label, so it is set back to 0
        ' because no row is selected yet.
        lblTotalGeneral.Text = "Total: " & 0 & " €"
    End Sub

    ''' <summary>
    ''' Opens a new Ventas form and closes this one. No mode, selection or typed amount is kept.
    ''' </summary>
    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click
        Me.Dispose()
        Dim frm As New Ventas
        frm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keypad digit 1. In mode 1 it types into the cash box, in mode 2 into the card box, and in
    ''' mode 3 into whichever of the two is LightYellow; in modes 0 and 4 it does nothing. A box
    ''' holding just "0" is emptied first, so "0" becomes "1" rather than "01", while "12" becomes
    ''' "121".
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Buttonel1.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 1
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 1
        End If
        If EstadoPago = 3 Then

            ' Mode 3 picks the target by its LightYellow highlight, set by Button2_Click or the
            ' text-box click handlers. Those handlers highlight one box at a time, so a digit
            ' lands in one box.
            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 1

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 1

            End If
        End If

    End Sub
    ''' <summary>
    ''' Keypad digit 2, with the same routing as digit 1: "4,5" becomes "4,52".
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Buttonel2.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 2
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 2
        End If
        If EstadoPago = 3 Then

            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 2

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 2

            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 3, with the same routing as digit 1: a box reading "0" becomes "3".
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Buttonel3.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 3
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 3
        End If
        If EstadoPago = 3 Then

            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 3

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 3

            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 4, with the same routing as digit 1: "1" becomes "14".
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Buttonel4.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 4
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 4
        End If
        If EstadoPago = 3 Then

            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 4

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 4

            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 5, with the same routing as digit 1: an empty box becomes "5".
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Buttonel5.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 5
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 5
        End If
        If EstadoPago = 3 Then

            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 5

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 5

            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 6, with the same routing as digit 1: "2," becomes "2,6".
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Buttonel6.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 6
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 6
        End If
        If EstadoPago = 3 Then

            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 6

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 6

            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 7, with the same routing as digit 1: "10" becomes "107".
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Buttonel7.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 7
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 7
        End If
        If EstadoPago = 3 Then

            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 7

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 7

            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 8, with the same routing as digit 1: a box reading "0" becomes "8".
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Buttonel8.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If

            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 8
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If

            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 8
        End If
        If EstadoPago = 3 Then

            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If

                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 8

            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If

                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 8

            End If
        End If

    End Sub
    ''' <summary>
    ''' Keypad digit 9, with the same routing as digit 1: "9" becomes "99".
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Buttonel9.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If
            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 9
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If
            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 9
        End If
        If EstadoPago = 3 Then
            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If
                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 9
            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If
                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 9
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 0. After appending, a box that reads exactly "0" is emptied, so zero cannot
    ''' start an amount: "" stays "", while "5" becomes "50" and "5," becomes "5,0".
    ''' </summary>
    Private Sub Buttonel0_Click(sender As Object, e As EventArgs) Handles Buttonel0.Click
        If EstadoPago = 1 Then
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If
            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 0
            If TextBoxEntregado.Text = "0" Then
                TextBoxEntregado.Text = ""
            End If
        End If
        If EstadoPago = 2 Then
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If
            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 0
            If TextBoxPTarjeta.Text = "0" Then
                TextBoxPTarjeta.Text = ""
            End If
        End If
        If EstadoPago = 3 Then
            If TextBoxEntregado.BackColor = Color.LightYellow Then
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If
                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) & 0
                If TextBoxEntregado.Text = "0" Then
                    TextBoxEntregado.Text = ""
                End If
            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If
                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) & 0
                If TextBoxPTarjeta.Text = "0" Then
                    TextBoxPTarjeta.Text = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends the decimal comma. A box that was empty would read "," alone, so it is emptied again
    ''' and an amount cannot start with the comma; "0" becomes "0,".
    ''' </summary>
    Private Sub Buttondcoma_Click(sender As Object, e As EventArgs) Handles Buttondcoma.Click
        If EstadoPago = 1 Then
            TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) + ","
            If TextBoxEntregado.Text = "," Then
                TextBoxEntregado.Text = ""
            End If
        End If
        If EstadoPago = 2 Then
            TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) + ","
            If TextBoxPTarjeta.Text = "," Then
                TextBoxPTarjeta.Text = ""
            End If
        End If
        If EstadoPago = 3 Then
            If TextBoxEntregado.BackColor = Color.LightYellow Then
                TextBoxEntregado.Text = Trim(TextBoxEntregado.Text) + ","
                If TextBoxEntregado.Text = "," Then
                    TextBoxEntregado.Text = ""
                End If
            End If
            If TextBoxPTarjeta.BackColor = Color.LightYellow Then
                TextBoxPTarjeta.Text = Trim(TextBoxPTarjeta.Text) + ","
                If TextBoxPTarjeta.Text = "," Then
                    TextBoxPTarjeta.Text = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cash mode. It shows the given and change boxes, hides card and invitation, highlights the
    ''' cash box and zeroes the card box so an earlier card amount is not added to the payment. The
    ''' cash box keeps whatever it held.
    ''' </summary>
    Private Sub Buttonefectivo_Click(sender As Object, e As EventArgs) Handles Buttonefectivo.Click
        EstadoPago = 1
        Labelent.Visible = True
        Labeldev.Visible = True
        TextBoxEntregado.Visible = True
        TextBoxdev.Visible = True
        LabelTarj.Visible = False
        TextBoxPTarjeta.Visible = False
        LabelQInvit.Visible = False
        TextBoxQuienInvita.Visible = False
        TextBoxEntregado.BackColor = Color.LightYellow
        TextBoxPTarjeta.BackColor = Color.White
        TextBoxQuienInvita.BackColor = Color.White

        TextBoxPTarjeta.Text = "0"
        TextBoxQuienInvita.Text = ""
    End Sub

    ''' <summary>
    ''' Card mode. It zeroes the cash box so only the card amount counts. In whole-table mode the
    ''' card box is prefilled with the full sum, e.g. 42,30, so the charge needs no typing. In
    ''' partial mode the amount must be typed, because the selected total is not copied here.
    ''' </summary>
    Private Sub Buttontarjeta_Click(sender As Object, e As EventArgs) Handles Buttontarjeta.Click
        EstadoPago = 2
        LabelTarj.Visible = True
        TextBoxPTarjeta.Visible = True
        Labelent.Visible = False
        Labeldev.Visible = False
        TextBoxEntregado.Visible = False
        TextBoxdev.Visible = False
        LabelQInvit.Visible = False
        TextBoxQuienInvita.Visible = False
        TextBoxPTarjeta.BackColor = Color.LightYellow
        TextBoxEntregado.BackColor = Color.White
        TextBoxQuienInvita.BackColor = Color.White

        TextBoxEntregado.Text = "0"
        TextBoxQuienInvita.Text = ""
        If ImpTodoMesa = 0 Then
            TextBoxPTarjeta.Text = (pedidoActual.Sum(Function(p) p.Total))
        End If
    End Sub

    ''' <summary>
    ''' Mixed mode. Both boxes are visible and reset to "0", with the card box highlighted first;
    ''' tapping the other box moves the highlight, and with it where the keypad types.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        EstadoPago = 3
        LabelTarj.Visible = True
        TextBoxPTarjeta.Visible = True
        Labelent.Visible = True
        Labeldev.Visible = True
        TextBoxEntregado.Visible = True
        TextBoxdev.Visible = True
        LabelQInvit.Visible = False
        TextBoxQuienInvita.Visible = False
        TextBoxPTarjeta.BackColor = Color.LightYellow
        TextBoxEntregado.BackColor = Color.White
        TextBoxQuienInvita.BackColor = Color.White

        TextBoxEntregado.Text = "0"
        TextBoxPTarjeta.Text = "0"
        TextBoxQuienInvita.Text = ""
    End Sub
    ''' <summary>
    ''' Invitation mode. The payment boxes are hidden and set to "0", so recibio and TarjetaP are 0
    ''' at charge time. Only the authoriser's name box is shown and highlighted, and it is typed
    ''' with the keyboard, not the keypad.
    ''' </summary>
    Private Sub ButtonFact_Click(sender As Object, e As EventArgs) Handles ButtonFact.Click
        EstadoPago = 4
        LabelQInvit.Visible = True
        TextBoxQuienInvita.Visible = True
        Labelent.Visible = False
        Labeldev.Visible = False
        TextBoxEntregado.Visible = False
        TextBoxdev.Visible = False
        LabelTarj.Visible = False
        TextBoxPTarjeta.Visible = False
        TextBoxPTarjeta.BackColor = Color.White
        TextBoxEntregado.BackColor = Color.White
        TextBoxQuienInvita.BackColor = Color.LightYellow
        TextBoxEntregado.Text = "0"
        TextBoxPTarjeta.Text = "0"
        TextBoxQuienInvita.Text = ""
    End Sub

    ''' <summary>
    ''' Moves the highlight to the cash box. In mode 3 the digit handlers follow this colour; in
    ''' modes 1 and 2 the colour changes but the keypad still types into that mode's fixed box.
    ''' </summary>
    Private Sub TextBoxEntregado_Click(sender As Object, e As EventArgs) Handles TextBoxEntregado.Click
        TextBoxEntregado.BackColor = Color.LightYellow
        TextBoxPTarjeta.BackColor = Color.White
        TextBoxQuienInvita.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Moves the highlight to the card box, which is where the keypad types in mode 3.
    ''' </summary>
    Private Sub TextBoxPTarjeta_Click(sender As Object, e As EventArgs) Handles TextBoxPTarjeta.Click
        TextBoxEntregado.BackColor = Color.White
        TextBoxPTarjeta.BackColor = Color.LightYellow
        TextBoxQuienInvita.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Highlights the name box. The keypad never types here, but ButtonLimpTk_Click clears
    ''' whichever box is highlighted.
    ''' </summary>
    Private Sub TextBoxQuienInvita_Click(sender As Object, e As EventArgs) Handles TextBoxQuienInvita.Click
        TextBoxEntregado.BackColor = Color.White
        TextBoxPTarjeta.BackColor = Color.White
        TextBoxQuienInvita.BackColor = Color.LightYellow
    End Sub

    ''' <summary>
    ''' Validates the payment and then, in this order, gets a ticket number, marks the lines paid,
    ''' records the movement, prints the receipt and reloads. The order matters: printing reads the
    ''' grid's selected rows, so the reload that rebinds the grid must come after it.
    ''' </summary>
    Private Sub ButtonCobrR_Click(sender As Object, e As EventArgs) Handles ButtonCobrR.Click
        'Evaluamos el estado del pago
        Dim Invita As Integer = 0
        If EstadoPago = 4 Then
            ' The authoriser name must be at least 7 characters after trimming. A short name, or
            ' the "0" left by ButtonLimpTk_Click, stops the charge before anything is written.
            If Len(TextBoxQuienInvita.Text.Trim()) < 7 Then
                MsgBox("Hay que poner quien autoriza la invitación", 0 + 16)
                Exit Sub
            End If
            ' Invita is 1 only in mode 4. It skips the payment-amount check and selects the
            ' invitation receipt.
            Invita = 1
        End If

        ' With no mode chosen (0) the charge stops here.
        If EstadoPago = 0 And Invita = 0 Then
            MsgBox("No se ha puesto la forma de pago", 0 + 16)
            Exit Sub
        End If

        ' Total of the selected rows, read from the grid's Total cells. Only partial mode uses it,
        ' as the amount to charge and to check the payment against.
        Dim tatoelegido As Decimal = 0

        ' Sums the Total column of the selected rows: the amount charged in partial mode.
        For Each fila As DataGridViewRow In dgvPedidoCob.SelectedRows
            tatoelegido = tatoelegido + fila.Cells("Total").Value

        Next
        ' The keypad only adds a comma as the decimal mark, so these conversions depend on a
        ' culture that uses the comma as its decimal separator: "12,5" reads as 12.5. The zero
        ' key can leave a box empty, which counts as 0.
        If TextBoxEntregado.Text = "" Then TextBoxEntregado.Text = "0"
        If TextBoxPTarjeta.Text = "" Then TextBoxPTarjeta.Text = "0"
        Dim recibio As Decimal = CDec(TextBoxEntregado.Text)
        Dim TarjetaP As Decimal = CDec(TextBoxPTarjeta.Text)


        ' subtotal is the sum of every loaded row in whole-table mode and of the chosen rows in
        ' partial mode. It drives the change below and the amount passed to AñadirMovimiento.
        Dim subtotal As Decimal = pedidoActual.Sum(Function(p) p.Total)
        If ImpTodoMesa = 1 Then subtotal = tatoelegido
        Dim totalproducto As Decimal = subtotal 'Precio de los productos del ticket
        Dim totalCobrar As Decimal = 0
        ' Cash plus card; this is what the amount check below compares.
        Dim pagoTotal As Decimal = CDec((recibio + TarjetaP)) 'Dinero introducido
        Dim devuelto As Decimal = 0
        Dim totalImporte As Decimal = 0
        Dim pagoparcial As Decimal = 0

        ' Change is worked out against subtotal. Cash 50,00 on a subtotal of 42,30 gives devuelto
        ' 7,70 and pagoparcial 42,30, the cash kept. With card only, recibio is 0, so neither
        ' branch runs: pagoparcial and devuelto stay 0.
        If recibio > 0 And TarjetaP = 0 Then
            devuelto = Format(recibio - subtotal, "0.00")
            pagoparcial = recibio - devuelto
        End If
        ' Mixed payment: change is worked out from the combined amount, and pagoparcial keeps only
        ' the cash part net of change. With a subtotal of 42,30, card 30,00 and cash 20,00,
        ' devuelto is 7,70 and pagoparcial is 12,30.
        If recibio > 0 And TarjetaP > 0 Then
            devuelto = Format(recibio + TarjetaP - subtotal, "0.00")
            pagoparcial = recibio - devuelto
        End If
        ' Shown before the amount check, so an underpayment such as cash 40,00 on 42,30 displays
        ' -2,30 and is then rejected.
        TextBoxdev.Text = devuelto

        ' Underpayment is refused unless the charge is an invitation, while overpayment is
        ' accepted and the excess becomes the change. In partial mode subtotal already equals
        ' tatoelegido, so both branches compare against the same amount.
        If ImpTodoMesa = 0 Then
            If pagoTotal < subtotal And Invita = 0 Then
                MsgBox("El total pagado no coincide con el total a cobrar", 0 + 16)
                Exit Sub
            End If
        Else
            If pagoTotal < tatoelegido And Invita = 0 Then
                MsgBox("El total pagado no coincide con el total a cobrar", 0 + 16)
                Exit Sub
            End If
        End If

        'conteo
        Dim cmd As New SqlCommand("select max(TZTicket) + 1 as TZTicket from trazas2 ", ConexionBetania)
        ' The adapter opens the shared connection for Fill and closes it again afterwards.
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable()
        'comprobamos el numero del ticket
        cmd.CommandTimeout = 100
        Try

            ' A failure here happens before any line is updated, so nothing has been written and
            ' the charge can be pressed again.
            da.Fill(dt)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", 0 + 16)
            Me.Cursor = Cursors.Default
            Exit Sub

        End Try
        ' The new number is one above the highest TZTicket in the table: after ticket 1533 comes
        ' 1534.
        NuevoNumTicket = Convert.ToString(dt.Rows(0)("TZTicket"))
        If ImpTodoMesa = 0 Then

            ' Each update opens its own connection, with no shared transaction. If one fails, its
            ' message is shown and the charge stops there, before the movement and the receipt;
            ' the rows already updated stay marked as paid.
            For Each fila As DataGridViewRow In dgvPedidoCob.Rows
                ' Grouped rows carry TZID 0, so whole-table charging works by product id. One call
                ' marks every unpaid line of that product on this table and date, and a later grid
                ' row for the same product (with a different price or ticket) then matches no
                ' lines. Product 12 goes to the menu update instead.
                Dim CodProd = fila.Cells("IdProducto").Value
                If CodProd <> 12 Then
                    If Not GuardarTicketProductoTodo(mesaselect, CodProd, NuevoNumTicket, pagoparcial, TarjetaP, Invita, TextBoxQuienInvita.Text.Trim) Then Exit Sub
                Else
                    If Not GuardarTicketProductoMenu(mesaselect, CodProd, NuevoNumTicket, pagoparcial, TarjetaP, Invita, TextBoxQuienInvita.Text.Trim) Then Exit Sub
                End If
            Next
        Else
            ' Partial mode walks only the selected rows and marks single lines by the TZID from
            ' the per-line load. A selected product-12 line also marks the lines that share its
            ' submenu.
            For Each fila As DataGridViewRow In dgvPedidoCob.SelectedRows
                Dim CodprodU = fila.Cells("TZID").Value
                Dim CodProd = fila.Cells("IdProducto").Value
                If CodProd <> 12 Then
                    ' Each call receives the whole charge's pagoparcial and TarjetaP, not a
                    ' per-line share, so every line of one ticket carries the same payment
                    ' amounts.
                    If Not GuardarTicketProductoParcial(mesaselect, CodprodU, NuevoNumTicket, pagoparcial, TarjetaP, Invita, TextBoxQuienInvita.Text.Trim) Then Exit Sub
                Else
                    If Not GuardarTicketProductoMenuP(mesaselect, CodprodU, NuevoNumTicket, pagoparcial, TarjetaP, Invita, TextBoxQuienInvita.Text.Trim) Then Exit Sub
                End If

            Next
        End If

        ' Called once per charge with subtotal, the amount charged.
        AñadirMovimiento(mesaselect, 0, 1, trabajadorSeleccionadoID, NuevoNumTicket, subtotal, 5)
        Dim pagoE = ""
        Dim pagoT = 0
        Dim pagoTj = 0
        imptotal = 0

        ' Picks the text TicketCobrado_PrintPage prints. Mode 4 charges print through the
        ' invitation handler, which does not draw this text.
        Select Case EstadoPago
            Case "1"
                cobradoTexo = "Cobrado en efectivo"
            Case "2"
                cobradoTexo = "Cobrado con tarjeta"
            Case "3"
                cobradoTexo = "Cobrado con tarjeta/Efectivo"
            Case "4"
                cobradoTexo = "Invitación"
        End Select

        ' TicketCobrado_PrintPage prints only selected rows, so in whole-table mode every row is
        ' selected first. In partial mode the user's own selection is what gets printed.
        If ImpTodoMesa = 0 Then
            For Each fila As DataGridViewRow In dgvPedidoCob.Rows
                fila.Selected = True
            Next
        End If
        ' Card-only charges never show this, because devuelto stays 0 for them.
        If (EstadoPago = 1 Or EstadoPago = 3) And devuelto <> 0 Then
            MsgBox("Hay que devolver " & Format(devuelto, "0.00"))
        End If
        ' PrintDocument.Print raises PrintPage before returning, which is why the grid must still
        ' hold the charged rows and their selection at this point.
        If Invita = 1 Then
            Dim TicketCobrado As New System.Drawing.Printing.PrintDocument
            AddHandler TicketCobrado.PrintPage, AddressOf TicketCobradoInvita_PrintPage
            TicketCobrado.PrinterSettings.PrinterName = "POS-80A"
            TicketCobrado.Print()
        Else
            Dim TicketCobrado As New System.Drawing.Printing.PrintDocument
            AddHandler TicketCobrado.PrintPage, AddressOf TicketCobrado_PrintPage
            TicketCobrado.PrinterSettings.PrinterName = "POS-80A"
            TicketCobrado.Print()
        End If


        ' Reloads in whole-table mode. Lines just marked TZCobrado 'S' drop out of the query, so
        ' only what is still owed remains.
        ActualizaDataLoad(mesaselect, Mid(Now, 1, 10))
        dgvPedidoCob.Enabled = False
        dgvPedidoCob.DefaultCellStyle.BackColor = Color.LightGray
        dgvPedidoCob.ClearSelection()
        ImpTodoMesa = 0
        ' When nothing unpaid is left for the table, the form closes and Ventas is shown;
        ' otherwise it stays open for the rest of the bill.
        If pedidoActual.Sum(Function(p) p.Total) = 0 Then
            Me.Dispose()
            Me.Close()
            Ventas.Show()
        End If
    End Sub
    ''' <summary>
    ''' Resets the highlighted box to "0". For the name box, that "0" is too short for the
    ''' 7-character rule, so the name must be typed again.
    ''' </summary>
    Private Sub ButtonLimpTk_Click(sender As Object, e As EventArgs) Handles ButtonLimpTk.Click
        If TextBoxEntregado.BackColor = Color.LightYellow Then
            TextBoxEntregado.Text = "0"
        End If

        If TextBoxPTarjeta.BackColor = Color.LightYellow Then
            TextBoxPTarjeta.Text = "0"
        End If

        If TextBoxQuienInvita.BackColor = Color.LightYellow Then
            TextBoxQuienInvita.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Manual multi-select for partial mode. A LightGray grid means the whole-table lock is on, so
    ''' any click just clears the selection.
    ''' </summary>
    Private Sub dgvPedido_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvPedidoCob.CellMouseUp
        'Si está bloqueado por cobro o punto sale
        Dim total As Decimal = 0D

        If dgvPedidoCob.DefaultCellStyle.BackColor = Color.LightGray Then
            dgvPedidoCob.ClearSelection()
            Exit Sub
        Else
            ' Lógica para seleccionar manualmente

            If e.RowIndex >= 0 Then
                Dim fila = dgvPedidoCob.Rows(e.RowIndex)

                ' Toggles the clicked row in filasSeleccionadas, so the first tap selects a row
                ' and a second tap deselects it. Header clicks have RowIndex -1 and are skipped
                ' above.
                If filasSeleccionadas.Contains(e.RowIndex) Then
                    filasSeleccionadas.Remove(e.RowIndex)
                    fila.Selected = False
                Else
                    filasSeleccionadas.Add(e.RowIndex)
                    fila.Selected = True
                End If

                ' The grid's own click selects only the clicked row when no modifier key is held,
                ' so the saved set is reapplied to restore every row picked earlier.
                ActualizarSeleccion()

                ' Sumar total de filas seleccionadas

                Dim n = 0

                ' The label total is Precio × Cantidad of each selected row: 2 × 3,50 plus 1 ×
                ' 1,20 shows 8,20. ButtonCobrR_Click sums the Total cells instead.
                For Each row As DataGridViewRow In dgvPedidoCob.SelectedRows
                    n = n + 1
                    total += Convert.ToDecimal(row.Cells("Precio").Value) * Convert.ToDecimal(row.Cells("Cantidad").Value)
                Next
                If n = 0 Then
                    total = 0
                End If

                ' Mostrar resultado
                lblTotalGeneral.Text = "Total: " & total.ToString("C2")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Makes the grid selection match filasSeleccionadas exactly: rows in the set are selected and
    ''' all others deselected.
    ''' </summary>
    Private Sub ActualizarSeleccion()
        ' Mantener la selección manual después de redibujar
        For Each fila As DataGridViewRow In dgvPedidoCob.Rows
            fila.Selected = filasSeleccionadas.Contains(fila.Index)
        Next
    End Sub
    ''' <summary>
    ''' Same as ActualizaDataLoad but ungrouped: one grid row per stored line, with its real TZID
    ''' and its own quantity, which partial-mode charging needs to mark exact lines. It is called
    ''' only from Button1_Click.
    ''' </summary>
    Private Sub ActualizaDataLoadUnd(TBMesa As String, TFecha As String)

        ' Same filters as the grouped query, without GROUP BY; the second branch again names
        ' products 12 and 13 from the categories table.
        Dim sql As String = "select  TZIDProducto,TZPrecio,TZCantidad,Nombre  ,TZTicket,TZMESA,TZID
        from Trazas2 INNER JOIN Productos ON IDProducto = TZIDProducto 
        where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha 
        and TZIDProducto > 200 and TZPALTOMENU <> 1
        union all
        select TZIDProducto,TZPrecio,TZCantidad,CATNombre as Nombre  ,TZTicket,TZMESA,TZID
        from Trazas2 INNER JOIN [TALVATIX].[dbo].[Categorias] ON CATID = TZIDProducto 
        where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha 
        and TZIDProducto in (12,13) and TZPALTOMENU <> 1"


        'Borramos el DataGridView
        dgvPedidoCob.DataSource = Nothing
        'Borramos la lista
        pedidoActual.Clear()

        Try
            Using conn As New SqlConnection(connectionString)
                conn.Open()
                Dim cmd As New SqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@Mesa", TBMesa)
                cmd.Parameters.AddWithValue("@Fecha", TFecha)
                Try
                    Dim reader As SqlDataReader = cmd.ExecuteReader
                    Dim pedidoOriginal As New List(Of ProductoPedido)
                    While reader.Read()
                        pedidoActual.Add(New ProductoPedido With
                     {
                    .IdProducto = Convert.ToInt32(reader("TZIDProducto")),
                    .NombreProducto = reader("Nombre").ToString(),
                    .Precio = Convert.ToDecimal(reader("TZPrecio")),
                    .Cantidad = Convert.ToInt32(reader("TZCantidad")),
                    .TZid = Convert.ToInt32(reader("TZid"))})

                    End While
                    ' TZid now carries each line's own id, which fills the hidden TZID column read
                    ' by ButtonCobrR_Click.
                    dgvPedidoCob.DataSource = pedidoActual

                    ActualizarDataGridViewlOAD()
                    conn.Close()
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket" & ex.Message, 0 + 16)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar el ticket: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the paid receipt from the grid's selected rows: header, ticket number, table, one
    ''' fixed-width line per row, the total with its VAT split, the payment text and the time.
    ''' Positions are in page units from the top, with each line moving yPos down by 15 to 30.
    ''' </summary>
    Private Sub TicketCobrado_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles TicketCobrado.PrintPage

        ' Posición inicial del texto en el ticket
        Dim xGlobal As Single = 1
        ' Despite its name, this is the 8-point font used for the body lines.
        Dim lineHeight As New Font("Courier New", 8, FontStyle.Bold)

        Dim yPos As Single = 20 ' Posición inicial (columna y)
        Dim subtotal As Double = 0
        'Imprimimos logo
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        'Datos de cabecera
        yPos += 55
        Dim fuenteEstandar As New Font("Courier New", 10, FontStyle.Bold)
        e.Graphics.DrawString("Calle Ejemplo 1", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("00000 Localidad Ejemplo", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("Telef. 900000000", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 30
        ' Ticket 1534 prints as Ticket-0000001534, and table "7" prints as Mesa: 007.
        Dim ticketTexto = "Ticket-" & NuevoNumTicket.ToString().PadLeft(10, "0")
        e.Graphics.DrawString(ticketTexto, lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 20
        Dim mesaTexto = "Mesa: " & mesaselect.ToString().PadLeft(3, "0")
        e.Graphics.DrawString(mesaTexto, lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 20
        'Cabecera
        e.Graphics.DrawString("Cant  Producto             Precio  Total", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15
        'linea para separar productos
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15

        ' Recorremos las filas seleccionadas para imprimir los detalles
        For Each row As DataGridViewRow In dgvPedidoCob.SelectedRows
            'Obtenemos los valores que hay en filas y columnas
            Dim cantidad As String = row.Cells("cantidad").Value.ToString().PadLeft(4) ' Columna Cantidad, alineada a la derecha
            Dim producto As String = row.Cells("producto").Value.ToString() ' Columna Producto
            Dim precio As String = Format(row.Cells("precio").Value, "0.00").PadLeft(7) ' Columna Precio, alineada a la derecha
            Dim total As String = Format(row.Cells("total").Value, "0.00").PadLeft(7) ' Columna Total, alineada a la derecha
            'completamos la linea del ticket
            ' Recortamos si el nombre del producto es muy largo
            Dim maxLength As Integer = 20 ' Longitud máxima del nombre
            If producto.Length > maxLength Then
                producto = producto.Substring(0, maxLength) ' Truncar si es necesario
            End If

            ' Quantity is right-aligned in 4 characters, the name padded to 20, and price and
            ' total to 7 each, all joined by single spaces. That gives 41 characters per line,
            ' beside the 40-dash separators.
            Dim line As String = $"{cantidad} {producto.PadRight(maxLength)} {precio} {total}"
            'Imprimimos columnas
            e.Graphics.DrawString(line, lineHeight, Brushes.Black, xGlobal, yPos)
            yPos += 15 ' Espaciado entre líneas
            ' Adds each printed row's total, so the receipt total covers exactly the rows listed
            ' above.
            subtotal = subtotal + row.Cells("total").Value
        Next
        ' Prices are treated as including 10% VAT: 42,30 / 1,1 = 38,4545… prints as a base of
        ' 38,45. VAT is what remains after that rounding, 3,85, so base and VAT add up to the
        ' printed total.
        Dim base As String = Format(subtotal / 1.1, "0.00")
        Dim iva As String = Format(subtotal - CDbl(base), "0.00")
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString($"TOTAL: {subtotal:0.00} €", New Font("Courier New", 14, FontStyle.Bold), Brushes.Black, xGlobal, yPos)
        yPos += 30
        e.Graphics.DrawString($"Base: {base}  IVA 10%: {iva}", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        ' Text set by ButtonCobrR_Click from the payment mode just before printing.
        e.Graphics.DrawString(CStr(cobradoTexo), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString(DateTime.Now.ToString(), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("¡Gracias por su visita!", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 30
        e.Graphics.DrawString("Empresa Ejemplo", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("CIF: A00000000", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        ' Everything is drawn on this single page, moving down one line per row however many rows
        ' there are.
        e.HasMorePages = False ' No hay más páginas
    End Sub
    ''' <summary>
    ''' Invitation receipt with the same rows, total and VAT layout as the paid one. It then prints
    ''' the authoriser's name and a blank signature area instead of the payment text.
    ''' </summary>
    Private Sub TicketCobradoInvita_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles TicketCobradoInvitacion.PrintPage

        ' Posición inicial del texto en el ticket
        Dim xGlobal As Single = 1
        Dim lineHeight As New Font("Courier New", 8, FontStyle.Bold)

        Dim yPos As Single = 20 ' Posición inicial (columna y)
        Dim subtotal As Double = 0
        'Imprimimos logo
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        'Datos de cabecera
        yPos += 55
        Dim fuenteEstandar As New Font("Courier New", 10, FontStyle.Bold)
        e.Graphics.DrawString("Calle Ejemplo 1", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("00000 Localidad Ejemplo", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("Telef. 900000000", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 30
        Dim ticketTexto = "Ticket-" & NuevoNumTicket.ToString().PadLeft(10, "0")
        e.Graphics.DrawString(ticketTexto, lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 20
        Dim mesaTexto = "Mesa: " & mesaselect.ToString().PadLeft(3, "0")
        e.Graphics.DrawString(mesaTexto, lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 20
        'Cabecera
        e.Graphics.DrawString("Cant  Producto             Precio  Total", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15
        'linea para separar productos
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15

        ' Recorremos las filas seleccionadas para imprimir los detalles
        For Each row As DataGridViewRow In dgvPedidoCob.SelectedRows
            'Obtenemos los valores que hay en filas y columnas
            Dim cantidad As String = row.Cells("cantidad").Value.ToString().PadLeft(4) ' Columna Cantidad, alineada a la derecha
            Dim producto As String = row.Cells("producto").Value.ToString() ' Columna Producto
            Dim precio As String = Format(row.Cells("precio").Value, "0.00").PadLeft(7) ' Columna Precio, alineada a la derecha
            Dim total As String = Format(row.Cells("total").Value, "0.00").PadLeft(7) ' Columna Total, alineada a la derecha
            'completamos la linea del ticket
            ' Recortamos si el nombre del producto es muy largo
            Dim maxLength As Integer = 20 ' Longitud máxima del nombre
            If producto.Length > maxLength Then
                producto = producto.Substring(0, maxLength) ' Truncar si es necesario
            End If

            Dim line As String = $"{cantidad} {producto.PadRight(maxLength)} {precio} {total}"
            'Imprimimos columnas
            e.Graphics.DrawString(line, lineHeight, Brushes.Black, xGlobal, yPos)
            yPos += 15 ' Espaciado entre líneas
            subtotal = subtotal + row.Cells("total").Value
        Next
        Dim base As String = Format(subtotal / 1.1, "0.00")
        Dim iva As String = Format(subtotal - CDbl(base), "0.00")
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString($"TOTAL: {subtotal:0.00} €", New Font("Courier New", 14, FontStyle.Bold), Brushes.Black, xGlobal, yPos)
        yPos += 30
        e.Graphics.DrawString($"Base: {base}  IVA 10%: {iva}", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 30
        e.Graphics.DrawString("INVITACIÖN", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 30
        e.Graphics.DrawString("Autorizado por", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 20
        ' Read from the text box at print time, so the name typed for the charge is what appears;
        ' ButtonCobrR_Click has already required at least 7 characters.
        e.Graphics.DrawString(TextBoxQuienInvita.Text.Trim, lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 20
        e.Graphics.DrawString("Firma", lineHeight, Brushes.Black, xGlobal, yPos)
        ' Leaves 200 units of empty paper under "Firma" for the signature.
        yPos = yPos + 200
        e.Graphics.DrawString("¡Gracias por su visita!", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 30
        e.Graphics.DrawString(DateTime.Now.ToString(), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("Empresa Ejemplo", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("CIF: A00000000", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.HasMorePages = False ' No hay más páginas
    End Sub
    ''' <summary>
    ''' Marks every unpaid line of one product on this table for today as paid, stamping the payment
    ''' amounts, invitation flag, time, worker, ticket and authoriser. It returns True once the
    ''' update has run; on any exception it shows a message and returns False (the Boolean default),
    ''' which makes ButtonCobrR_Click stop.
    ''' </summary>
    Private Function GuardarTicketProductoTodo(TMesa As String, Tidproducto As String, TTicket As String, pagoEf As String, pagoTj As String, Invita As String, QuienInvita As String) As Boolean

        ' Matching by product rather than line id is what lets one call cover all grouped lines of
        ' that product. TZCobrado = 'N' makes a repeated call for the same product match nothing.
        Dim sql As String = "update Trazas2 set TZEFECTIVO = @PagEfect, TZTARJETA = @PagTarj, TZESINVITACION = @Invita
        ,TZCobrado = 'S',TZFechaCobro = @FechaCobro
        ,TZIDTrabajadorCobro = @Trabajador,TZTicket = @Ticket,TZQUIENINVITA = @QuienInvita

         where TZMESA = @Mesa and cast(TZFecha as date) = @Fecha and TZIDProducto = @IdProducto 
        and TZCobrado = 'N'"
        Try
            Using conn As New SqlConnection(connectionString)
                conn.Open()
                Dim cmd As New SqlCommand(sql, conn)
                Dim da As New SqlDataAdapter(cmd)
                Dim dt As New DataTable()
                cmd.CommandTimeout = 100
                Try

                    ' The amount arrives as text; any dot becomes a comma before converting back
                    ' to Decimal, so a comma-decimal culture reads "12.30" as 12,30.
                    Dim pagoEfe As Decimal = Replace(pagoEf, ".", ",")
                    cmd.Parameters.AddWithValue("@PagEfect", pagoEfe)
                    Dim pagoTarj As Decimal = Replace(pagoTj, ".", ",")
                    cmd.Parameters.AddWithValue("@PagTarj", pagoTarj)
                    cmd.Parameters.AddWithValue("@Invita", Invita)
                    ' The charge time is sent as text in the current culture's date format.
                    cmd.Parameters.AddWithValue("@FechaCobro", CStr(Date.Now))
                    cmd.Parameters.AddWithValue("@Trabajador", trabajadorSeleccionadoID)
                    cmd.Parameters.AddWithValue("@Ticket", TTicket)
                    cmd.Parameters.AddWithValue("@QuienInvita", QuienInvita)
                    cmd.Parameters.AddWithValue("@Mesa", TMesa)
                    cmd.Parameters.AddWithValue("@Fecha", Mid(Now, 1, 10))
                    cmd.Parameters.AddWithValue("@IdProducto", Tidproducto)

                    ' Fill executes the UPDATE. It returns no rows, so dt stays empty and only the
                    ' side effect counts; an update that matched no lines still returns True.
                    da.Fill(dt)
                    Return True
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket de toda la mesa" & ex.Message, 0 + 16)
                    Exit Function
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al actualizar el producto: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Marks exactly one stored line, chosen by TZID, as paid, with the same stamped values and the
    ''' same True/False result as GuardarTicketProductoTodo.
    ''' </summary>
    Private Function GuardarTicketProductoParcial(TMesa As String, Tzid As String, TTicket As String, pagoEf As String, pagoTj As String, Invita As String, QuienInvita As String) As Boolean

        ' The table, date and unpaid conditions mean a line that has already been charged is left
        ' alone even if its id is sent again.
        Dim sql As String = "update Trazas2 Set TZEFECTIVO = @PagEfect, TZTARJETA = @PagTarj, TZESINVITACION = @Invita,TZCobrado = 'S'
        ,TZFechaCobro = @FechaCobro
        ,TZIDTrabajadorCobro = @Trabajador,TZTicket = @Ticket,TZQUIENINVITA = @QuienInvita

        where TZMESA = @Mesa And cast(TZFecha as date) = @Fecha and TZID = @Tzid and TZCobrado = 'N'"
        Try
            Using conn As New SqlConnection(connectionString)

                conn.Open()
                Dim cmd As New SqlCommand(sql, conn)
                Dim da As New SqlDataAdapter(cmd)
                Dim dt As New DataTable()
                cmd.CommandTimeout = 100
                Try

                    Dim pagoEfe As Decimal = Replace(pagoEf, ".", ",")
                    cmd.Parameters.AddWithValue("@PagEfect", pagoEfe)
                    Dim pagoTarj As Decimal = Replace(pagoTj, ".", ",")
                    cmd.Parameters.AddWithValue("@PagTarj", pagoTarj)
                    cmd.Parameters.AddWithValue("@Invita", Invita)
                    cmd.Parameters.AddWithValue("@FechaCobro", CStr(Date.Now))
                    cmd.Parameters.AddWithValue("@Trabajador", trabajadorSeleccionadoID)
                    cmd.Parameters.AddWithValue("@Ticket", TTicket)
                    cmd.Parameters.AddWithValue("@QuienInvita", QuienInvita)
                    cmd.Parameters.AddWithValue("@Mesa", TMesa)
                    cmd.Parameters.AddWithValue("@Fecha", Mid(Now, 1, 10))
                    cmd.Parameters.AddWithValue("@Tzid", Tzid)
                    da.Fill(dt)
                    Return True
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket" & ex.Message, 0 + 16)
                    Exit Function
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al cargar el producto: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Whole-table menu charge. It marks all unpaid product-12 lines for this table and date, plus
    ''' every unpaid line that shares a TZIDSUBMENU with one of them. The query selects product 12
    ''' itself, so one call covers every product-12 grid row, and later calls for other product-12
    ''' rows match nothing.
    ''' </summary>
    Private Function GuardarTicketProductoMenu(TMesa As String, Tidproducto As String, TTicket As String, pagoEf As String, pagoTj As String, Invita As String, QuienInvita As String) As Boolean

        ' The subquery collects the submenu ids of the unpaid product-12 lines of the same table
        ' and date. A menu line whose TZIDSUBMENU is NULL never matches IN, but the TZIDProducto =
        ' 12 test still marks it.
        Dim sql As String = "update Trazas2 set TZEFECTIVO = @PagEfect, TZTARJETA = @PagTarj, TZESINVITACION = @Invita
        ,TZCobrado = 'S',TZFechaCobro = @FechaCobro
        ,TZIDTrabajadorCobro = @Trabajador,TZTicket = @Ticket,TZQUIENINVITA = @QuienInvita
        WHERE TZMESA = @Mesa
        AND CAST(TZFecha AS DATE) = @Fecha
        AND TZCobrado = 'N'
        AND ( TZIDProducto = 12 
        OR TZIDSUBMENU IN (SELECT TZIDSUBMENU
            FROM trazas2
            WHERE TZMESA = @Mesa
              AND CAST(TZFecha AS DATE) = @Fecha
              AND TZCobrado = 'N'
              AND TZIDProducto = 12))"


        Try
            Using conn As New SqlConnection(connectionString)
                conn.Open()
                Dim cmd As New SqlCommand(sql, conn)
                Dim da As New SqlDataAdapter(cmd)
                Dim dt As New DataTable()
                cmd.CommandTimeout = 100
                Try

                    Dim pagoEfe As Decimal = Replace(pagoEf, ".", ",")
                    cmd.Parameters.AddWithValue("@PagEfect", pagoEfe)
                    Dim pagoTarj As Decimal = Replace(pagoTj, ".", ",")
                    cmd.Parameters.AddWithValue("@PagTarj", pagoTarj)
                    cmd.Parameters.AddWithValue("@Invita", Invita)
                    cmd.Parameters.AddWithValue("@FechaCobro", CStr(Date.Now))
                    cmd.Parameters.AddWithValue("@Trabajador", trabajadorSeleccionadoID)
                    cmd.Parameters.AddWithValue("@Ticket", TTicket)
                    cmd.Parameters.AddWithValue("@QuienInvita", QuienInvita)
                    cmd.Parameters.AddWithValue("@Mesa", TMesa)
                    cmd.Parameters.AddWithValue("@Fecha", Mid(Now, 1, 10))
                    da.Fill(dt)
                    Return True
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket de toda la mesa" & ex.Message, 0 + 16)
                    Exit Function
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al actualizar el producto: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Partial menu charge. It takes the TZIDSUBMENU of the one selected product-12 line (found by
    ''' TZID) and marks every unpaid line of this table and date with that submenu id, including the
    ''' menu line itself when its own TZIDSUBMENU is set.
    ''' </summary>
    Private Function GuardarTicketProductoMenuP(TMesa As String, TzidU As String, TTicket As String, pagoEf As String, pagoTj As String, Invita As String, QuienInvita As String) As Boolean

        ' If that TZID is already paid or is not product 12, the subquery is empty and no line is
        ' updated, yet the function still returns True.
        Dim sql As String = "update Trazas2 set TZEFECTIVO = @PagEfect, TZTARJETA = @PagTarj, TZESINVITACION = @Invita
        ,TZCobrado = 'S',TZFechaCobro = @FechaCobro
        ,TZIDTrabajadorCobro = @Trabajador,TZTicket = @Ticket,TZQUIENINVITA = @QuienInvita
        WHERE TZMESA = @Mesa
        AND CAST(TZFecha AS DATE) = @Fecha
        AND TZCobrado = 'N'
        AND (TZIDSUBMENU IN (
            SELECT TZIDSUBMENU
            FROM trazas2
            WHERE TZMESA = @Mesa
              AND CAST(TZFecha AS DATE) = @Fecha
              AND TZCobrado = 'N'
              AND TZIDProducto = 12
              AND TZID = @TzidU))"

        Try
            Using conn As New SqlConnection(connectionString)
                conn.Open()
                Dim cmd As New SqlCommand(sql, conn)
                Dim da As New SqlDataAdapter(cmd)
                Dim dt As New DataTable()
                cmd.CommandTimeout = 100
                Try

                    Dim pagoEfe As Decimal = Replace(pagoEf, ".", ",")
                    cmd.Parameters.AddWithValue("@PagEfect", pagoEfe)
                    Dim pagoTarj As Decimal = Replace(pagoTj, ".", ",")
                    cmd.Parameters.AddWithValue("@PagTarj", pagoTarj)
                    cmd.Parameters.AddWithValue("@Invita", Invita)
                    cmd.Parameters.AddWithValue("@FechaCobro", CStr(Date.Now))
                    cmd.Parameters.AddWithValue("@Trabajador", trabajadorSeleccionadoID)
                    cmd.Parameters.AddWithValue("@Ticket", TTicket)
                    cmd.Parameters.AddWithValue("@QuienInvita", QuienInvita)
                    cmd.Parameters.AddWithValue("@Mesa", TMesa)
                    cmd.Parameters.AddWithValue("@Fecha", Mid(Now, 1, 10))
                    cmd.Parameters.AddWithValue("@TzidU", TzidU)
                    ' Same execution through Fill and the same False-on-exception handling as the
                    ' other update functions.
                    da.Fill(dt)
                    Return True
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket de toda la mesa" & ex.Message, 0 + 16)
                    Exit Function
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al actualizar el producto: " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Prints a bill before charging: the whole table in whole-table mode, or only the selected
    ''' rows in partial mode. Nothing is written to the database.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If ImpTodoMesa = 0 Then
            Dim ImprimeTicketC As New System.Drawing.Printing.PrintDocument
            AddHandler ImprimeTicketC.PrintPage, AddressOf TicketImpresoC_PrintPage
            ImprimeTicketC.PrinterSettings.PrinterName = "POS-80A"
            ImprimeTicketC.Print()
        Else
            Dim ImprimeTicketC As New System.Drawing.Printing.PrintDocument
            AddHandler ImprimeTicketC.PrintPage, AddressOf TicketImpresoCSEL_PrintPage
            ImprimeTicketC.PrinterSettings.PrinterName = "POS-80A"
            ImprimeTicketC.Print()
        End If

    End Sub

    ''' <summary>
    ''' Pre-charge bill for all grid rows. It uses the same layout and VAT split as the paid
    ''' receipt, but has no ticket number and no payment text.
    ''' </summary>
    Private Sub TicketImpresoC_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles ImprimeTicketC.PrintPage
        ' Posición inicial del texto en el ticket
        Dim xGlobal As Single = 1 ' Margen izquierdo
        Dim lineHeight As New Font("Courier New", 8, FontStyle.Bold)
        Dim yPos As Single = 20 ' Posición inicial
        Dim subtotal As Double = 0
        'Imprimimos logo
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        'Datos de cabecera
        yPos += 55
        Dim fuenteEstandar As New Font("Courier New", 10, FontStyle.Bold)
        e.Graphics.DrawString("Calle Ejemplo 1", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("00000 Localidad Ejemplo", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("Telef. 900000000", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 30

        Dim mesaTexto = "Mesa: " & mesaselect.ToString().PadLeft(3, "0")
        e.Graphics.DrawString(mesaTexto, lineHeight, Brushes.Black, xGlobal, yPos)

        yPos += 20
        'Cabecera
        e.Graphics.DrawString("Cant  Producto             Precio  Total", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15
        'linea para separar productos
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15
        ' Walks Rows, not SelectedRows, so the locked and unselected grid of whole-table mode
        ' still prints every line.
        For Each row As DataGridViewRow In dgvPedidoCob.Rows
            'Obtenemos los valores que hay en filas y columnas
            Dim cantidad As String = row.Cells("Cantidad").Value.ToString().PadLeft(4) ' Columna Cantidad, alineada a la derecha
            Dim producto As String = row.Cells("Producto").Value.ToString() ' Columna Producto
            Dim precio As String = Format(row.Cells("Precio").Value, "0.00").PadLeft(7) ' Columna Precio, alineada a la derecha
            Dim total As String = Format(row.Cells("Total").Value, "0.00").PadLeft(7) ' Columna Total, alineada a la derecha
            'completamos la linea del ticket
            ' Recortamos si el nombre del producto es muy largo
            Dim maxLength As Integer = 20 ' Longitud máxima del nombre
            If producto.Length > maxLength Then
                producto = producto.Substring(0, maxLength) ' Truncar si es necesario
            End If

            Dim line As String = $"{cantidad} {producto.PadRight(maxLength)} {precio} {total}"
            'Imprimimos columnas
            e.Graphics.DrawString(line, lineHeight, Brushes.Black, xGlobal, yPos)
            yPos += 15 ' Espaciado entre líneas
            subtotal = subtotal + row.Cells("total").Value
        Next
        ' Same VAT-inclusive 10% split as the paid receipt.
        Dim base As String = Format(subtotal / 1.1, "0.00")
        Dim iva As String = Format(subtotal - CDbl(base), "0.00")
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString($"TOTAL: {subtotal:0.00} €", New Font("Courier New", 14, FontStyle.Bold), Brushes.Black, xGlobal, yPos)
        yPos += 30
        e.Graphics.DrawString($"Base: {base}  IVA 10%: {iva}", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString(DateTime.Now.ToString(), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("¡Gracias por su visita!", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 30
        e.Graphics.DrawString("Empresa Ejemplo", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("CIF: A00000000", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.HasMorePages = False ' No hay más páginas
    End Sub
    ''' <summary>
    ''' Partial-mode bill, matching TicketImpresoC_PrintPage except that only the selected rows and
    ''' their sum are printed; with nothing selected it prints a total of 0,00.
    ''' </summary>
    Private Sub TicketImpresoCSEL_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles ImprimeTicketCSEL.PrintPage
        Dim xGlobal As Single = 1 ' Margen izquierdo
        Dim lineHeight As New Font("Courier New", 8, FontStyle.Bold)
        Dim yPos As Single = 20 ' Posición inicial
        Dim subtotal As Double = 0
        'Imprimimos logo
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        'Datos de cabecera
        yPos += 55
        Dim fuenteEstandar As New Font("Courier New", 10, FontStyle.Bold)
        e.Graphics.DrawString("Calle Ejemplo 1", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("00000 Localidad Ejemplo", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 15
        e.Graphics.DrawString("Telef. 900000000", fuenteEstandar, Brushes.Black, xGlobal, yPos)
        yPos += 30

        Dim mesaTexto = "Mesa: " & mesaselect.ToString().PadLeft(3, "0")
        e.Graphics.DrawString(mesaTexto, lineHeight, Brushes.Black, xGlobal, yPos)

        yPos += 20
        'Cabecera
        e.Graphics.DrawString("Cant  Producto             Precio  Total", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15
        'linea para separar productos
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos += 15

        ' Recorremos las filas seleccionadas para imprimir los detalles
        For Each row As DataGridViewRow In dgvPedidoCob.SelectedRows
            'Obtenemos los valores que hay en filas y columnas
            Dim cantidad As String = row.Cells("Cantidad").Value.ToString().PadLeft(4) ' Columna Cantidad, alineada a la derecha
            Dim producto As String = row.Cells("Producto").Value.ToString() ' Columna Producto
            Dim precio As String = Format(row.Cells("Precio").Value, "0.00").PadLeft(7) ' Columna Precio, alineada a la derecha
            Dim total As String = Format(row.Cells("Total").Value, "0.00").PadLeft(7) ' Columna Total, alineada a la derecha
            'completamos la linea del ticket
            ' Recortamos si el nombre del producto es muy largo
            Dim maxLength As Integer = 20 ' Longitud máxima del nombre
            If producto.Length > maxLength Then
                producto = producto.Substring(0, maxLength) ' Truncar si es necesario
            End If

            Dim line As String = $"{cantidad} {producto.PadRight(maxLength)} {precio} {total}"
            'Imprimimos columnas
            e.Graphics.DrawString(line, lineHeight, Brushes.Black, xGlobal, yPos)
            yPos += 15 ' Espaciado entre líneas
            subtotal = subtotal + row.Cells("total").Value
        Next
        Dim base As String = Format(subtotal / 1.1, "0.00")
        Dim iva As String = Format(subtotal - CDbl(base), "0.00")
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString($"TOTAL: {subtotal:0.00} €", New Font("Courier New", 14, FontStyle.Bold), Brushes.Black, xGlobal, yPos)
        yPos += 30
        e.Graphics.DrawString($"Base: {base}  IVA 10%: {iva}", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString(New String("-"c, 40), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString(DateTime.Now.ToString(), lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("¡Gracias por su visita!", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 30
        e.Graphics.DrawString("Empresa Ejemplo", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.Graphics.DrawString("CIF: A00000000", lineHeight, Brushes.Black, xGlobal, yPos)
        yPos = yPos + 15
        e.HasMorePages = False ' No hay más páginas
    End Sub

    ''' <summary>
    ''' Sends a fixed five-byte command straight to the printer through a FileStream on a path built
    ''' from the printer name, without going through PrintDocument or any of the print handlers.
    ''' </summary>
    Private Sub ButtonaBRIRcAJON_Click(sender As Object, e As EventArgs) Handles ButtonaBRIRcAJON.Click
        Dim impresora As String = "POS-80A"
        Dim comando As Byte() = {27, 112, 0, 25, 250}
        ' The Using block closes the stream as soon as the bytes are written.
        Using pd As New FileStream("\\\" & impresora, FileMode.OpenOrCreate)

            pd.Write(comando, 0, comando.Length)

        End Using
    End Sub

    Private Sub Abrir_CajonC_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles Abrir_cajonC.PrintPage

    End Sub
End Class
