Imports System.Data.SqlClient

Public Class Trazas
    ' Conexión a la BBDD Calrirel (PMSCALRIREL)
    Private ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)

    Public Sub New()
        InitializeComponent()
        dtpInicio.Font = New Font("Candara", 12, FontStyle.Bold)
        dtpFin.Font = New Font("Candara", 12, FontStyle.Bold)
    End Sub

    Private Sub Trazas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Rellenar combos
        CargarListaTrabajadores()
        CargarListaMesas()
        CargarListaTiposMov()

        ' Restringir el ticket a números
        AddHandler txtTicket.KeyPress, AddressOf txtTicket_KeyPress

        ' Filtro por defecto: la fecha de hoy
        dtpInicio.Value = Date.Today
        ' With start and end both set to today, the first search covers all of today.
        dtpFin.Value = Date.Today
    End Sub

    ''' <summary>
    ''' Carga el combo de Trabajadores en cmbTrabajador. (Trabajadores: IDTrabajador, Trabajador)
    ''' </summary>
    Private Sub CargarListaTrabajadores()
        Dim dt As New DataTable()
        ' Ajusta la consulta según la estructura de la tabla Trabajadores
        Dim sql As String =
            "SELECT IDTrabajador, Trabajador FROM Trabajadores WHERE Activo = 1 ORDER BY Trabajador"
        ' All methods share one connection, and each must close it before the next Open. Opening
        ' it while it is already open throws.
        Dim cmd As New SqlCommand(sql, ConexionCalrirel)
        Dim da As New SqlDataAdapter(cmd)
        Try
            ConexionCalrirel.Open()
            da.Fill(dt)
            ConexionCalrirel.Close()
        Catch ex As Exception
            MsgBox("No se pudo cargar la lista de trabajadores: " & ex.Message, MsgBoxStyle.Critical)
            ' On failure the combo is left without a DataSource. Its SelectedValue then stays
            ' Nothing and the filter skips it.
            If ConexionCalrirel.State = ConnectionState.Open Then ConexionCalrirel.Close()
            Return
        End Try

        ' Añadir opción "Todos" con ID=0 al principio
        Dim rowAll = dt.NewRow()
        rowAll("IDTrabajador") = 0
        rowAll("Trabajador") = "Todos"
        dt.Rows.InsertAt(rowAll, 0)

        ' Asignar al combo
        cmbTrabajador.DataSource = dt
        cmbTrabajador.DisplayMember = "Trabajador"
        cmbTrabajador.ValueMember = "IDTrabajador"
    End Sub

    ''' <summary>
    ''' Carga el combo de Mesas en cmbMesa. Simulamos Mesas 1..10 + "Todas".
    ''' La columna MVMESA es integer en MOVIMIENTOS.
    ''' </summary>
    Private Sub CargarListaMesas()
        ' Crear un DataTable a mano con números de mesa
        Dim dt As New DataTable()
        dt.Columns.Add("MesaID", GetType(Integer))
        dt.Columns.Add("MesaName", GetType(String))

        ' Opción "Todas" => MesaID=0
        Dim rowAll = dt.NewRow()
        ' MesaID 0 stands for "Todas" and skips the table filter.
        rowAll("MesaID") = 0
        rowAll("MesaName") = "Todas"
        dt.Rows.Add(rowAll)

        ' 1..10
        For mi As Integer = 1 To 10
            Dim r = dt.NewRow()
            r("MesaID") = mi
            r("MesaName") = "Mesa " & mi
            dt.Rows.Add(r)
        Next

        cmbMesa.DataSource = dt
        cmbMesa.DisplayMember = "MesaName"
        cmbMesa.ValueMember = "MesaID"
    End Sub

    ''' <summary>
    ''' Carga el combo de Tipos de Movimiento (TMVID, TMVMOVIMIENTO).
    ''' </summary>
    Private Sub CargarListaTiposMov()
        Dim dt As New DataTable()
        Dim sql As String =
            "SELECT TMVID, TMVMOVIMIENTO FROM TIPOSMOVIMIENTOS ORDER BY TMVMOVIMIENTO"
        Dim cmd As New SqlCommand(sql, ConexionCalrirel)
        Dim da As New SqlDataAdapter(cmd)

        Try
            ConexionCalrirel.Open()
            da.Fill(dt)
            ConexionCalrirel.Close()
        Catch ex As Exception
            MsgBox("No se pudo cargar la lista de tipos de movimiento: " & ex.Message, MsgBoxStyle.Critical)
            If ConexionCalrirel.State = ConnectionState.Open Then ConexionCalrirel.Close()
            Return
        End Try

        ' Opción "Todos" => TMVID=0
        Dim rowAll = dt.NewRow()
        rowAll("TMVID") = 0
        rowAll("TMVMOVIMIENTO") = "Todos"
        dt.Rows.InsertAt(rowAll, 0)

        cmbTipoMov.DataSource = dt
        cmbTipoMov.DisplayMember = "TMVMOVIMIENTO"
        cmbTipoMov.ValueMember = "TMVID"
    End Sub

    ''' <summary>
    ''' Permitir solo dígitos en el Ticket
    ''' </summary>
    Private Sub txtTicket_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Control characters pass so that Backspace and clipboard shortcuts keep working.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Botón "Filtrar" => recogemos los parámetros y llamamos al método que monta la consulta
    ''' </summary>
    Private Sub btnFiltrar_Click(sender As Object, e As EventArgs) Handles btnFiltrar.Click
        CargarTrazasConFiltros()
    End Sub

    ''' <summary>
    ''' Construye la consulta final en función de los filtros y llena DataGridViewTrazas.
    ''' </summary>
    Private Sub CargarTrazasConFiltros()
        ' Leer las fechas
        Dim fInicio As Date = dtpInicio.Value.Date
        ' Both dates are cut to midnight, so the check and the query work on calendar days
        ' whatever time the pickers hold.
        Dim fFin As Date = dtpFin.Value.Date

        ' Validar que fFin >= fInicio
        If fFin < fInicio Then
            MsgBox("La fecha final no puede ser menor que la inicial.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Preparar la consulta.
        ' La tabla de movimientos se llama "MOVIMIENTOS"
        ' y su PK es MVID.
        Dim sqlBase As New System.Text.StringBuilder()

        sqlBase.AppendLine("SELECT mov.MVID, mov.MVFECHA,")
        sqlBase.AppendLine("       tip.TMVMOVIMIENTO AS TipoMovimiento,")
        sqlBase.AppendLine("       pro.Nombre AS Producto,")
        sqlBase.AppendLine("       mov.MVCANTIDAD AS Cantidad,")
        sqlBase.AppendLine("       mov.MVPRECIO   AS Precio,")
        sqlBase.AppendLine("       tra.Trabajador AS Usuario,")
        sqlBase.AppendLine("       mov.MVMESA     AS Mesa,")
        sqlBase.AppendLine("       mov.MVTICKET   AS Ticket")
        sqlBase.AppendLine("FROM MOVIMIENTOS mov")
        sqlBase.AppendLine("LEFT JOIN TIPOSMOVIMIENTOS tip ON mov.MVTIPOMOV = tip.TMVID")
        sqlBase.AppendLine("LEFT JOIN Productos pro        ON mov.MVIDPRODUCTO = pro.IDProducto")
        sqlBase.AppendLine("LEFT JOIN Trabajadores tra     ON mov.MVUSUARIO = tra.IDTrabajador")
        ' "1=1" lets every optional filter start with AND.
        sqlBase.AppendLine("WHERE 1=1")

        sqlBase.AppendLine("  AND mov.MVFECHA >= @FechaIni")
        ' The end date is made exclusive one day later, so the whole final day is included. For
        ' example, 5 to 5 March gives MVFECHA >= 5 March 00:00 and < 6 March 00:00.
        sqlBase.AppendLine("  AND mov.MVFECHA < DATEADD(day, 1, @FechaFin)")

        ' Filtro por Trabajador
        If cmbTrabajador.SelectedValue IsNot Nothing Then
            Dim trabID As Integer = CInt(cmbTrabajador.SelectedValue)
            If trabID > 0 Then
                sqlBase.AppendLine("  AND mov.MVUSUARIO = @TrabID")
            End If
        End If

        ' Filtro por Mesa
        If cmbMesa.SelectedValue IsNot Nothing Then
            Dim mesaID As Integer = CInt(cmbMesa.SelectedValue)
            If mesaID > 0 Then
                sqlBase.AppendLine("  AND mov.MVMESA = @MesaN")
            End If
        End If

        ' Filtro por Tipo Movimiento
        If cmbTipoMov.SelectedValue IsNot Nothing Then
            Dim movID As Integer = CInt(cmbTipoMov.SelectedValue)
            If movID > 0 Then
                sqlBase.AppendLine("  AND mov.MVTIPOMOV = @TipoMov")
            End If
        End If

        ' Filtro por Ticket
        If Not String.IsNullOrEmpty(txtTicket.Text.Trim()) Then
            Dim ticketVal As Integer
            ' The KeyPress filter does not stop pasted text or values past 2147483647, such as
            ' 99999999999, so the ticket is parsed again here.
            If Integer.TryParse(txtTicket.Text.Trim(), ticketVal) Then
                sqlBase.AppendLine("  AND mov.MVTICKET = @Ticket")
            Else
                MsgBox("El ticket debe ser un número válido.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' ORDER BY goes last, so any new filter must be added before it.
        sqlBase.AppendLine("ORDER BY mov.MVFECHA")

        ' Each parameter block below must repeat the exact condition that added its SQL line
        ' above. A parameter missing for a line in the query makes SQL Server reject the command.
        ' An extra parameter is simply sent unused.
        Using cmd As New SqlCommand(sqlBase.ToString(), ConexionCalrirel)
            ' Parámetros de fecha
            cmd.Parameters.AddWithValue("@FechaIni", fInicio)
            cmd.Parameters.AddWithValue("@FechaFin", fFin)

            ' Parámetro Trabajador
            If cmbTrabajador.SelectedValue IsNot Nothing Then
                Dim trabID As Integer = CInt(cmbTrabajador.SelectedValue)
                If trabID > 0 Then
                    cmd.Parameters.AddWithValue("@TrabID", trabID)
                End If
            End If

            ' Parámetro Mesa
            If cmbMesa.SelectedValue IsNot Nothing Then
                Dim mesaID As Integer = CInt(cmbMesa.SelectedValue)
                If mesaID > 0 Then
                    cmd.Parameters.AddWithValue("@MesaN", mesaID)
                End If
            End If

            ' Parámetro Tipo Movimiento
            If cmbTipoMov.SelectedValue IsNot Nothing Then
                Dim movID As Integer = CInt(cmbTipoMov.SelectedValue)
                If movID > 0 Then
                    cmd.Parameters.AddWithValue("@TipoMov", movID)
                End If
            End If

            ' Parámetro Ticket
            If Not String.IsNullOrEmpty(txtTicket.Text.Trim()) Then
                ' Parse relies on the TryParse check above, which exits on any text it cannot
                ' convert.
                Dim ticketVal As Integer = Integer.Parse(txtTicket.Text.Trim())
                cmd.Parameters.AddWithValue("@Ticket", ticketVal)
            End If

            ' Ejecutar
            Dim dt As New DataTable()
            Dim da As New SqlDataAdapter(cmd)
            Try
                ConexionCalrirel.Open()
                ' If Fill fails, dt stays empty and is still bound below, so the grid loses the
                ' previous results.
                da.Fill(dt)
            Catch ex As Exception
                MsgBox("Error al obtener las trazas con filtros: " & ex.Message, MsgBoxStyle.Critical)
            Finally
                ConexionCalrirel.Close()
            End Try

            ' Mostrar en el DataGridView. Mono's grid fails to size AllCells columns while a bound
            ' table adds them, so the columns are sized once they are all there.
            DataGridViewTrazas.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridViewTrazas.DataSource = dt
            DataGridViewTrazas.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            ' Renombrar columnas y ocultar MVID
            If DataGridViewTrazas.Columns.Contains("MVID") Then
                DataGridViewTrazas.Columns("MVID").Visible = False
            End If
            If DataGridViewTrazas.Columns.Contains("MVFECHA") Then
                DataGridViewTrazas.Columns("MVFECHA").HeaderText = "FECHA MOVIMIENTO."
            End If
            If DataGridViewTrazas.Columns.Contains("TipoMovimiento") Then
                DataGridViewTrazas.Columns("TipoMovimiento").HeaderText = "TIPO MOVIMIENTO"
            End If
            If DataGridViewTrazas.Columns.Contains("Producto") Then
                DataGridViewTrazas.Columns("Producto").HeaderText = "NOMBRE PRODUCTO"
            End If
            If DataGridViewTrazas.Columns.Contains("Cantidad") Then
                DataGridViewTrazas.Columns("Cantidad").HeaderText = "CANTIDAD"
            End If
            If DataGridViewTrazas.Columns.Contains("Usuario") Then
                DataGridViewTrazas.Columns("Usuario").HeaderText = "TRABAJADOR"
            End If
            If DataGridViewTrazas.Columns.Contains("Precio") Then
                DataGridViewTrazas.Columns("Precio").HeaderText = "PRECIO"
            End If
            If DataGridViewTrazas.Columns.Contains("Mesa") Then
                DataGridViewTrazas.Columns("Mesa").HeaderText = "N MESA"
            End If
            If DataGridViewTrazas.Columns.Contains("Ticket") Then
                DataGridViewTrazas.Columns("Ticket").HeaderText = "TICKET"
            End If
            If DataGridViewTrazas.Columns.Contains("MVID") Then
                DataGridViewTrazas.Columns("MVID").Visible = False  ' se oculta el ID
            End If


            ' Desmarcar cualquier fila seleccionada
            DataGridViewTrazas.ClearSelection()

        End Using
    End Sub
    ' Botón salir
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' Abrir el menú y ocultar el formulario Trazas
        NuevoMenu.Show()

        ' Hide keeps this instance alive, so the chosen filters and grid remain when it is shown
        ' again.
        Me.Hide()
    End Sub

End Class
