' A Windows Forms screen for creating products, editing them and switching their "in use" flag,
' backed by the productos and Categorias tables on SQL Server. On load it fills the category combo
' and the product grid. Clicking a grid row copies its values into the text boxes and remembers
' the row's IDProducto in idProductoCargado. The save button then INSERTs a new row from the
' boxes, and the modify button UPDATEs the remembered id. Both clear the fields and that id
' afterwards. Every database call shares one SqlConnection, opening it just before its own command
' and closing it afterwards.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class NuevoProducto
    ''' <summary>
    ''' One connection object serves every handler. Each method must close it before returning,
    ''' because calling Open on a connection that is already open throws, and that would break the
    ''' next save, toggle or reload.
    ''' </summary>
    Private ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)

    ' Columna de celdas del grid con checkbox
    Dim celdapc As New DataGridViewCheckBoxColumn
    ' IDProducto of the row whose values were last loaded into the fields
    Private idProductoCargado As Object = Nothing
    Private Sub NuevoProducto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bEvento and Labelcpevento only control whether the label is shown. No other part of this
        ' form reads them.
        If bEvento = 1 Then
            Labelcpevento.Visible = True
        End If

        ' Cargar categorias en tlist
        CargarCategorias()

        ' Rellenamos con todos los productos 
        RellenaProductos()
        ' Widens only the drop-down list, so long category names are readable without resizing the
        ' combo itself.
        ComboBoxCategoria.DropDownWidth = 300
    End Sub
    Private Sub Buttonguardar_Click(sender As Object, e As EventArgs) Handles Buttonguardar.Click
        ' Comprobar si los campos están rellenos
        If TextBoxNombre.Text = "" Then
            MsgBox("Falta el nombre del producto", vbCritical)
            Exit Sub
        End If
        If TextBoxprecio.Text = "" Then
            MsgBox("Falta el PVP del producto", vbCritical)
            Exit Sub
        End If
        If TextBoxcoste.Text = "" Then
            ' An empty cost is written back into the box as "0" before parsing, so the saved cost
            ' becomes zero rather than a validation error.
            TextBoxcoste.Text = "0"
        End If

        ' Categoría seleccionada
        Dim catId As Integer
        ' SelectedValue holds CATID because of the ValueMember set in CargarCategorias. It is
        ' Nothing when nothing is selected or when the category load failed and left the combo
        ' empty.
        If ComboBoxCategoria.SelectedValue IsNot Nothing AndAlso Integer.TryParse(ComboBoxCategoria.SelectedValue.ToString(), catId) Then
            ' categoría válida
        Else
            MsgBox("Selecciona una categoría válida", vbCritical)
            Exit Sub
        End If

        ' Validar precio
        Dim precio As Decimal
        ' Dots are turned into commas before parsing with the current culture. Under a culture
        ' whose decimal separator is the comma, "12.50" becomes "12,50" and parses to 12.5.
        If Not Decimal.TryParse(Replace(TextBoxprecio.Text, ".", ","), precio) Then
            MsgBox("El PVP ingresado no es válido.", vbCritical)
            Exit Sub
        End If

        ' Validar coste
        Dim coste As Decimal
        If Not Decimal.TryParse(Replace(TextBoxcoste.Text, ".", ","), coste) Then
            MsgBox("El coste ingresado no es válido.", vbCritical)
            Exit Sub
        End If

        ' Datos adicionales
        Dim idtrabajador As Integer = accidtra

        ' Obtener el valor de CodigoPlatoM
        Dim CodigoPlatoM As Integer = ObtenerCodigoPlatoM(catId)

        ' Insertar nuevo producto
        Dim commandInsert As New SqlCommand("
            INSERT INTO productos (nombre, precio, idcategoria, trabajador, fecha, coste, CodigoPlatoM)
            VALUES (@nombre, @precio, @idcat, @trabajador, @fecha, @coste, @catplato)", ConexionCalrirel)

        commandInsert.Parameters.AddWithValue("@nombre", TextBoxNombre.Text)
        commandInsert.Parameters.AddWithValue("@precio", precio)
        commandInsert.Parameters.AddWithValue("@idcat", catId)
        commandInsert.Parameters.AddWithValue("@trabajador", idtrabajador)
        commandInsert.Parameters.AddWithValue("@fecha", DateTime.Now)
        commandInsert.Parameters.AddWithValue("@coste", coste)
        ' ObtenerCodigoPlatoM returns 0 for every category, so the stored CodigoPlatoM is always
        ' 0. The enuso column is not part of this INSERT.
        commandInsert.Parameters.AddWithValue("@catplato", CodigoPlatoM)

        Try
            ConexionCalrirel.Open()
            commandInsert.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error al añadir el producto" & vbCrLf & ex.Message, vbCritical)
            ' On failure the method exits before the reload and the clearing, so the user's typed
            ' values stay in the boxes. Close is also run by Finally, and closing an already
            ' closed SqlConnection does not throw.
            ConexionCalrirel.Close()
            Exit Sub
        Finally
            ConexionCalrirel.Close()
        End Try

        ' Refrescar tabla y limpiar campos
        RellenaProductos()
        TextBoxNombre.Text = ""
        TextBoxprecio.Text = ""
        TextBoxcoste.Text = ""
        If ComboBoxCategoria.Items.Count > 0 Then
            ComboBoxCategoria.SelectedIndex = 0
        End If
        ' If the search box held text, clearing it raises TextChanged, which reloads the grid a
        ' second time with no name filter.
        TextBoxBuscar.Text = ""
        idProductoCargado = Nothing
    End Sub
    Private Sub DataGridViewProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewProductos.CellClick
        ' Header clicks arrive with RowIndex -1 and are ignored. CurrentRow is checked first
        ' because the grid may have no rows at all.
        If DataGridViewProductos.CurrentRow Is Nothing Then Exit Sub

        ' Evita los encabezados
        If e.RowIndex < 0 Then Exit Sub

        ' Si se hizo clic en el checkbox del uso (columna propia)
        If e.ColumnIndex = DataGridViewProductos.Columns("Uso").Index Then
            ' The id is taken from CurrentRow, but the loading branch below uses e.RowIndex. Both
            ' refer to the row that was clicked.
            Dim idProducto As String = DataGridViewProductos.CurrentRow.Cells("IDProducto").Value
            ' The new state is the inverse of the cell's stored Value: True gives 0 and False
            ' gives 1. A Nothing value converts to False, so it gives 1.
            Dim nuevoEstado As Integer = If(CBool(DataGridViewProductos.CurrentRow.Cells("Uso").Value), 0, 1)

            Dim commandUpdate As New SqlCommand("
                UPDATE productos 
                SET enuso = @valor
                WHERE idproducto = @id", ConexionCalrirel)

            commandUpdate.Parameters.AddWithValue("@valor", nuevoEstado)
            commandUpdate.Parameters.AddWithValue("@id", idProducto)

            Try
                ConexionCalrirel.Open()
                commandUpdate.ExecuteNonQuery()
                ConexionCalrirel.Close()
                ' The check box is set to match the database only after the UPDATE succeeds. A
                ' failed update leaves the grid showing the old state.
                DataGridViewProductos.CurrentRow.Cells("Uso").Value = (nuevoEstado = 1)
            Catch ex As Exception
                MsgBox("No se ha podido actualizar el uso del producto" & vbCrLf & ex.Message, vbCritical)
                If ConexionCalrirel.State = ConnectionState.Open Then ConexionCalrirel.Close()
            End Try

        Else
            ' Cargar campos con los datos del producto seleccionado
            Try
                ' Any click outside the Uso column loads the row into the fields. Later, ButtonMof
                ' updates this remembered id.
                idProductoCargado = DataGridViewProductos.Rows(e.RowIndex).Cells("IDProducto").Value
                Dim valorNombre = DataGridViewProductos.Rows(e.RowIndex).Cells("nombre").Value
                Dim valorPrecio = DataGridViewProductos.Rows(e.RowIndex).Cells("precio").Value
                Dim valorCoste = DataGridViewProductos.Rows(e.RowIndex).Cells("coste").Value
                Dim valorCategoria = DataGridViewProductos.Rows(e.RowIndex).Cells("idcategoria").Value

                TextBoxNombre.Text = If(IsDBNull(valorNombre), "", valorNombre.ToString())
                ' A NULL price or cost shows as "0", so saving without changes writes 0 instead of
                ' leaving the column NULL.
                TextBoxprecio.Text = If(IsDBNull(valorPrecio), "0", valorPrecio.ToString())
                TextBoxcoste.Text = If(IsDBNull(valorCoste), "0", valorCoste.ToString())

                Dim catTextoLimpio As String = If(Not IsDBNull(valorCategoria), valorCategoria.ToString().Trim(), "")

                Dim categoriaIndex As Integer = 0
                ' The trimmed category id is parsed, so a value such as " 7" still selects CATID
                ' 7. Text that is empty or not numeric clears the combo selection instead.
                If Integer.TryParse(catTextoLimpio, categoriaIndex) Then
                    ComboBoxCategoria.SelectedValue = CInt(catTextoLimpio)
                Else
                    ComboBoxCategoria.SelectedIndex = -1
                End If

            Catch ex As Exception
                MsgBox("Error al cargar datos del producto: " & ex.Message, vbCritical)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' The update targets the remembered id of the product whose values were loaded into the
    ''' fields, so a reload that moves the current row does not change the target.
    ''' </summary>
    Private Sub ButtonMof_Click(sender As Object, e As EventArgs) Handles ButtonMof.Click
        ' This guard is only passed after a row has been clicked since the last successful save or
        ' modify.
        If idProductoCargado Is Nothing Then
            MsgBox("No hay producto seleccionado para modificar.", vbInformation)
            Exit Sub
        End If

        ' Obtener el ID del producto seleccionado desde el DataGrid
        Dim idProducto As String = idProductoCargado

        ' Validaciones
        If TextBoxNombre.Text = "" Then
            MsgBox("Falta el nombre del producto", vbCritical)
            Exit Sub
        End If

        If TextBoxprecio.Text = "" Then
            MsgBox("Falta el precio del producto", vbCritical)
            Exit Sub
        End If

        ' As in Buttonguardar, an empty cost becomes "0" in the box before validation.
        If TextBoxcoste.Text = "" Then
            TextBoxcoste.Text = "0"
        End If

        ' Categoría seleccionada
        Dim catId As Integer
        ' The empty Then branch means a valid category simply continues. Only the Else branch
        ' stops the update.
        If ComboBoxCategoria.SelectedValue IsNot Nothing AndAlso Integer.TryParse(ComboBoxCategoria.SelectedValue.ToString(), catId) Then
        Else
            MsgBox("Selecciona una categoría válida", vbCritical)
            Exit Sub
        End If

        ' Parseo de decimales
        Dim precio, coste As Decimal
        If Not Decimal.TryParse(Replace(TextBoxprecio.Text, ".", ","), precio) Then
            MsgBox("El PVP ingresado no es válido.", vbCritical)
            Exit Sub
        End If
        If Not Decimal.TryParse(Replace(TextBoxcoste.Text, ".", ","), coste) Then
            MsgBox("El coste ingresado no es válido.", vbCritical)
            Exit Sub
        End If

        ' Datos extra
        Dim idtrabajador As Integer = accidtra

        ' Obtener el valor de CodigoPlatoM basado en el idcategoria
        Dim CodigoPlatoM As Integer = ObtenerCodigoPlatoM(catId)

        ' Query de modificación
        Dim commandUpdate As New SqlCommand("
            UPDATE productos
            SET nombre = @nombre,
                precio = @precio,
                idcategoria = @idcat,
                trabajador = @trabajador,
                fecha = @fecha,
                coste = @coste,
                CodigoPlatoM = @catplato
            WHERE idproducto = @id", ConexionCalrirel)

        commandUpdate.Parameters.AddWithValue("@nombre", TextBoxNombre.Text)
        commandUpdate.Parameters.AddWithValue("@precio", precio)
        commandUpdate.Parameters.AddWithValue("@idcat", catId)
        ' The worker and date columns are overwritten with the current accidtra and the current
        ' time, so each edit replaces the creator and creation time. The enuso column is left as
        ' it was.
        commandUpdate.Parameters.AddWithValue("@trabajador", idtrabajador)
        commandUpdate.Parameters.AddWithValue("@fecha", DateTime.Now)
        commandUpdate.Parameters.AddWithValue("@coste", coste)
        commandUpdate.Parameters.AddWithValue("@catplato", CodigoPlatoM)
        commandUpdate.Parameters.AddWithValue("@id", idProducto)

        Try
            ConexionCalrirel.Open()
            commandUpdate.ExecuteNonQuery()
            ConexionCalrirel.Close()
            MsgBox("Producto modificado correctamente.", vbInformation)
        Catch ex As Exception
            MsgBox("No se pudo modificar el producto: " & ex.Message, vbCritical)
            If ConexionCalrirel.State = ConnectionState.Open Then ConexionCalrirel.Close()
            ' On failure, the fields and idProductoCargado are kept, so pressing the button again
            ' retries the same product.
            Exit Sub
        End Try

        ' Refrescar
        RellenaProductos()

        ' Limpiar campos
        TextBoxNombre.Text = ""
        TextBoxprecio.Text = ""
        TextBoxcoste.Text = ""
        If ComboBoxCategoria.Items.Count > 0 Then
            ComboBoxCategoria.SelectedIndex = 0
        End If
        TextBoxBuscar.Text = ""
        ' Forgetting the id means the next modify needs a fresh row click.
        idProductoCargado = Nothing
    End Sub
    Private Sub DataGridViewProductos_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewProductos.RowHeaderMouseClick
        ' Validación de la fila seleccionada
        If DataGridViewProductos.CurrentRow Is Nothing Then Exit Sub

        ' This mirrors the loading branch of CellClick, but reads the row from CurrentRow rather
        ' than from the event's row index.
        Try
            ' Obtener los valores de la fila seleccionada
            idProductoCargado = DataGridViewProductos.CurrentRow.Cells("IDProducto").Value
            Dim valorNombre = DataGridViewProductos.CurrentRow.Cells("nombre").Value
            Dim valorPrecio = DataGridViewProductos.CurrentRow.Cells("precio").Value
            Dim valorCoste = DataGridViewProductos.CurrentRow.Cells("coste").Value
            Dim valorCategoria = DataGridViewProductos.CurrentRow.Cells("idcategoria").Value

            ' Asignar los valores a los controles del formulario
            TextBoxNombre.Text = If(IsDBNull(valorNombre), "", valorNombre.ToString())
            TextBoxprecio.Text = If(IsDBNull(valorPrecio), "0", valorPrecio.ToString())
            TextBoxcoste.Text = If(IsDBNull(valorCoste), "0", valorCoste.ToString())

            ' Categoría del producto (combo)
            Dim catTextoLimpio As String = If(Not IsDBNull(valorCategoria), valorCategoria.ToString().Trim(), "")

            ' Intentamos convertir el texto de la categoría a un valor numérico para seleccionarlo en el ComboBox
            Dim categoriaIndex As Integer
            If Integer.TryParse(catTextoLimpio, categoriaIndex) Then
                ' Selecting by value uses CATID. If the product's category was left out of the
                ' combo, for example because its CATENUSO is not 0, no matching item exists.
                ComboBoxCategoria.SelectedValue = categoriaIndex
            Else
                ComboBoxCategoria.SelectedIndex = -1 ' Si no hay categoría válida, la deselecciona
            End If

        Catch ex As Exception
            MsgBox("Error al seleccionar la fila: " & ex.Message, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads with no name filter, even if the search box still holds text. The in-use check box
    ''' filter still applies.
    ''' </summary>
    Private Sub Buttonactua_Click(sender As Object, e As EventArgs) Handles Buttonactua.Click
        ' Refrescar productos
        RellenaProductos()
    End Sub
    ' Cargar datagrid con los productos 
    Private Function RellenaProductos(Optional filtro As String = "") As Boolean
        ' The layout settings are reapplied on every call because the columns are rebuilt each
        ' time.
        DataGridViewProductos.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewProductos.AllowUserToResizeColumns = False

        ' Configurar la columna Uso
        celdapc.Name = "Uso"
        celdapc.HeaderText = "U"
        celdapc.Width = 50

        ' Obtiene los datos sin el checkbox
        Dim filtroEnUso As String = If(CheckBoxuso.Checked, " WHERE p.enuso = 1", "")
        Dim filtroNombre As String = ""
        If Not String.IsNullOrWhiteSpace(filtro) Then
            ' The search text is passed as a parameter, not spliced into the SQL. Any % or _ the
            ' user types still acts as a LIKE wildcard inside the pattern.
            filtroNombre = If(String.IsNullOrWhiteSpace(filtroEnUso), " WHERE ", " AND ") & "p.nombre LIKE @filtro"
        End If

        Dim query As String = "
            SELECT 
                p.IDProducto,
                p.nombre,
                p.idcategoria,
                c.CATNombre AS categoria,
                p.precio,
                p.enuso,
                p.iva,
                p.coste
            FROM productos p
            LEFT JOIN Categorias c ON c.CATID = p.idcategoria
            " & filtroEnUso & filtroNombre & "
            ORDER BY p.nombre"

        Dim commandInsert As New SqlCommand(query, ConexionCalrirel)
        If Not String.IsNullOrWhiteSpace(filtro) Then
            commandInsert.Parameters.AddWithValue("@filtro", "%" & filtro & "%")
        End If

        Dim CalrirelDataAdapter As New SqlDataAdapter(commandInsert)
        Dim CalrirelTable As New Data.DataTable()

        ' Set after the adapter is built, but it still applies because the adapter uses this same
        ' command object. The timeout is in seconds.
        commandInsert.CommandTimeout = 100

        Try

            ' The connection is not opened here. SqlDataAdapter.Fill opens a closed connection
            ' itself and closes it again when done.
            CalrirelDataAdapter.Fill(CalrirelTable)

            ' Limpiar y asignar datos
            DataGridViewProductos.Columns.Clear()
            DataGridViewProductos.DataSource = CalrirelTable
            DataGridViewProductos.Columns.Insert(0, celdapc)

            ' Ocultar columnas internas
            DataGridViewProductos.Columns("IDProducto").Visible = False
            DataGridViewProductos.Columns("idcategoria").Visible = False
            DataGridViewProductos.Columns("enuso").Visible = False
            DataGridViewProductos.Columns("iva").Visible = False
            ' The hidden columns stay in the grid because the click handlers and the colouring
            ' loop read IDProducto, idcategoria, enuso and coste from the cells by name.
            DataGridViewProductos.Columns("coste").Visible = False

            ' Cambiar los encabezados de las columnas 
            DataGridViewProductos.Columns("nombre").HeaderText = "Nombre"
            DataGridViewProductos.Columns("categoria").HeaderText = "Categoría"
            DataGridViewProductos.Columns("precio").HeaderText = "Precio"
            DataGridViewProductos.Columns("Uso").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewProductos.Columns("Uso").Width = 50
            DataGridViewProductos.Columns("nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewProductos.Columns("nombre").Width = 650
            DataGridViewProductos.Columns("categoria").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridViewProductos.Columns("precio").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' Alineación
            DataGridViewProductos.Columns("nombre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewProductos.Columns("categoria").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewProductos.Columns("precio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Fondo de encabezados
            For i As Integer = 0 To DataGridViewProductos.Columns.Count - 1
                DataGridViewProductos.Columns(i).HeaderCell.Style.BackColor = Color.LightBlue
            Next

            ' Marcar checkbox si el campo enuso = 1
            For Each row As DataGridViewRow In DataGridViewProductos.Rows
                Dim valorUso As Integer = 0
                If Not IsDBNull(row.Cells("enuso").Value) Then
                    valorUso = CInt(row.Cells("enuso").Value)
                End If
                row.Cells("Uso").Value = (valorUso = 1)
            Next

            ' Resaltar categorías
            For Each row As DataGridViewRow In DataGridViewProductos.Rows
                If Not IsDBNull(row.Cells("idcategoria").Value) Then
                    ' The id is compared as trimmed text. Ids 10, 12 and 15 share one colour, any
                    ' other id gets White, and a NULL id keeps the default style.
                    Dim catId As String = row.Cells("idcategoria").Value.ToString().Trim()
                    Select Case catId
                        Case "1"
                            row.Cells("categoria").Style.BackColor = Color.MistyRose
                        Case "2"
                            row.Cells("categoria").Style.BackColor = Color.LavenderBlush
                        Case "3"
                            row.Cells("categoria").Style.BackColor = Color.Honeydew
                        Case "4"
                            row.Cells("categoria").Style.BackColor = Color.Azure
                        Case "5"
                            row.Cells("categoria").Style.BackColor = Color.LightCyan
                        Case "6"
                            row.Cells("categoria").Style.BackColor = Color.WhiteSmoke
                        Case "7"
                            row.Cells("categoria").Style.BackColor = Color.LemonChiffon
                        Case "8"
                            row.Cells("categoria").Style.BackColor = Color.Beige
                        Case "9"
                            row.Cells("categoria").Style.BackColor = Color.Gainsboro
                        Case "16"
                            row.Cells("categoria").Style.BackColor = Color.MintCream
                        Case "17"
                            row.Cells("categoria").Style.BackColor = Color.Lavender
                        Case "18"
                            row.Cells("categoria").Style.BackColor = Color.LightYellow
                        Case "19"
                            row.Cells("categoria").Style.BackColor = Color.PapayaWhip
                        Case "10", "12", "15"
                            row.Cells("categoria").Style.BackColor = Color.LightGray
                        Case Else
                            row.Cells("categoria").Style.BackColor = Color.White
                    End Select
                End If
            Next

            ' Limpiar la selección al refrescar la tabla
            DataGridViewProductos.ClearSelection()

            ' Both callers of this function ignore its result. The message box is the only sign of
            ' failure.
            Return True

        Catch ex As Exception
            MsgBox("Error al rellenar los productos: " & ex.Message, vbCritical)
            Return False
        Finally
            ' Fill has normally closed the connection already. This check covers the cases where
            ' it did not.
            If ConexionCalrirel.State = ConnectionState.Open Then ConexionCalrirel.Close()
        End Try
    End Function


    Private Sub TextBoxBuscar_TextChanged(sender As Object, e As EventArgs) Handles TextBoxBuscar.TextChanged
        ' Each keystroke runs a full query, with surrounding spaces removed. A text that is empty
        ' or only spaces loads every product.
        Dim filtro As String = TextBoxBuscar.Text.Trim()
        RellenaProductos(filtro)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        NuevoMenu.Show()
        ' Hiding keeps this form's instance, fields and state alive rather than closing it.
        Me.Hide()
    End Sub
    ' Se RellenaCategoria en ComboBoxCategoria
    Private Sub CargarCategorias()
        ' Only categories with CATENUSO = 0 are offered, ordered by CATORDEN and then by name. The
        ' table is named with its database, TALVATIX.
        Dim strQuery As String = "SELECT TOP (1000) [CATID], [CATNombre], [CATDEPARTAMENTO], [CATORDEN] FROM [TALVATIX].[dbo].[Categorias] where CATENUSO = 0 ORDER BY CATORDEN, CATNombre"
        Dim commandInsert As New SqlCommand(strQuery, ConexionCalrirel)
        Dim adapter As New SqlDataAdapter(commandInsert)
        Dim tabla As New DataTable()

        Try
            ConexionCalrirel.Open()
            adapter.Fill(tabla)
        Catch ex As Exception
            ' After a failure the combo is bound to an empty table, so saving and modifying are
            ' later rejected with "Selecciona una categoría válida".
            MsgBox("Error al cargar las categorías: " & ex.Message, vbCritical)
        Finally
            ConexionCalrirel.Close()
        End Try

        ' DataSource is set before DisplayMember and ValueMember. SelectedValue reads CATID once
        ' ValueMember is set.
        ComboBoxCategoria.DataSource = tabla
        ComboBoxCategoria.DisplayMember = "CATNombre" ' Mostrar el nombre de la categoría
        ComboBoxCategoria.ValueMember = "CATID"       ' Guardar el ID como valor
        If ComboBoxCategoria.Items.Count > 0 Then
            ComboBoxCategoria.SelectedIndex = 0
        End If
    End Sub
    ' Función para obtener el valor de CodigoPlatoM basado en idcategoria
    Private Function ObtenerCodigoPlatoM(ByVal idCategoria As Integer) As Integer
        ' Returns 0 whatever idCategoria is passed.
        Return 0
    End Function
    ''' <summary>
    ''' A typed holder with the same four fields that CargarCategorias selects. The combo on this
    ''' form is bound to a DataTable instead.
    ''' </summary>
    Public Class Categoria
        Public Property CATID As Integer
        Public Property CATNombre As String
        Public Property CATDEPARTAMENTO As String
        Public Property CATORDEN As Integer
    End Class
End Class
