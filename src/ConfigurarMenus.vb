''' <summary>
''' Lets the user attach products to menus and remove them again, through three grids filled from
''' SQL queries. Loading fills the menu grid with active menus; a category button stores its
''' category in CatSelCM and fills the product grid; the add button inserts one DETALLEMENU row for
''' every checked product paired with every checked menu, tagged with CatSelCM. The
''' assigned-products button shows one checked menu's DETALLEMENU rows in DataGridCompM and
''' remembers that menu in MenuSelecc, which the delete handler reuses to reload the grid after
''' deleting checked rows. Each grid gets a checkbox column inserted once at index 0, so its bound
''' columns start at index 1.
''' </summary>
Public Class ConfigurarMenus

    ''' <summary>
    ''' Menu whose components DataGridCompM shows. It is set only after PlatosSeleccionados fills
    ''' the grid, and the delete handler reads it to reload that grid.
    ''' </summary>
    Dim MenuSelecc = 0
    ''' <summary>
    ''' One checkbox column per grid, created with the form. The names given at load are the keys
    ''' every selection loop reads cells by.
    ''' </summary>
    Dim BotPlato As New DataGridViewCheckBoxColumn
    Dim BotMenu As New DataGridViewCheckBoxColumn
    Dim Botplatomenu As New DataGridViewCheckBoxColumn
    ''' <summary>
    ''' These counters become 1 once the matching checkbox column is inserted, so rebinding a grid
    ''' never adds a second checkbox column.
    ''' </summary>
    Dim contamenu = 0
    Dim contplato = 0
    Dim contamenuplato = 0
    ''' <summary>
    ''' Category of the product list last loaded. AñadePlato stores it as DMIDPLATO, so every
    ''' product added in one click gets the same category value.
    ''' </summary>
    Dim CatSelCM = 0
    ''' <summary>
    ''' Scratch values that the add loop overwrites for each menu and product pair before calling
    ''' ReAñadirPlatos.
    ''' </summary>
    Dim IDMenuSelec = 0
    Dim IDProdSel = 0
    Dim IDPlatoSel = 0
    Private Sub ConfigurarMenus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These names must be set before the first fill inserts the columns, because cells are
        ' later read as Selpla, Selmen and Selplamen.
        BotPlato.Name = "Selpla"
        BotPlato.HeaderText = "S"
        BotPlato.Width = 25
        BotMenu.Name = "Selmen"
        BotMenu.HeaderText = "S"
        BotMenu.Width = 25
        Botplatomenu.Name = "Selplamen"
        Botplatomenu.HeaderText = "S"
        Botplatomenu.Width = 25

        RellenalosMenus()
    End Sub

    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click
        NuevoMenu.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Binds menus with MU2USO = 'S' to dgvDMenusC in ID order. With the checkbox at index 0, the
    ''' six query columns sit at indexes 1 to 6: name and price are shown, MU2USO, MU2ID and both
    ''' supplement fields are hidden, and MU2ID is still read by name elsewhere.
    ''' </summary>
    Private Function RellenalosMenus()
        Dim connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(CadenaConexionCalrirel)
        connection.Open()
        If connection.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If

        Dim selectSQL As String
        selectSQL = "SELECT MU2NOMBRE,MU2PRECIOD,MU2USO,MU2ID,MU2SUPPRIMERO,MU2SUPSEGUNDO FROM TALVATIX.dbo.TIPOMENU2 where MU2USO = 'S' order by MU2ID"

        ' Unbinding first lets a refill replace the previous table instead of mixing with it.
        dgvDMenusC.DataSource = Nothing
        Dim dataTable As New DataTable
        Dim command As New SqlClient.SqlCommand(selectSQL, connection)
        Dim dataAdapter As New SqlClient.SqlDataAdapter(command)
        command.CommandTimeout = 100
        Try
            dataAdapter.Fill(dataTable)
        Catch ex As Exception
            MsgBox("No se ha podido rellenar los menus", MsgBoxStyle.Critical)
            connection.Close()
            Cursor = Cursors.Default
            Exit Function
        End Try

        dgvDMenusC.DataSource = dataTable
        ' The checkbox column is added on the first fill only; later rebinds keep it at index 0.
        If contamenu = 0 Then
            dgvDMenusC.Columns.Insert(0, BotMenu)
            contamenu = 1
        End If
        dgvDMenusC.Columns(1).HeaderText = "Nombre"
        dgvDMenusC.Columns(1).Width = 200
        dgvDMenusC.Columns(2).HeaderText = "Precio"
        dgvDMenusC.Columns(2).Width = 60
        dgvDMenusC.Columns(3).Visible = False
        dgvDMenusC.Columns(4).Visible = False
        dgvDMenusC.Columns(5).Visible = False
        dgvDMenusC.Columns(6).Visible = False
        dgvDMenusC.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        connection.Close()


    End Function


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Each category button stores its category before loading, so a later add uses the
        ' category whose products are listed.
        CatSelCM = 17
        RellenalosPlatos(CatSelCM)
    End Sub

    ''' <summary>
    ''' Binds one category's products to dgvDPatos by name, passing the category as a parameter.
    ''' After the checkbox, Nombre is index 1 and IDProducto is index 2, hidden but read by name in
    ''' AñadePlato.
    ''' </summary>
    Private Function RellenalosPlatos(CMCatPlato As Int16)
        Dim connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(CadenaConexionCalrirel)
        connection.Open()
        If connection.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If

        Dim selectSQL As String
        selectSQL = "SELECT Nombre,IDProducto FROM TALVATIX.dbo.Productos where IDCategoria = @categoria order by Nombre"

        dgvDPatos.DataSource = Nothing
        Dim dataTable As New DataTable
        Dim command As New SqlClient.SqlCommand(selectSQL, connection)
        command.Parameters.AddWithValue("@categoria", CInt(CMCatPlato))
        Dim dataAdapter As New SqlClient.SqlDataAdapter(command)
        command.CommandTimeout = 100
        Try
            dataAdapter.Fill(dataTable)
        Catch ex As Exception
            MsgBox("No se ha podido rellenar los platos", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            connection.Close()
            Exit Function
        End Try

        dgvDPatos.DataSource = dataTable
        If contplato = 0 Then
            dgvDPatos.Columns.Insert(0, BotPlato)
            contplato = 1
        End If
        dgvDPatos.Columns(1).HeaderText = "Nombre"
        dgvDPatos.Columns(1).Width = 280
        dgvDPatos.Columns(2).Visible = False

        connection.Close()

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AñadePlato(CatSelCM)
    End Sub

    ''' <summary>
    ''' Checks that at least one product and one menu are ticked, then inserts their cross product.
    ''' For example, two products and three menus give six calls to ReAñadirPlatos, each opening its
    ''' own connection. A failed insert shows its message and the loop goes on with the remaining
    ''' pairs.
    ''' </summary>
    Private Function AñadePlato(TipoPla As Int16)
        Dim conta = 0
        For Each row As DataGridViewRow In dgvDPatos.Rows
            ' A checkbox never touched holds Nothing, which converts to False, so only ticked rows
            ' count.
            Dim selec As Boolean = row.Cells("Selpla").Value
            If selec = True Then
                conta = conta + 1
            End If
        Next
        If conta = 0 Then
            MsgBox("No hay platos releccionados", MsgBoxStyle.Critical)
            Exit Function
        End If
        conta = 0
        For Each row As DataGridViewRow In dgvDMenusC.Rows
            Dim selec As Boolean = row.Cells("Selmen").Value
            If selec = True Then
                conta = conta + 1
            End If
        Next
        If conta = 0 Then
            MsgBox("No hay menús releccionados", MsgBoxStyle.Critical)
            Exit Function
        End If

        For Each row As DataGridViewRow In dgvDPatos.Rows 'PROCESO:   AÑADIDO
            Dim selec As Boolean = row.Cells("Selpla").Value
            If selec = True Then
                IDProdSel = row.Cells("IDProducto").Value  'selecciona el PRODUCTO
                For Each Fila As DataGridViewRow In dgvDMenusC.Rows   ' PROCESO AÑADIDO de los productos del menu
                    Dim selec2 As Boolean = Fila.Cells("Selmen").Value
                    If selec2 = True Then
                        'selecciona ID MENU a anadirle ID plato
                        IDMenuSelec = Fila.Cells("MU2ID").Value
                        ReAñadirPlatos(IDMenuSelec, TipoPla, IDProdSel)
                    End If
                Next
            End If
        Next

        ' Clearing both selections stops a second click from resubmitting the same pairs.
        For Each row As DataGridViewRow In dgvDMenusC.Rows   'BORRAMOS SELECION MENU
            row.Cells("Selmen").Value = False
        Next

        For Each row As DataGridViewRow In dgvDPatos.Rows 'BORRAMOS SELECION PRODUCTOS
            row.Cells("Selpla").Value = False
        Next

    End Function


    ''' <summary>
    ''' Inserts one DETALLEMENU row linking menu, category value and product. Fill runs the insert
    ''' even though it returns no rows. A SqlException shows a message and returns normally, so the
    ''' caller carries on.
    ''' </summary>
    Private Function ReAñadirPlatos(CMIDmenu As Int16, CMIDPlato As Int16, CMIDprod As Int16)
        Dim connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(CadenaConexionCalrirel)
        connection.Open()
        If connection.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If

        Dim insertque As String
        insertque = "insert into DETALLEMENU (DMIDMENU,DMIDPLATO,DMIDPRODUCTO) values (@idmenu,@idplato,@idprod)"

        Dim dataTable As New DataTable
        Dim command As New SqlClient.SqlCommand(insertque, connection)
        command.Parameters.AddWithValue("@idmenu", CInt(CMIDmenu))
        command.Parameters.AddWithValue("@idplato", CInt(CMIDPlato))
        command.Parameters.AddWithValue("@idprod", CInt(CMIDprod))
        Dim dataAdapter As New SqlClient.SqlDataAdapter(command)
        command.CommandTimeout = 100
        Try
            dataAdapter.Fill(dataTable)
        Catch ex As SqlClient.SqlException
            ' SQL Server raises 2627 for a unique constraint and 2601 for a unique index. Any
            ' other SQL error shows the server's message.
            If ex.Number = 2627 Or ex.Number = 2601 Then 'Clave duplicada
                MsgBox("No se ha podido añadir los platos, ya existe un registro con estos datos.", MsgBoxStyle.Critical)
            Else
                MsgBox("Error al añadir los platos: " & ex.Message, MsgBoxStyle.Critical)
            End If
            connection.Close()
            Cursor = Cursors.Default
            Exit Function
        End Try

        connection.Close()

    End Function

    ''' <summary>
    ''' Same pattern as Button2_Click with a different category value; the next four handlers repeat
    ''' it.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        CatSelCM = 18
        RellenalosPlatos(CatSelCM)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        CatSelCM = 16
        RellenalosPlatos(CatSelCM)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        CatSelCM = 1
        RellenalosPlatos(CatSelCM)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        CatSelCM = 7
        RellenalosPlatos(CatSelCM)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        CatSelCM = 19
        RellenalosPlatos(CatSelCM)
    End Sub

    ''' <summary>
    ''' Requires exactly one ticked menu; none or several show a message and stop. IDmenusel holds
    ''' the last ticked row's MU2ID, which is the only one when conta is 1.
    ''' </summary>
    Private Sub BtnPatosAsignados_Click(sender As Object, e As EventArgs) Handles BtnPatosAsignados.Click
        Dim conta = 0
        Dim IDmenusel As Integer
        For Each row As DataGridViewRow In dgvDMenusC.Rows
            Dim selec As Boolean = row.Cells("Selmen").Value
            If selec = True Then
                IDmenusel = row.Cells("MU2ID").Value
                conta = conta + 1
            End If
        Next
        If conta = 0 Then
            MsgBox("No hay menús releccionados", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If conta > 1 Then
            MsgBox("Selecciona solo un menú", MsgBoxStyle.Critical)
            Exit Sub
        End If

        PlatosSeleccionados(IDmenusel)

    End Sub

    ''' <summary>
    ''' Lists the DETALLEMENU rows of one menu, adding product name and category ID. The left joins
    ''' keep detail rows whose product or category has no match, with nulls in those columns. After
    ''' the checkbox, CATID is index 1 (headed ID), Nombre is index 2 and DMID is index 3, hidden
    ''' and read by name for deletion.
    ''' </summary>
    Private Function PlatosSeleccionados(CMMenuselo As Int16)
        Dim connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(CadenaConexionCalrirel)
        connection.Open()
        If connection.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If

        Dim selectSQL As String
        selectSQL = "SELECT distinct 
        --case CATID
        --when 17 then 'Pri-'
        --when 18 then 'Seg-'
        --when 1 then 'Beb-'
        --when 7 then 'Caf-'
        --when 16 then 'Pos-'
        --end + Nombre as 
        CATID,Nombre,DMID FROM DETALLEMENU
        left join Productos on DMIDPRODUCTO = IDProducto
        left join Categorias on DMIDPLATO = CATID
        where DMIDMENU = @idmenu order by Nombre"

        DataGridCompM.DataSource = Nothing
        Dim dataTable As New DataTable
        Dim command As New SqlClient.SqlCommand(selectSQL, connection)
        command.Parameters.AddWithValue("@idmenu", CInt(CMMenuselo))
        Dim dataAdapter As New SqlClient.SqlDataAdapter(command)
        command.CommandTimeout = 100
        Try
            dataAdapter.Fill(dataTable)
        Catch ex As Exception
            MsgBox("No se ha podido rellenar los platos", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            connection.Close()
            Exit Function
        End Try

        DataGridCompM.DataSource = dataTable
        ' Set only after a successful fill, so a failed load leaves the previous menu for the
        ' delete handler.
        MenuSelecc = CMMenuselo

        If contamenuplato = 0 Then
            DataGridCompM.Columns.Insert(0, Botplatomenu)
            contamenuplato = 1
        End If
        DataGridCompM.Columns(1).HeaderText = "ID"
        DataGridCompM.Columns(1).Width = 25
        DataGridCompM.Columns(2).HeaderText = "Nombre"
        DataGridCompM.Columns(2).Width = 220
        DataGridCompM.Columns(3).Visible = False
        DataGridCompM.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        connection.Close()
    End Function

    ''' <summary>
    ''' Deletes each ticked component by its DMID on one shared connection, then reloads the grid
    ''' for MenuSelecc. Each delete takes effect on its own: on a failure the loop stops after a
    ''' message, earlier deletions remain and the grid is not reloaded.
    ''' </summary>
    Private Sub ButtonElimCompMenu_Click(sender As Object, e As EventArgs) Handles ButtonElimCompMenu.Click

        Dim connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(CadenaConexionCalrirel)
        connection.Open()
        If connection.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' MenuSelecc starts at 0, so pressing delete before viewing any menu finds no rows and
        ' reloads menu 0.
        Dim IDmenusel As Integer = CInt(MenuSelecc)

        For Each row As DataGridViewRow In DataGridCompM.Rows
            Dim selec As Boolean = row.Cells("Selplamen").Value
            If selec = True Then
                Dim IDpla = row.Cells("DMID").Value
                Dim SelDetMenu As String = "delete from DETALLEMENU WHERE DMID = @dmid"

                Dim dataTable As New DataTable
                Dim command As New SqlClient.SqlCommand(SelDetMenu, connection)
                command.Parameters.AddWithValue("@dmid", IDpla)
                Dim dataAdapter As New SqlClient.SqlDataAdapter(command)
                command.CommandTimeout = 100
                Try
                    dataAdapter.Fill(dataTable)
                Catch ex As Exception
                    MsgBox("No se ha podido eliminar los componentes seleccionados", MsgBoxStyle.Critical)
                    connection.Close()
                    Cursor = Cursors.Default
                    Exit Sub
                End Try
            End If
        Next
        connection.Close()
        ' Reloading after the connection closes shows the remaining components and clears the
        ' ticks of the deleted rows.
        PlatosSeleccionados(IDmenusel)
    End Sub
End Class
