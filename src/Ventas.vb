' Runs the order screen for one table: category buttons fill the product panels, each product
' click inserts or updates a row in Trazas2, and a grid click removes units, with each change also
' logged through AñadirMovimiento under a numeric code. A table's lines are its unpaid rows
' (TZCobrado = 'N') of the current date, keyed by the shared mesaselect. pedidoActual is the list
' bound to dgvPedido; ActualizaDataLoad clears and refills it from the database after each add or
' removal, and ActualizaDataColor repaints sent lines after a reload. Three mode flags route the
' on-screen keypad to the price, table or quantity label, and two print paths produce a kitchen
' comanda and a customer ticket.
Imports System.Data.SqlClient
Public Class Ventas
    ''' <summary>
    ''' Every query in this form opens its own short-lived connection from this string, except
    ''' ActualizaEnvioComanda, which connects with CadenaConexionBetania instead.
    ''' </summary>
    Dim connectionString As String = CadenaConexionBetania2
    ''' <summary>
    ''' Mirror of the order lines bound to dgvPedido, one entry per grouped line rather than per
    ''' stored row. ActualizaDataLoad clears and refills it from the database, so entries that
    ''' Producto_Click or dgvPedido_CellClick add or change here last only until the next reload.
    ''' </summary>
    Dim pedidoActual As New List(Of ProductoPedido)()
    ''' <summary>
    ''' Ticket number of the table's open row, held as a string, or 0 when BuscarTicketMesa finds
    ''' none. A failed lookup leaves the previous value in place. dgvPedido_CellClick passes it to
    ''' AñadirMovimiento when units are removed.
    ''' </summary>
    Dim BusTicket As Object = 0
    ''' <summary>
    ''' One above the highest stored TZTicket, set by BuscarTicketLibre when a product is clicked
    ''' while the grid is empty.
    ''' </summary>
    Dim TicketLibre As Object = 0
    ''' <summary>
    ''' Keypad mode flags. Each of the three mode buttons sets one of them to 1 and the other two to
    ''' 0, and every digit handler appends to the label whose flag is 1. All three start at 0, so
    ''' the keypad changes nothing until a mode is chosen. They hold Integers in Object fields and
    ''' are compared late-bound.
    ''' </summary>
    Dim UsoCambioPrecio As Object = 0
    Dim UsoCambioMesa As Object = 0
    Dim UsoCantidad As Object = 0
    ''' <summary>
    ''' Set by ImprimirComandaCarta_PrintPage when its query or connection fails. Button8_Click
    ''' resets it before printing and reads it afterwards to decide whether lines get marked as
    ''' sent.
    ''' </summary>
    Dim ComandaFallida As Boolean = False

    ''' <summary>
    ''' Order matters here. ConfigurarDataGridView must create the bound columns before
    ''' ActualizaDataLoad binds pedidoActual, because AutoGenerateColumns is off, and
    ''' ActualizaDataColor needs the rows that the load created. Mid(Date.Now, 1, 10) is the first
    ''' ten characters of the current date-time text in the machine's culture, which is the date
    ''' part alone for a day-month-year format with a four-digit year.
    ''' </summary>
    Private Sub pruebaventas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.LabelMesa.Text = mesaselect
        CargarCategorias()
        ConfigurarDataGridView()
        ActualizaDataLoad(mesaselect, Mid(Date.Now, 1, 10))
        ActualizaDataColor()
    End Sub
    ''' <summary>
    ''' Rebuilds the category strip with one 100x50 button per category whose CATDEPARTAMENTO and
    ''' CATENUSO are both 0, in name order. The CATID goes into Tag so that Categoria_Click can pass
    ''' it on to CargarProductos. On a query error a message is shown, and any buttons added before
    ''' the failure stay in the panel.
    ''' </summary>
    Private Sub CargarCategorias()
        ' Limpiar el FlowLayoutPanel antes de agregar nuevos botones
        flpCategorias.Controls.Clear()

        ' Consulta SQL para obtener las categorías
        Dim sqlQuery As String = "SELECT CATID as IdCategoria,CATNombre as NombreCategoria FROM TALVATIX.dbo.Categorias where CATDEPARTAMENTO = 0 and CATENUSO = 0
         order by CATNombre"

        Try
            ' Conectar a la base de datos y ejecutar la consulta
            Using connection As New SqlConnection(connectionString)
                connection.Open()
                Using command As New SqlCommand(sqlQuery, connection)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        While reader.Read()
                            ' Crear un botón por cada categoría
                            Dim btn As New Button()
                            btn.Text = reader("NombreCategoria").ToString() ' Obtener el nombre de la categoría
                            btn.Tag = reader("IdCategoria") ' Guardar el ID en la propiedad Tag
                            btn.Width = 100
                            btn.Height = 50
                            btn.BackColor = Color.LightBlue
                            ' All category buttons share one handler, and the clicked button
                            ' arrives as sender.
                            AddHandler btn.Click, AddressOf Categoria_Click
                            ' Agregar el botón al FlowLayoutPanel
                            flpCategorias.Controls.Add(btn)
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al cargar las categorías: " & ex.Message)
        End Try
    End Sub
    Private Sub Categoria_Click(sender As Object, e As EventArgs)
        'Selección de la categoría:Al hacer clic en una categoría, se obtiene el ID almacenado en el Tag del botón. Esto se utiliza para cargar los productos.
        Dim btn As Button = CType(sender, Button)
        ' CInt converts the CATID that CargarCategorias stored in Tag; a button whose Tag is not
        ' numeric would throw here.
        Dim idCategoria As Integer = CInt(btn.Tag)
        CargarProductos(idCategoria)
    End Sub

    ''' <summary>
    ''' Chooses the data source by category id. Ids 12 and 14 read the day's entries from the MENUS
    ''' table into the dish panels, while 13 and every other id read Productos into flpProductos.
    ''' Each product button carries an anonymous object in Tag with IdProducto, NombreProducto and
    ''' Precio, which Producto_Click reads late-bound, so those three member names must stay
    ''' identical in every branch.
    ''' </summary>
    Private Sub CargarProductos(idCategoria As Integer)
        Dim query As String
        Select Case idCategoria
            Case 12 'Menus infantil
                ' Category 12 runs three queries, one each for MUCATEGORIA 2, 3 and 4, filtered on
                ' MUIDINFANTIL = 7 and today's MUFECHA. Each fills its own panel and sits in its
                ' own Try, so a failing query leaves only its panel empty while the others still
                ' load. The price column is the constant 0, so these buttons show a zero amount
                ' and add lines at price 0 unless price mode is active.
                query = "SELECT MUID as IdProducto,MUNOMBRE as NombreProducto,0 as precio,MUCATEGORIA FROM TALVATIX.dbo.MENUS
        where MUFECHA = @Fecha and MUIDINFANTIL = 7 and MUCATEGORIA = 2"
                Try
                    ' Limpiar productos existentes
                    flpProductos.Controls.Clear()
                    flpplatos1.Controls.Clear()
                    flpplatos2.Controls.Clear()
                    flppostres.Controls.Clear()


                    ' Conexión a la base de datos
                    Using connection As New SqlConnection(connectionString)
                        connection.Open()

                        ' Crear el comando SQL
                        Using command As New SqlCommand(query, connection)
                            ' @Fecha is the ten-character date text from Mid(Date.Now, 1, 10), so
                            ' its form follows the machine's date format.
                            command.Parameters.AddWithValue("@Fecha", Mid(Date.Now, 1, 10))
                            Using reader As SqlDataReader = command.ExecuteReader()
                                While reader.Read()
                                    ' Crear un botón para cada producto del menu
                                    Dim btn As New Button()
                                    ' The query aliases the column as lower-case precio;
                                    ' SqlDataReader falls back to a case-insensitive name match,
                                    ' so reader("Precio") still finds it.
                                    btn.Text = reader("NombreProducto").ToString() & vbCrLf & Convert.ToDecimal(reader("Precio")).ToString("C2")
                                    ' An anonymous type: Producto_Click reads these members
                                    ' through late binding, so renaming one breaks that handler at
                                    ' run time rather than at compile time.
                                    btn.Tag = New With {.IdProducto = reader("IdProducto"), .NombreProducto = reader("NombreProducto").ToString(), .Precio = Convert.ToDecimal(reader("Precio"))}
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = Color.LightCoral
                                    AddHandler btn.Click, AddressOf Producto_Click
                                    flpplatos1.Controls.Add(btn)
                                End While
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error al cargar los platos del menu: " & ex.Message)
                End Try
                ' Same day and MUIDINFANTIL value as above; MUCATEGORIA 3 rows go to flpplatos2.
                query = "SELECT MUID as IdProducto,MUNOMBRE as NombreProducto,0 as precio,MUCATEGORIA FROM TALVATIX.dbo.MENUS
                where MUFECHA = @Fecha and MUIDINFANTIL = 7 and MUCATEGORIA = 3"
                Try


                    ' Limpiar productos existentes
                    flpplatos2.Controls.Clear()
                    ' Conexión a la base de datos
                    Using connection As New SqlConnection(connectionString)
                        connection.Open()

                        ' Crear el comando SQL
                        Using command As New SqlCommand(query, connection)
                            command.Parameters.AddWithValue("@Fecha", Mid(Date.Now, 1, 10))
                            Using reader As SqlDataReader = command.ExecuteReader()
                                While reader.Read()
                                    ' Crear un botón para cada producto del menu
                                    Dim btn As New Button()
                                    btn.Text = reader("NombreProducto").ToString() & vbCrLf & Convert.ToDecimal(reader("Precio")).ToString("C2")
                                    btn.Tag = New With {.IdProducto = reader("IdProducto"), .NombreProducto = reader("NombreProducto").ToString(), .Precio = Convert.ToDecimal(reader("Precio"))}
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = Color.LightSalmon
                                    AddHandler btn.Click, AddressOf Producto_Click
                                    flpplatos2.Controls.Add(btn)
                                End While
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error al cargar los platos del menu: " & ex.Message)
                End Try
                ' MUCATEGORIA 4 rows fill flppostres, the last panel of this branch.
                query = "SELECT MUID as IdProducto,MUNOMBRE as NombreProducto,0 as precio,MUCATEGORIA FROM TALVATIX.dbo.MENUS
        where MUFECHA = @Fecha and MUIDINFANTIL = 7 and MUCATEGORIA = 4"

                Try


                    ' Limpiar productos existentes

                    flppostres.Controls.Clear()
                    ' Conexión a la base de datos
                    Using connection As New SqlConnection(connectionString)
                        connection.Open()

                        ' Crear el comando SQL
                        Using command As New SqlCommand(query, connection)
                            command.Parameters.AddWithValue("@Fecha", Mid(Date.Now, 1, 10))
                            Using reader As SqlDataReader = command.ExecuteReader()
                                While reader.Read()
                                    ' Crear un botón para cada producto del menu
                                    Dim btn As New Button()
                                    btn.Text = reader("NombreProducto").ToString() & vbCrLf & Convert.ToDecimal(reader("Precio")).ToString("C2")
                                    btn.Tag = New With {.IdProducto = reader("IdProducto"), .NombreProducto = reader("NombreProducto").ToString(), .Precio = Convert.ToDecimal(reader("Precio"))}
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = Color.LightPink
                                    AddHandler btn.Click, AddressOf Producto_Click
                                    flppostres.Controls.Add(btn)
                                End While
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error al cargar los platos del menu: " & ex.Message)
                End Try
            Case 14
                ' Category 14 follows the same pattern with MUIDINFANTIL = 1 but loads only
                ' MUCATEGORIA 3 and 4, so flpplatos1 is cleared and stays empty.
                query = "SELECT MUID as IdProducto,MUNOMBRE as NombreProducto,0 as precio,MUCATEGORIA FROM TALVATIX.dbo.MENUS
                where MUFECHA = @Fecha and MUIDINFANTIL = 1 and MUCATEGORIA = 3"
                Try


                    ' Limpiar productos existentes
                    flpProductos.Controls.Clear()
                    flpplatos1.Controls.Clear()
                    flpplatos2.Controls.Clear()
                    flppostres.Controls.Clear()
                    ' Conexión a la base de datos
                    Using connection As New SqlConnection(connectionString)
                        connection.Open()

                        ' Crear el comando SQL
                        Using command As New SqlCommand(query, connection)
                            command.Parameters.AddWithValue("@Fecha", Mid(Date.Now, 1, 10))
                            Using reader As SqlDataReader = command.ExecuteReader()
                                While reader.Read()
                                    ' Crear un botón para cada producto del menu
                                    Dim btn As New Button()
                                    btn.Text = reader("NombreProducto").ToString() & vbCrLf & Convert.ToDecimal(reader("Precio")).ToString("C2")
                                    btn.Tag = New With {.IdProducto = reader("IdProducto"), .NombreProducto = reader("NombreProducto").ToString(), .Precio = Convert.ToDecimal(reader("Precio"))}
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = Color.LightSalmon
                                    AddHandler btn.Click, AddressOf Producto_Click
                                    flpplatos2.Controls.Add(btn)
                                End While
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error al cargar los platos del menu: " & ex.Message)
                End Try
                query = "SELECT MUID as IdProducto,MUNOMBRE as NombreProducto,0 as precio,MUCATEGORIA FROM TALVATIX.dbo.MENUS
        where MUFECHA = @Fecha and MUIDINFANTIL = 1 and MUCATEGORIA = 4"

                Try


                    ' Limpiar productos existentes

                    flppostres.Controls.Clear()
                    ' Conexión a la base de datos
                    Using connection As New SqlConnection(connectionString)
                        connection.Open()

                        ' Crear el comando SQL
                        Using command As New SqlCommand(query, connection)
                            command.Parameters.AddWithValue("@Fecha", Mid(Date.Now, 1, 10))
                            Using reader As SqlDataReader = command.ExecuteReader()
                                While reader.Read()
                                    ' Crear un botón para cada producto del menu
                                    Dim btn As New Button()
                                    btn.Text = reader("NombreProducto").ToString() & vbCrLf & Convert.ToDecimal(reader("Precio")).ToString("C2")
                                    btn.Tag = New With {.IdProducto = reader("IdProducto"), .NombreProducto = reader("NombreProducto").ToString(), .Precio = Convert.ToDecimal(reader("Precio"))}
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = Color.LightPink
                                    AddHandler btn.Click, AddressOf Producto_Click
                                    flppostres.Controls.Add(btn)
                                End While
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error al cargar los platos del menu: " & ex.Message)
                End Try

            Case 13
                'BEBIDAS
                query = "SELECT IdProducto, nombre as NombreProducto, Precio,IdCategoria as MUCATEGORIA FROM Productos WHERE IdCategoria = 13  and enuso = 0 order by nombre"
                ' Category 13 reads Productos directly, with the id written into the SQL text, and
                ' lists only rows with enuso = 0, by name, as 100x90 buttons in flpProductos.
                Try


                    ' Limpiar productos existentes
                    flpProductos.Controls.Clear()
                    flpplatos1.Controls.Clear()
                    flpplatos2.Controls.Clear()
                    flppostres.Controls.Clear()
                    ' Conexión a la base de datos
                    Using connection As New SqlConnection(connectionString)
                        connection.Open()

                        ' Crear el comando SQL
                        Using command As New SqlCommand(query, connection)
                            Using reader As SqlDataReader = command.ExecuteReader()
                                While reader.Read()
                                    ' Crear un botón para cada producto del menu
                                    Dim btn As New Button()
                                    btn.Text = reader("NombreProducto").ToString() & vbCrLf & Convert.ToDecimal(reader("Precio")).ToString("C2")
                                    btn.Tag = New With {.IdProducto = reader("IdProducto"), .NombreProducto = reader("NombreProducto").ToString(), .Precio = Convert.ToDecimal(reader("Precio"))}
                                    btn.Width = 100
                                    btn.Height = 90
                                    btn.BackColor = Color.LightGray
                                    AddHandler btn.Click, AddressOf Producto_Click
                                    flpProductos.Controls.Add(btn)
                                End While
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error al cargar los productos: " & ex.Message)
                End Try
            ' Every other category id uses the parameterised Productos query with larger 160x80
            ' buttons and the same Tag shape. An id with no product rows leaves flpProductos empty
            ' after the clears.
            Case Else
                'CARTA GENERLAL
                query = "SELECT IdProducto, nombre as NombreProducto, Precio,0 as MUCATEGORIA FROM Productos WHERE IdCategoria = @IdCategoria and enuso = 0 order by nombre"

                Try
                    ' Limpiar productos existentes
                    flpProductos.Controls.Clear()
                    flpplatos1.Controls.Clear()
                    flpplatos2.Controls.Clear()
                    flppostres.Controls.Clear()
                    ' Conexión a la base de datos
                    Using connection As New SqlConnection(connectionString)
                        connection.Open()

                        ' Crear el comando SQL
                        Using command As New SqlCommand(query, connection)
                            command.Parameters.AddWithValue("@IdCategoria", idCategoria) ' Agregar parámetro para evitar inyección SQL

                            Using reader As SqlDataReader = command.ExecuteReader()

                                While reader.Read()
                                    ' Crear un botón para cada producto
                                    Dim btn As New Button()

                                    ' Almacenar el IdProducto y Precio en la propiedad Tag
                                    btn.Text = reader("NombreProducto").ToString() & vbCrLf & Convert.ToDecimal(reader("Precio")).ToString("C2")
                                    btn.Tag = New With {.IdProducto = reader("IdProducto"), .NombreProducto = reader("NombreProducto").ToString(), .Precio = Convert.ToDecimal(reader("Precio"))}
                                    btn.Width = 160
                                    btn.Height = 80
                                    btn.BackColor = Color.LightGray
                                    ' Asignar evento Click para que muestre el Precio
                                    AddHandler btn.Click, AddressOf Producto_Click

                                    ' Agregar el botón al FlowLayoutPanel
                                    flpProductos.Controls.Add(btn)
                                End While
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Error al cargar los productos: " & ex.Message)
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Looks up the table's unpaid rows of today and keeps the TZTicket of the first row returned,
    ''' as a string, in BusTicket, or 0 when there are none. With no ORDER BY, the server decides
    ''' which row comes first when several match. A failed Fill shows a message and exits without
    ''' touching BusTicket.
    ''' </summary>
    Private Sub BuscarTicketMesa(TBMesa As String) 'busca el ticket abierto de la mesa y lo pone en BusTicket
        Dim squery As String = "select * from Trazas2 where tzmesa = @Mesa and TZCobrado = 'N' and cast(tzfecha as date) = @Fecha"
        Try
            ' Conectar a la base de datos y ejecutar la consulta
            Using connection As New SqlConnection(connectionString)
                connection.Open()


                ' Crear el comando SQL
                Dim command As New SqlCommand(squery, connection)
                command.Parameters.AddWithValue("@Mesa", TBMesa)
                command.Parameters.AddWithValue("@Fecha", CStr(Date.Now))
                Dim adapter2 As New SqlDataAdapter(command)
                Dim dt As New DataTable
                ' The timeout is set on the command the adapter wraps, so it applies to the Fill
                ' below.
                command.CommandTimeout = 100 ' Temps exprimit en segons ( per defecte és de 30 )
                Try
                    adapter2.Fill(dt)
                    If dt.Rows.Count > 0 Then
                        BusTicket = Convert.ToString(dt.Rows(0)("TZTicket"))
                    Else
                        BusTicket = 0
                    End If
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket", 16)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar el ticket: " & ex.Message)
        End Try

    End Sub
    Private Sub AñadirProductoEXISTENTE(TBMesa As String) 'busca el ticket abierto de la mesa y lo pone en BusTicket
        Dim squery As String = "select * from Trazas2 where tzmesa = @Mesa and TZCobrado = 'N' and cast(tzfecha as date) = @Fecha"
        Try
            ' Conectar a la base de datos y ejecutar la consulta
            Using connection As New SqlConnection(connectionString)
                connection.Open()


                ' Crear el comando SQL
                Dim command As New SqlCommand(squery, connection)
                command.Parameters.AddWithValue("@Mesa", TBMesa)
                command.Parameters.AddWithValue("@Fecha", CStr(Date.Now))
                Dim adapter2 As New SqlDataAdapter(command)
                Dim dt As New DataTable
                command.CommandTimeout = 100 ' Temps exprimit en segons ( per defecte és de 30 )
                Try
                    adapter2.Fill(dt)
                    If dt.Rows.Count > 0 Then
                        BusTicket = Convert.ToString(dt.Rows(0)("TZTicket"))
                    Else
                        BusTicket = 0
                    End If
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket ", 16)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar el ticket: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the table's order from Trazas2 into pedidoActual and rebinds the grid. TFecha must
    ''' be in the same date text form as Mid(Date.Now, 1, 10). The grid is unbound and the list
    ''' emptied before the query runs, so a failing query leaves the grid empty and shows a message.
    ''' </summary>
    Private Sub ActualizaDataLoad(TBMesa As String, TFecha As String)

        ' The first half returns products with ids above 200, joined to Productos. The second
        ' returns ids 12 and 13, named from Categorias, with IDCategoria and TZENVIADOCOCINA
        ' forced to 0. Rows with TZPALTOMENU = 1 are left out of both halves. Quantities are
        ' summed per product, price, ticket and sent flag: two unsent rows of product 250 at one
        ' price with quantities 2 and 1 give one line of 3, while the same product at another
        ' price, or already sent, stays a separate line.
        Dim squery As String = "select max(TZIDProducto) as TZIDProducto,TZPrecio,sum(TZCantidad) as TZCantidad,Nombre  ,TZTicket,TZMESA,IDCategoria,TZENVIADOCOCINA,TZCobrado
        from Trazas2 INNER JOIN Productos ON IDProducto = TZIDProducto 
        where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha and TZIDProducto > 200 and TZPALTOMENU <> 1
        group by TZIDProducto,TZPrecio,Nombre,TZTicket ,TZMESA,IDCategoria,TZENVIADOCOCINA,TZCobrado
        union all
        select max(TZIDProducto) as TZIDProducto,TZPrecio,sum(TZCantidad) as TZCantidad,CATNombre as Nombre  ,TZTicket,TZMESA,0 as IDCategoria,0 as TZENVIADOCOCINA,TZCobrado
        from Trazas2 INNER JOIN [TALVATIX].[dbo].[Categorias] ON CATID = TZIDProducto 
        where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha and TZIDProducto in (12,13) and TZPALTOMENU <> 1
        group by TZPrecio,CATNombre,TZTicket ,TZMESA,TZCobrado"

        ' The grid is unbound before the list is cleared and refilled, and bound again only once
        ' the reader has finished.
        dgvPedido.DataSource = Nothing

        pedidoActual.Clear()
        ' Conectar a la base de datos y ejecutar la consulta
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                ' Crear el comando SQL
                Dim command As New SqlCommand(squery, connection)
                command.Parameters.AddWithValue("@Mesa", TBMesa)
                command.Parameters.AddWithValue("@Fecha", TFecha)
                Try
                    Dim dataTicket = command.ExecuteReader()
                    Dim productos3 As New List(Of ProductoPedido)


                    While dataTicket.Read()

                        ' Each grouped row becomes one ProductoPedido. TZENVIADOCOCINA maps to
                        ' ConCOmanda, which the hidden EnviadoCocina column shows and
                        ' Producto_Click tests to decide between merging and adding. A NULL in any
                        ' converted column makes Convert throw, and the Catch turns that into a
                        ' message and an exit.
                        pedidoActual.Add(New ProductoPedido With {.IdProducto = Convert.ToInt32(dataTicket("TZIDProducto")), .NombreProducto = dataTicket("Nombre").ToString(), .Precio = Convert.ToDecimal(dataTicket("TZPrecio")), .Cantidad = Convert.ToInt32(dataTicket("TZCantidad")), .IdCategoria = Convert.ToInt32(dataTicket("IDCategoria")), .ConCOmanda = Convert.ToInt32(dataTicket("TZENVIADOCOCINA")), .Cobrado = Convert.ToString(dataTicket("TZCobrado"))})
                    End While

                    dgvPedido.DataSource = pedidoActual


                    ' ActualizarDataGridViewlOAD rebinds the same list and refreshes
                    ' lblTotalGeneral, so every load also updates the total.
                    ActualizarDataGridViewlOAD()
                    connection.Close()
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket" & ex.Message, 16)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar el ticket: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Paints the name cell green on each grid row whose hidden EnviadoCocina value equals 1,
    ''' meaning the line has been marked sent by ActualizaEnvioComanda. Rebinding builds new rows
    ''' without these styles, so this has to run again after a reload. Rows holding 0 keep the
    ''' default colour.
    ''' </summary>
    Private Sub ActualizaDataColor()
        For Each row As DataGridViewRow In dgvPedido.Rows

            Dim Prodenviado = row.Cells("EnviadoCocina").Value
            If row.Cells("EnviadoCocina").Value = 1 Then
                row.Cells("NombreProducto").Style.BackColor = Color.MediumSeaGreen
            End If
        Next
    End Sub


    Private Sub ActualizarProductoeX(ABMesa As String, ATIdProducto As String, ATFecha As String, ATPrecio As String, ATCantidad As String)

        Dim ATPrecioPunto As String
        Dim TZIdEncontrado As Integer = 0
        ATPrecioPunto = Replace(ATPrecio, ",", ".")
        Dim squerybus As String = "select tzid from Trazas2 where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha AND TZIDProducto = @IdProducto AND TZPrecio = @Precio order by TZENVIADOCOCINA"
        Try
            ' Conectar a la base de datos y ejecutar la consulta
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                ' Crear el comando SQL
                Dim commandbus As New SqlCommand(squerybus, connection)
                commandbus.Parameters.AddWithValue("@Mesa", ABMesa)
                commandbus.Parameters.AddWithValue("@Fecha", ATFecha)
                commandbus.Parameters.AddWithValue("@IdProducto", ATIdProducto)
                commandbus.Parameters.AddWithValue("@Precio", ATPrecioPunto)
                Dim adapterbus As New SqlDataAdapter(commandbus)
                Dim dtbus As New DataTable
                commandbus.CommandTimeout = 100
                Try
                    adapterbus.Fill(dtbus)
                    If dtbus.Rows.Count > 0 Then
                        ' Only the first matching row is updated, an unsent one first. Other open rows with the same
                        ' table, product and price keep their own quantities.
                        TZIdEncontrado = Convert.ToString(dtbus.Rows(0)("tzid"))


                        ' The update reuses the lookup's open connection. Fill on the adapter
                        ' executes the UPDATE, and dt2 receives no rows.
                        Dim squery2 As String = "update Trazas2 set TZCantidad = TZCantidad - @Cantidad where tzid = @Id "
                        Dim command2 As New SqlCommand(squery2, connection)
                        ' ATCantidad is taken off the row's current quantity.
                        command2.Parameters.AddWithValue("@Cantidad", ATCantidad)
                        command2.Parameters.AddWithValue("@Id", TZIdEncontrado)
                        Dim adapter2 As New SqlDataAdapter(command2)
                        Dim dt2 As New DataTable
                        command2.CommandTimeout = 100

                        adapter2.Fill(dt2)

                    Else
                        MsgBox("No se ha podido encontrar el producto del ticket para actualizar", 16)
                        Exit Sub
                    End If

                Catch ex As Exception
                    MsgBox("No se ha podido actualizar el producto del ticket", 16)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al actualizar el ticket: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Deletes one of the table's unpaid rows of the given date that match product and price. With
    ''' no ORDER BY, it is the first row the server returns; other matching rows stay. The whole row
    ''' is removed whatever its quantity. After the delete, the grid is briefly bound to the table's
    ''' raw Trazas2 rows, and its only caller, dgvPedido_CellClick, rebinds to pedidoActual right
    ''' after.
    ''' </summary>
    Private Sub EliminarProductoeX(ABMesa As String, ATIdProducto As String, ATFecha As String, ATPrecio As String, ATCantidad As String)

        Dim ATPrecioPunto As String
        Dim TZIdEncontrado As Integer = 0
        ATPrecioPunto = Replace(ATPrecio, ",", ".")
        Dim squerybus As String = "select * from Trazas2 where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha AND TZIDProducto = @IdProducto AND TZPrecio = @Precio"
        Try
            ' Conectar a la base de datos y ejecutar la consulta
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                ' Crear el comando SQL
                Dim commandbus As New SqlCommand(squerybus, connection)
                commandbus.Parameters.AddWithValue("@Mesa", ABMesa)
                commandbus.Parameters.AddWithValue("@Fecha", ATFecha)
                commandbus.Parameters.AddWithValue("@IdProducto", ATIdProducto)
                commandbus.Parameters.AddWithValue("@Precio", ATPrecioPunto)
                Dim adapterbus As New SqlDataAdapter(commandbus)
                Dim dtbus As New DataTable
                commandbus.CommandTimeout = 100
                Try
                    adapterbus.Fill(dtbus)
                    If dtbus.Rows.Count > 0 Then
                        TZIdEncontrado = Convert.ToString(dtbus.Rows(0)("tzid"))


                        Dim squery2 As String = "delete from Trazas2 where tzid = @Id "
                        Dim command2 As New SqlCommand(squery2, connection)
                        command2.Parameters.AddWithValue("@Id", TZIdEncontrado)
                        Dim adapter2 As New SqlDataAdapter(command2)
                        Dim dt2 As New DataTable
                        command2.CommandTimeout = 100
                        adapter2.Fill(dt2)

                    Else
                        MsgBox("No se ha podido encontrar el producto del ticket para actualizar", 16)
                        Exit Sub
                    End If
                    ' This is reached only after a delete, since the Else branch above exits.
                    If dtbus.Rows.Count > 0 Then
                        Dim squery3 As String = "select * from Trazas2 where tzmesa = @Mesa and TZCobrado = 'N' AND cast(TZFecha as date) = @Fecha"
                        Dim command3 As New SqlCommand(squery3, connection)
                        command3.Parameters.AddWithValue("@Mesa", ABMesa)
                        command3.Parameters.AddWithValue("@Fecha", ATFecha)
                        Dim adapter3 As New SqlDataAdapter(command3)
                        Dim dt3 As New DataTable
                        command3.CommandTimeout = 100
                        adapter3.Fill(dt3)
                        dgvPedido.DataSource = dt3
                    End If



                Catch ex As Exception
                    MsgBox("No se ha podido actualizar el producto del ticket", 16)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al actualizar el ticket: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets TicketLibre to one above the highest TZTicket across the whole table, for every table
    ''' and date, so a highest ticket of 41 gives "42". Because the query is an aggregate with no
    ''' grouping, it returns a single row.
    ''' </summary>
    Private Sub BuscarTicketLibre()

        Dim squery As String = "select max(TZTicket) + 1 as TcketLibre from Trazas2"
        Try
            ' Conectar a la base de datos y ejecutar la consulta
            Using connection As New SqlConnection(connectionString)
                connection.Open()


                ' Crear el comando SQL
                Dim command As New SqlCommand(squery, connection)
                Dim adapter2 As New SqlDataAdapter(command)
                Dim dt As New DataTable
                command.CommandTimeout = 100 ' Temps exprimit en segons ( per defecte és de 30 )
                Try
                    adapter2.Fill(dt)
                    If dt.Rows.Count > 0 Then
                        TicketLibre = Convert.ToString(dt.Rows(0)("TcketLibre"))
                    Else
                        TicketLibre = 0
                    End If
                Catch ex As Exception
                    MsgBox("No se ha podido buscar ticket nuevo", 16)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar el ticket libre: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Inserts one Trazas2 row for the table with the given product, quantity, ticket and price,
    ''' stamped with the current date-time text. TPrecio may arrive with a dot or a comma; dots
    ''' become commas before CDec, so "3.50" parses as 3.5 under a culture with a comma decimal
    ''' separator. The price is converted before any parameter is used, so a price that cannot be
    ''' parsed fails before the insert runs.
    ''' </summary>
    Private Sub CargarTicketProducto(TMesa As String, Tidproducto As String, Tcantidad As String, TTicket As String, TPrecio As String)
        Dim squery As String = "insert into Trazas2 (TZMESA,TZIDProducto,TZPrecio,TZCantidad,TZFecha,TZTicket,TZIDTrabajador)
        values (@Mesa,@IdProducto,@param1,@Cantidad,@Fecha,@Ticket,@Trabajador)"

        ' Conectar a la base de datos y ejecutar la consulta
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                ' Crear el comando SQL
                Dim command As New SqlCommand(squery, connection)
                Dim adapter2 As New SqlDataAdapter(command)
                Dim dt As New DataTable
                command.CommandTimeout = 100 ' Temps exprimit en segons ( per defecte és de 30 )
                Try
                    Dim PrecioDecimal As Decimal
                    PrecioDecimal = CDec(Replace(TPrecio, ".", ","))
                    command.Parameters.AddWithValue("@Mesa", TMesa)
                    command.Parameters.AddWithValue("@IdProducto", Tidproducto)
                    command.Parameters.AddWithValue("@Cantidad", Tcantidad)
                    command.Parameters.AddWithValue("@Fecha", CStr(Date.Now))
                    command.Parameters.AddWithValue("@Ticket", TTicket)
                    ' The worker comes from trabajadorSeleccionadoID rather than from a parameter,
                    ' so every row written by this form carries whichever worker is current.
                    command.Parameters.AddWithValue("@Trabajador", trabajadorSeleccionadoID)
                    command.Parameters.AddWithValue("@param1", PrecioDecimal) ' Asignar el valor del parámetro
                    ' Fill executes the INSERT; no rows come back into dt.
                    adapter2.Fill(dt)
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el producto del ticket" & ex.Message, 16)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al cargar el producto: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the clicked product to the table's order. The method also handles flpProductos.Click,
    ''' so a click on the panel itself arrives with the panel as sender and the first check returns
    ''' at once. Quantity comes from LabelCant; the price comes from LabelPrecio in price mode and
    ''' from the button's Tag otherwise. A matching unsent line has its stored row increased,
    ''' anything else gets a new row, and the grid is then reloaded from the database.
    ''' </summary>
    Private Sub Producto_Click(sender As Object, e As EventArgs) Handles flpProductos.Click
        If Not TypeOf sender Is Button Then Exit Sub
        Dim btn As Button = CType(sender, Button)
        ' producto is the anonymous Tag object built in CargarProductos, read late-bound below.
        Dim producto = btn.Tag

        'recuperar ticket para incrementar cantidad
        If dgvPedido.Rows.Count = 0 Then
            ' An empty grid is taken to mean the table has no lines yet, so the next free number
            ' goes into TicketLibre; otherwise the table's open ticket goes into BusTicket. Both
            ' lookups store their result only in those fields, and CargarTicketProducto below is
            ' given "0" as the ticket.
            BuscarTicketLibre()
        Else
            BuscarTicketMesa(Me.LabelMesa.Text)
        End If

        'Si se ha pulsado cambiar precio tomamos el contenido Labelprecio 
        Dim CantidadSELECT As Int16 = 0
        ' LabelCant must hold a whole number from -32768 to 32767. An empty label, as left by
        ' pressing 0 while it shows "0", counts as 0.
        CantidadSELECT = CShort(Val(LabelCant.Text))
        Dim precioSELECT As String = ""
        ' In price mode LabelPrecio holds keypad text with a comma decimal, such as "4,5", which
        ' becomes "4.5" here.
        precioSELECT = Replace(LabelPrecio.Text, ",", ".")

        ' Outside price mode the Tag price replaces the typed one. The mode flag is not reset
        ' after the add, so in price mode the next product takes whatever LabelPrecio then holds:
        ' "0" after the reset below, unless new digits are typed.
        If UsoCambioPrecio = 0 Then
            precioSELECT = producto.Precio
        End If

        'Búsqueda si existe el producto en el pedido actual, al mismo precio y sin enviar a cocina
        Dim productoActual As ProductoPedido = pedidoActual.FirstOrDefault(Function(p) p.IdProducto = producto.IdProducto AndAlso p.Precio = CDec(Replace(precioSELECT, ".", ",")) AndAlso p.ConCOmanda = 0)

        ' The match needs the same product id, the same price and ConCOmanda = 0. The price is
        ' precioSELECT turned back to a comma decimal and parsed by CDec, so "4.5" gives 4.5 under
        ' a comma-decimal culture. A line already sent to the kitchen is never merged into; that
        ' product gets a new row instead.
        If Not productoActual Is Nothing Then
            ' El producto ya existe en el pedido actual
            productoActual.Cantidad += CantidadSELECT
            '3 todos son para actualizar los datos del ticket en la tabla Trazas2
            If dgvPedido.Rows.Count = 0 Then
                ' With an empty grid a new row is inserted rather than updated, though the
                ' movement is still recorded with code 3.
                CargarTicketProducto(Me.LabelMesa.Text, producto.IdProducto, CantidadSELECT, "0", precioSELECT)
                'actualiza tabla movimientos para ver si productos borrados o movidos
                AñadirMovimiento(Me.LabelMesa.Text, producto.IdProducto, CantidadSELECT, trabajadorSeleccionadoID, "0", precioSELECT, 3)
            Else
                ' The added units are added to the stored row of this line: ActualizarProductoeX
                ' takes the quantity off the row, so it is passed negative.
                ActualizarProductoeX(Me.LabelMesa.Text, producto.IdProducto, Mid(Date.Now, 1, 10), precioSELECT, -CantidadSELECT)
                'actualiza tabla movimientos para ver si productos borrados o movidos
                AñadirMovimiento(Me.LabelMesa.Text, producto.IdProducto, CantidadSELECT, trabajadorSeleccionadoID, "0", precioSELECT, 3)
                '1 nuevo 2 BORRAR 3 ACTUALIZA 4 ACTUALIZA
            End If
        Else

            ' se añade el producto de la carta a la tabla Trazas2
            ' Es un producto nuevo
            pedidoActual.Add(New ProductoPedido With {
            .IdProducto = producto.IdProducto,
            .NombreProducto = producto.NombreProducto,
            .Precio = producto.Precio,
            .Cantidad = CantidadSELECT})

            ' The new pedidoActual entry keeps the Tag price even in price mode, while the stored
            ' row uses precioSELECT; the reload below replaces the list with what was stored.
            CargarTicketProducto(Me.LabelMesa.Text, producto.IdProducto, CantidadSELECT, "0", precioSELECT)
            'actualiza tabla movimientos para ver si productos borrados o movidos
            AñadirMovimiento(Me.LabelMesa.Text, producto.IdProducto, CantidadSELECT, trabajadorSeleccionadoID, "0", precioSELECT, 1)
        End If

        'inicializar variables
        LabelPrecio.Text = "0"
        ' In quantity mode the next digit is appended to this 1, so typing 3 gives "13";
        ' ButtonLimpGrid sets the placeholder "0", which the next digit replaces instead.
        LabelCant.Text = "1"

        ' ActualizarDataGridView reloads from the database, replacing the local list changes above
        ' with the stored, grouped lines, and recomputes the total. The colours are applied again
        ' afterwards because the rows are new.
        ActualizarDataGridView()
        ActualizaDataColor()
    End Sub
    ''' <summary>
    ''' Defines the grid's columns by hand with AutoGenerateColumns off, so only properties named in
    ''' DataPropertyName appear. The order of Columns.Add fixes the indexes: dgvPedido_CellClick
    ''' reads the hidden IdProducto column as Cells(4), so inserting or moving a column ahead of it
    ''' changes what that handler reads. Columns looked up by name elsewhere (NombreProducto,
    ''' Cantidad, Precio, Total, EnviadoCocina) must keep their Name.
    ''' </summary>
    Private Sub ConfigurarDataGridView()

        dgvPedido.Columns.Clear()
        dgvPedido.AutoGenerateColumns = False

        ' Crear y añadir columnas manualmente
        Dim colNombre As New DataGridViewTextBoxColumn With {
            .Name = "NombreProducto",
            .DataPropertyName = "NombreProducto",
            .HeaderText = "Producto",
            .Width = 250}
        colNombre.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft ' Alinear Nombre a la izquierda
        colNombre.DefaultCellStyle.WrapMode = DataGridViewTriState.[True] ' Ajustar el texto en varias líneas
        dgvPedido.Columns.Add(colNombre)

        Dim colCantidad As New DataGridViewTextBoxColumn With {
    .Name = "Cantidad",
    .DataPropertyName = "Cantidad",
    .HeaderText = "Cant",
    .Width = 40}
        colCantidad.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter ' Centrar la cantidad
        dgvPedido.Columns.Add(colCantidad)


        Dim colPrecio As New DataGridViewTextBoxColumn With {
    .Name = "Precio",
    .DataPropertyName = "Precio",
    .HeaderText = "Precio"}
        colPrecio.DefaultCellStyle.Format = "C2"
        colPrecio.Width = 100
        colPrecio.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' Alinear Precio a la derecha
        dgvPedido.Columns.Add(colPrecio)

        Dim colTOTAL As New DataGridViewTextBoxColumn With {
.Name = "Total",
.HeaderText = "Total",
.DataPropertyName = "Total"}
        colTOTAL.DefaultCellStyle.Format = "C2"
        colTOTAL.Width = 100
        colTOTAL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' Alinear Total a la derecha
        ' Bound to the Total property of each ProductoPedido; the printed ticket adds up this
        ' column for the selected rows.
        dgvPedido.Columns.Add(colTOTAL)

        'Columna Id
        Dim colIdProducto As New DataGridViewTextBoxColumn With {
            .DataPropertyName = "IdProducto",
            .HeaderText = "ID",
            .Visible = False ' Ocultar la columna ID
        }
        ' This column has no Name, so other code can reach it only by index.
        dgvPedido.Columns.Add(colIdProducto)

        'Columna IDCategoria
        Dim colIDCategoria As New DataGridViewTextBoxColumn With {
            .Name = "IDCATEGORIA",
            .DataPropertyName = "IDCATEGORIA", ' Usar el nombre real de la propiedad
            .HeaderText = "IDCATEGORIA",
            .Visible = False ' Ocultar la columna
        }
        dgvPedido.Columns.Add(colIDCategoria)

        'Columna EnviadoCocina
        Dim colenviadoCocina As New DataGridViewTextBoxColumn With {
.Name = "EnviadoCocina",
.DataPropertyName = "ConCOmanda",
.HeaderText = "EC",
.Width = 35,
.Visible = False ' Ocultar la columna
}
        colenviadoCocina.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The column's Name is EnviadoCocina while the bound property is ConCOmanda;
        ' ActualizaDataColor and Button8_Click look it up by the Name.
        dgvPedido.Columns.Add(colenviadoCocina)

        'Columna EstaCobrado
        Dim colEstaCobrado As New DataGridViewTextBoxColumn With {
.Name = "EstaCobrado",
.DataPropertyName = "Cobrado",
.HeaderText = "C",
.Width = 35,
.Visible = False ' Ocultar la columna
}
        colEstaCobrado.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvPedido.Columns.Add(colEstaCobrado)

        'Configuraciones adicionales
        dgvPedido.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' With no new-row placeholder, Rows.Count counts only order lines, which Producto_Click
        ' and BtnMenusV_Click use to tell that a table has no lines.
        dgvPedido.AllowUserToAddRows = False
        dgvPedido.RowHeadersVisible = False
        ' The grid is read-only, so quantities change only through product clicks and CellClick,
        ' never by typing in a cell.
        dgvPedido.ReadOnly = True
        dgvPedido.RowTemplate.Height = 40

    End Sub


    ''' <summary>
    ''' Reloads the current table from the database, then rebinds pedidoActual and recomputes the
    ''' total. Setting DataSource to Nothing before assigning the same list makes the grid read it
    ''' again, since a List(Of T) raises no change notifications.
    ''' </summary>
    Private Sub ActualizarDataGridView()
        ActualizaDataLoad(mesaselect, Mid(Date.Now, 1, 10))

        ' Configurar las columnas
        dgvPedido.DataSource = Nothing
        dgvPedido.DataSource = pedidoActual


        ' Calcular y mostrar el total general
        Dim totalGeneral As Decimal = pedidoActual.Sum(Function(p) p.Total)
        lblTotalGeneral.Text = "Total: " & totalGeneral.ToString("C2")

    End Sub
    ''' <summary>
    ''' Rebinds and totals without reloading. ActualizaDataLoad calls this at its end; calling
    ''' ActualizarDataGridView from there instead would recurse, because that method calls
    ''' ActualizaDataLoad.
    ''' </summary>
    Private Sub ActualizarDataGridViewlOAD()

        ' Configurar las columnas
        dgvPedido.DataSource = Nothing
        dgvPedido.DataSource = pedidoActual

        ' Calcular y mostrar el total general
        Dim totalGeneral As Decimal = pedidoActual.Sum(Function(p) p.Total)
        lblTotalGeneral.Text = "Total: " & totalGeneral.ToString("C2")

    End Sub
    ''' <summary>
    ''' Removes units from the clicked line: a line with more than one unit loses the keypad
    ''' quantity, capped at what it holds, and a line of one unit is deleted outright. Header clicks
    ''' arrive with index -1 and are ignored. The line is found in pedidoActual by product id alone,
    ''' so when the same product sits on several lines (another price, or both sent and unsent) the
    ''' first list entry is used whichever of them was clicked.
    ''' </summary>
    Private Sub dgvPedido_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ' Cells(4) is the hidden IdProducto column, the fifth one added in
                ' ConfigurarDataGridView.
                Dim idproducto As Integer = CInt(dgvPedido.Rows(e.RowIndex).Cells(4).Value) ' Indice de la Columna ID
                Dim producto As ProductoPedido = pedidoActual.FirstOrDefault(Function(p) p.IdProducto = idproducto)
                ' Lines with id 12 come from the Categorias half of the load query.
                If idproducto = 12 Then
                    'no se pueden borrar menus si no el apreciado
                    Exit Sub
                End If
                If producto IsNot Nothing Then
                    'si existe, eliminamos o descontamos un producto del pedido y tambien de la base de datos
                    Dim CantidadSELECT As Int16 = 0
                    If producto.Cantidad > 1 Then
                        ' Example: with 3 units and LabelCant "5", CantidadSELECT is capped at 3,
                        ' the list entry drops to 0, and 3 is subtracted from the first matching
                        ' stored row.
                        CantidadSELECT = CShort(Val(LabelCant.Text))
                        If CantidadSELECT > producto.Cantidad Then CantidadSELECT = CShort(producto.Cantidad)
                        producto.Cantidad -= CantidadSELECT
                        'Actualiza cantidad o elimina en Trazas2 el producto a borrar
                        ActualizarProductoeX(Me.LabelMesa.Text, producto.IdProducto, Mid(Date.Now, 1, 10), producto.Precio, CantidadSELECT)
                        'actualiza tabla movimientos para ver si productos borrados o movidos
                        AñadirMovimiento(Me.LabelMesa.Text, producto.IdProducto, CantidadSELECT, trabajadorSeleccionadoID, BusTicket, producto.Precio, 4)
                    Else
                        ' Here the keypad quantity is not used to decide how much is removed; it
                        ' is only passed to the movement log with code 2.
                        CantidadSELECT = CShort(Val(LabelCant.Text))
                        'Actualiza cantidad o elimina en Trazas2 el producto a borrar
                        EliminarProductoeX(Me.LabelMesa.Text, producto.IdProducto, Mid(Date.Now, 1, 10), producto.Precio, producto.Cantidad)
                        'actualiza tabla movimientos para ver si productos borrados o movidos
                        AñadirMovimiento(Me.LabelMesa.Text, producto.IdProducto, CantidadSELECT, trabajadorSeleccionadoID, BusTicket, producto.Precio, 2)
                        ' The entry is removed locally as well, although the reload below rebuilds
                        ' the list in any case.
                        pedidoActual.Remove(producto)
                    End If

                    ActualizarDataGridView()


                End If
            End If
        Catch ex As IndexOutOfRangeException
            ' Manejo de la excepción (por ejemplo, mostrar un mensaje al usuario)
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Sends a one-page job to the default printer. The PrintPage handler draws nothing, so the
    ''' page is blank.
    ''' </summary>
    Private Sub ButtonAbircj_Click(sender As Object, e As EventArgs) Handles ButtonAbircj.Click
        Dim Abrircajon As New Printing.PrintDocument

        AddHandler Abrircajon.PrintPage, AddressOf Abrir_Cajon_PrintPage
        Abrircajon.Print()
    End Sub
    Private Sub Abrir_Cajon_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles Abrir_cajon.PrintPage

    End Sub

    ''' <summary>
    ''' Digit 1. Each digit handler appends its digit to the label of the active mode, first
    ''' clearing a lone "0" placeholder, so pressing 1 on "0" gives "1" rather than "01", and on
    ''' "12" gives "121". Trim drops surrounding spaces before the digit is joined.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Buttonel1.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 1
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 1
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 1
        End If
    End Sub
    ''' <summary>
    ''' Digit 2, with the same rules: in quantity mode "1" becomes "12", while "0" becomes "2".
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Buttonel2.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 2
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 2
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 2
        End If
    End Sub

    ''' <summary>
    ''' Digit 3. In table mode after BtnCambioMesa the label reads "0", so pressing 3 leaves "3" and
    ''' a following 1 makes "31".
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Buttonel3.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 3
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 3
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 3
        End If
    End Sub
    ''' <summary>
    ''' Digit 4. In price mode "3," followed by 4 gives "3,4", which Producto_Click turns into "3.4"
    ''' before storage.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Buttonel4.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 4
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 4
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 4
        End If
    End Sub

    ''' <summary>
    ''' Digit 5. The three If blocks are independent, but the mode buttons leave only one flag at 1,
    ''' so a single label changes per press.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Buttonel5.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 5
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 5
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 5
        End If
    End Sub


    ''' <summary>
    ''' Digit 6. Appending is plain text concatenation: &amp; turns the Integer 6 into "6".
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Buttonel6.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 6
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 6
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 6
        End If
    End Sub

    ''' <summary>
    ''' Digit 7. With every flag at 0, as when the form opens, the press changes nothing.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Buttonel7.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 7
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 7
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 7
        End If
    End Sub

    ''' <summary>
    ''' Digit 8. Nothing limits the length, so each press adds one character to the active label.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Buttonel8.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 8
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 8
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 8
        End If
    End Sub

    ''' <summary>
    ''' Digit 9. A table number typed here takes effect only when BtnOKCamMes_Click copies LabelMesa
    ''' into mesaselect.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Buttonel9.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 9
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 9
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 9
        End If
    End Sub
    ''' <summary>
    ''' Digit 0 clears the placeholder, appends 0, and clears again if the result is just "0", so a
    ''' leading zero leaves the label empty instead of "0", while "1" followed by 0 gives "10". An
    ''' empty LabelCant counts as 0 when read through Val.
    ''' </summary>
    Private Sub Buttonel0_Click(sender As Object, e As EventArgs) Handles Buttonel0.Click
        If UsoCambioPrecio = 1 Then
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
            Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & 0
            If Me.LabelPrecio.Text = "0" Then
                Me.LabelPrecio.Text = ""
            End If
        End If
        If UsoCambioMesa = 1 Then
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
            Me.LabelMesa.Text = Trim(Me.LabelMesa.Text) & 0
            If Me.LabelMesa.Text = "0" Then
                Me.LabelMesa.Text = ""
            End If
        End If
        If UsoCantidad = 1 Then
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
            Me.LabelCant.Text = Trim(Me.LabelCant.Text) & 0
            If Me.LabelCant.Text = "0" Then
                Me.LabelCant.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the decimal comma to LabelPrecio without checking the mode flags; the button is
    ''' hidden in table and quantity modes. A "0" placeholder is cleared first and a lone comma is
    ''' cleared again, so a price cannot start with a comma: "0" ends empty, while "3" becomes "3,".
    ''' </summary>
    Private Sub Buttondcoma_Click(sender As Object, e As EventArgs) Handles Buttondcoma.Click

        If Me.LabelPrecio.Text = "0" Then
            Me.LabelPrecio.Text = ""
        End If
        Me.LabelPrecio.Text = Trim(Me.LabelPrecio.Text) & ","
        If Me.LabelPrecio.Text = "," Then
            Me.LabelPrecio.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Sets the quantity to the "0" placeholder, so the next digit in quantity mode replaces it
    ''' instead of being appended to the 1 left after an add.
    ''' </summary>
    Private Sub ButtonLimpGrid_Click(sender As Object, e As EventArgs) Handles ButtonLimpGrid.Click

        LabelCant.Text = "0"
    End Sub

    ''' <summary>
    ''' Disposes this form, then opens a new mesasventa form.
    ''' </summary>
    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click

        Me.Dispose()
        Dim MUEVO As New mesasventa
        MUEVO.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Resets the typed price to the "0" placeholder, which the next digit or comma replaces.
        LabelPrecio.Text = "0"
    End Sub

    ''' <summary>
    ''' Switches the keypad to table entry. LabelMesa starts at "0" so the first digit replaces it,
    ''' and the comma is hidden because table numbers are typed as whole numbers. Nothing is
    ''' reloaded until BtnOKCamMes_Click.
    ''' </summary>
    Private Sub BtnCambioMesa_Click(sender As Object, e As EventArgs) Handles BtnCambioMesa.Click

        UsoCambioMesa = 1
        UsoCambioPrecio = 0
        UsoCantidad = 0
        Me.LabelMesa.Text = "0"
        Me.Buttondcoma.Visible = False
    End Sub

    ''' <summary>
    ''' Price mode; LabelPrecio keeps its current text and the comma button becomes visible.
    ''' </summary>
    Private Sub BtnCambioPrecio_Click(sender As Object, e As EventArgs) Handles BtnCambioPrecio.Click
        UsoCambioMesa = 0
        UsoCambioPrecio = 1
        UsoCantidad = 0
        Me.Buttondcoma.Visible = True
    End Sub

    ''' <summary>
    ''' Quantity mode; LabelCant keeps its current value, usually the 1 left after the last add.
    ''' </summary>
    Private Sub BtnModCant_Click(sender As Object, e As EventArgs) Handles BtnModCant.Click
        UsoCambioMesa = 0
        UsoCambioPrecio = 0
        UsoCantidad = 1
        Me.Buttondcoma.Visible = False
    End Sub

    ''' <summary>
    ''' Commits the typed table to the shared mesaselect and reloads its lines and colours.
    ''' UsoCambioMesa stays at 1, so further digits keep changing LabelMesa until another mode is
    ''' chosen.
    ''' </summary>
    Private Sub BtnOKCamMes_Click(sender As Object, e As EventArgs) Handles BtnOKCamMes.Click

        mesaselect = Me.LabelMesa.Text
        ActualizaDataLoad(mesaselect, Mid(Date.Now, 1, 10))        'Funcion para actualizar el contenido del dataGrid
        ActualizaDataColor() 'Funcion para colorear los botones de la tabla
        Me.Buttondcoma.Visible = True

    End Sub

    Private Sub BtnMenusV_Click(sender As Object, e As EventArgs) Handles BtnMenusV.Click
        ' With an empty grid the shared TicketLibreM is set to 0 before this form is closed and
        ' Menus is shown modally.
        If dgvPedido.Rows.Count = 0 Then
            TicketLibreM = 0
        End If
        Me.Close()
        Menus.ShowDialog()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Hides rather than closes this form, so its state survives while Cobrar is shown;
        ' ShowDialog returns only when Cobrar closes.
        Me.Hide()
        Cobrar.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints a kitchen comanda for the table's unsent category-13 lines and, only if the print
    ''' handler reports no query failure, marks them as sent and reloads. The check here, the print
    ''' query and the update in ActualizaEnvioComanda all filter on category 13 and not yet sent;
    ''' they must stay in step, or lines could be marked sent without having been printed.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        dgvPedido.ClearSelection()

        ' Verificar que haya platos a enviar
        Dim contadorPlatos As Integer = 0
        For Each row As DataGridViewRow In dgvPedido.Rows
            Dim NOMBREPLATO = row.Cells("NombreProducto").Value

            ' Lines from the Categorias half of the load query carry IDCategoria 0, so they never
            ' count here.
            If row.Cells("IDCategoria").Value = 13 And
               row.Cells("EnviadoCocina").Value = 0 Then
                contadorPlatos += 1
            End If
        Next

        If contadorPlatos = 0 Then
            MsgBox("Nada que enviar")
            Exit Sub
        End If

        Dim pd As New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf ImprimirComandaCarta_PrintPage

        ' The printer name must match a printer installed on this machine.
        pd.PrinterSettings.PrinterName = "POS-80B" ' Asegúrate de que este sea el nombre de tu impresora
        ComandaFallida = False
        ' Print runs synchronously and raises PrintPage on this thread, so ComandaFallida is final
        ' once it returns.
        pd.Print()
        If ComandaFallida Then Exit Sub
        ' CInt requires mesaselect to be a whole number here; the update receives it as an
        ' Integer, while the print query used the text.
        ActualizaEnvioComanda(CInt(mesaselect)) ' Actualizar el pedido en la base de datos
        ActualizaDataLoad(mesaselect, Mid(Date.Now, 1, 10))

        ActualizaDataColor() 'cambio de color los botones
    End Sub

    ''' <summary>
    ''' Draws the comanda: a fixed header, the table number, then one line per product with its
    ''' summed unsent quantity, and finally the current date-time, after which a movement is logged.
    ''' If the query returns no rows, the handler returns without drawing anything.
    ''' </summary>
    Private Sub ImprimirComandaCarta_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles ImprimirComandaCarta.PrintPage

        Dim Sql As String
        ' Sums quantities per product name for the table's unpaid, unsent category-13 rows of
        ' today, in name order. Rows of one product at different prices print as a single line.
        Sql = "SELECT TZMESA,Nombre,SUM(TZCantidad) AS Cantidad
        FROM [TALVATIX].[dbo].[trazas2]
		LEFT JOIN Productos ON IDProducto = TZIDProducto
        INNER JOIN Categorias ON IDCategoria = CATID
        WHERE TZMESA = @Mesa 
        AND TZENVIADOCOCINA = 0
        AND IDCategoria IN (13)
        and cast(TZFecha as date) = @Fecha and TZCobrado = 'N'
        GROUP BY TZMESA,Nombre
        ORDER BY Nombre"


        ' Crear un nuevo DataTable
        Dim dt As New DataTable
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                ' Crear el comando SQL
                Dim command As New SqlCommand(Sql, connection)
                command.Parameters.AddWithValue("@Mesa", mesaselect)
                command.Parameters.AddWithValue("@Fecha", Mid(Date.Now, 1, 10))
                Dim adapter As New SqlDataAdapter(command)
                command.CommandTimeout = 100
                Try
                    adapter.Fill(dt)

                Catch ex As Exception
                    MsgBox("No se ha podido buscar los platos para la comanda" & ex.Message, 16)
                    ' The job is cancelled, so a failed query prints nothing. An empty result
                    ' below still returns without drawing and prints a blank comanda.
                    ComandaFallida = True
                    e.Cancel = True
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar los platos para la comanda: " & ex.Message)
            ' Connection failures take the same path; the flag makes Button8_Click skip marking
            ' lines as sent.
            ComandaFallida = True
            e.Cancel = True
            Exit Sub
        End Try

        ' Verificar si hay datos en el DataTable
        If dt.Rows.Count = 0 Then
            Return ' Salir si no hay datos
        End If

        ' Definir el tamaño y el estilo de la fuente
        Dim marginLeft As Single = 1 ' Margen izquierdo
        Dim ticketFont As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim yPos As Single = 20 ' Posición vertical inicial

        '  imprimir una imagen como logo del ticket
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        ' Positions are in hundredths of an inch on the printed page. The logo covers 0 to 75, and
        ' yPos moves from 20 to 75, so the header text starts at the logo's lower edge.
        yPos += 55
        ' The Using block disposes the four fonts when drawing ends, after the movement has been
        ' logged.
        Using fuente10 As New Font("courier new", 10, FontStyle.Bold), fuente14 As New Font("courier new", 14, FontStyle.Bold), fuente18 As New Font("courier new", 18, FontStyle.Bold), fuente7 As New Font("courier new", 7, FontStyle.Bold)
        e.Graphics.DrawString("Calle Ejemplo 1", fuente10, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("00000 Villa Ejemplo", fuente10, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("Telef. 900000000", fuente10, Brushes.Black, marginLeft, yPos)
        yPos += 30

        ' Texto en la columna


        e.Graphics.DrawString("COMANDA CARTA", fuente14, Brushes.Black, marginLeft, yPos)
        yPos += 30

        Dim Mesaformateada As String = Convert.ToString(mesaselect)


        ' PadLeft(3, "0") pads the table number to three characters, so "7" prints as "Mesa - 007"
        ' while "123" is unchanged.
        e.Graphics.DrawString("Mesa - " & Mesaformateada.PadLeft(3, "0"), fuente18, Brushes.Black, marginLeft, yPos)
        yPos += 30

        e.Graphics.DrawString("Cant Producto                       ", fuente7, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("------------------------------------------", fuente7, Brushes.Black, marginLeft, yPos)
        yPos += 15
        ' Imprimir el ticket título y empresa etc...

        Dim CANTID As String = ""
        Dim MUNOMBRE As String = ""

        ' Recorrer el DataTable e imprimir cada fila
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Each line is the quantity, a space and the product name, 15 units below the previous
            ' one.
            CANTID = Convert.ToString(dt.Rows(i)("Cantidad"))
            MUNOMBRE = Convert.ToString(dt.Rows(i)("Nombre"))



            Dim linea = CANTID & " " & MUNOMBRE
            e.Graphics.DrawString(linea, fuente7, Brushes.Black, marginLeft, yPos)
            yPos += 15

        Next


        yPos += 15
        e.Graphics.DrawString("------------------------------------------", fuente7, Brushes.Black, marginLeft, yPos)
        yPos += 30
        ' pie de factura           

        e.Graphics.DrawString(Date.Now, fuente7, Brushes.Black, marginLeft, yPos)
        yPos += 15

        ' Indicar que no hay más páginas
        e.HasMorePages = False

        ' Logged only when the query returned rows and the page was drawn, with code 6, product
        ' "0", quantity "1" and the shared TicketLibreM as ticket.
        AñadirMovimiento(Mesaformateada, "0", "1", trabajadorSeleccionadoID, TicketLibreM, "0", 6)
        End Using


    End Sub
    ''' <summary>
    ''' Marks the table's unpaid, unsent category-13 rows of today as sent (TZENVIADOCOCINA = 1), so
    ''' the next comanda leaves them out and ActualizaDataColor paints them green. It connects with
    ''' CadenaConexionBetania rather than the class's connectionString, and runs the UPDATE through
    ''' an adapter Fill that returns no rows.
    ''' </summary>
    Private Function ActualizaEnvioComanda(MMesaSel As Integer)

        Dim Conget As New SqlConnection(CadenaConexionBetania)
        Conget.Open()
        If Conget.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", 16)
            Me.Cursor = Cursors.Default
            Exit Function
        End If

        Dim Sql As String

        Sql = "update trazas2 set TZENVIADOCOCINA = 1  
        from trazas2
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        left JOIN Categorias ON IDCategoria = CATID
        where TZMESA = @Mesa AND IDCategoria IN (13)
        and cast(TZFecha as date) = @Fecha and TZCobrado = 'N' and TZENVIADOCOCINA = 0"


        Dim cont As SqlCommand = New SqlCommand(Sql, Conget)
        ' @Mesa is the Integer from Button8_Click, and @Fecha is the same ten-character date text
        ' the print query used.
        cont.Parameters.AddWithValue("@Mesa", MMesaSel)
        cont.Parameters.AddWithValue("@Fecha", Mid(Date.Now, 1, 10))
        Dim adaptadorCmd As SqlDataAdapter = New SqlDataAdapter(cont)
        Dim dbTickets As DataTable = New DataTable
        cont.CommandTimeout = 100
        Try
            adaptadorCmd.Fill(dbTickets)
        Catch ex As Exception
            MsgBox("No se ha podido actualizar si se ha enviado la comanda", 16)
            Me.Cursor = Cursors.Default
            Conget.Close()
            Exit Function
        End Try
        Conget.Close()
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Prints the customer ticket on a second named printer; TicketImpreso_PrintPage draws only
        ' the grid rows that are selected when it runs.
        Dim pd As New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf TicketImpreso_PrintPage

        pd.PrinterSettings.PrinterName = "POS-80A"
        pd.Print()


    End Sub
    ''' <summary>
    ''' Draws the customer ticket from dgvPedido.SelectedRows, so unselected lines are neither
    ''' listed nor added to the total. Each line is the quantity padded to 4, the name cut or padded
    ''' to 20, then price and total, each formatted with two decimals and padded to 7. The tax
    ''' figures treat the total as already including 10% IVA.
    ''' </summary>
    Private Sub TicketImpreso_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles ImprimeTicket.PrintPage


        Dim marginLeft As Single = 1
        Dim ticketFont As Font = New Font("Courier New", 8, FontStyle.Bold)
        Dim yPos As Single = 20
        Dim totalGeneral As Double = 0

        ' Imprimir logotipo
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        yPos += 55

        ' Encabezado
        Dim encabezadoFont As New Font("Courier New", 10, FontStyle.Bold)
        e.Graphics.DrawString("Calle Ejemplo 1", encabezadoFont, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("00000 Villa Ejemplo", encabezadoFont, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("Telef. 900000000", encabezadoFont, Brushes.Black, marginLeft, yPos)
        yPos += 30

        ' Número de mesa
        Dim mesaText As String = "Mesa: " & mesaselect.ToString().PadLeft(3, "0")
        e.Graphics.DrawString(mesaText, ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 20

        ' Encabezado de la tabla
        e.Graphics.DrawString("Cant  Producto             Precio  Total", ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("----------------------------------------", ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15

        ' Dibujar las filas de productos
        For Each row As DataGridViewRow In dgvPedido.SelectedRows
            ' Quantity 2 becomes "   2", and a 25-character name is cut to its first 20, which
            ' keeps the columns aligned in Courier New, a fixed-width font.
            Dim cantidad As String = row.Cells("Cantidad").Value.ToString().PadLeft(4)
            Dim nombre As String = row.Cells("NombreProducto").Value.ToString()
            Dim precio As String = Format(row.Cells("Precio").Value, "0.00").PadLeft(7)
            Dim total As String = Format(row.Cells("Total").Value, "0.00").PadLeft(7)

            Dim maxNombreLength As Integer = 20
            If nombre.Length > maxNombreLength Then
                nombre = nombre.Substring(0, maxNombreLength)
            End If

            Dim linea As String = String.Format("{0} {1} {2} {3}", cantidad, nombre.PadRight(maxNombreLength), precio, total)
            e.Graphics.DrawString(linea, ticketFont, Brushes.Black, marginLeft, yPos)
            yPos += 15

            ' Sumar al total general
            totalGeneral += row.Cells("total").Value
        Next

        ' Cálculo de la base imponible y el IVA
        Dim baseImponible As String = Format(totalGeneral / 1.1, "0.00")
        ' The base is total / 1.1 rounded to two decimals, and IVA is the remainder, so a total of
        ' 22.00 gives a base of 20.00 and IVA of 2.00.
        Dim iva As String = Format(totalGeneral - baseImponible, "0.00")

        ' Separador antes del pie de ticket
        yPos += 15
        e.Graphics.DrawString("----------------------------------------", ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15

        ' Pie de ticket
        Dim totalFont As New Font("Courier New", 14, FontStyle.Bold)
        ' The total is formatted with the 0.00 pattern under the current culture and followed by a
        ' euro sign.
        e.Graphics.DrawString(String.Format("TOTAL: {0:0.00} €", totalGeneral), totalFont, Brushes.Black, marginLeft, yPos)
        yPos += 30

        ' Base imponible e IVA
        e.Graphics.DrawString(String.Format("Base: {0}  IVA 10%: {1}", baseImponible, iva), ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15

        ' Separador antes de la información final
        e.Graphics.DrawString("----------------------------------------", ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15

        ' Fecha y mensaje de agradecimiento
        e.Graphics.DrawString(DateTime.Now.ToString(), ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("¡Gracias por su visita!", ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 30

        ' Información adicional
        e.Graphics.DrawString("Albergue Ejemplo", ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15
        e.Graphics.DrawString("CIF: B00000000", ticketFont, Brushes.Black, marginLeft, yPos)
        yPos += 15

        ' The whole ticket is drawn on one page, and setting HasMorePages to False ends the job
        ' here.
        e.HasMorePages = False
    End Sub
End Class
