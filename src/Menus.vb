' Lets staff build set menus for the table held in mesaselect: pick a menu from buttons filtered
' by weekday, add instances of it, fill each instance with dishes by category, then print kitchen
' tickets and mark them sent. Every action reads or writes Trazas2 rows for that table, dated
' today and with TZCobrado = 'N'. Menu rows use product 12 and TZPALTOMENU 0, dish rows use
' TZPALTOMENU 1 with their category in TZDETALLEPLATO, and TZIDSUBMENU ties the dishes to one menu
' instance. Form fields carry the selection between handlers, so a menu and a category must be
' chosen before dishes are added.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Public Class Menus
    ''' <summary>
    ''' The inserts and the print queries open this connection string, while the helper functions
    ''' open CadenaConexionCalrirel. Both must reach the same database, since rows written through
    ''' one are read through the other.
    ''' </summary>
    Dim connectionString As String = CadenaConexionCalrirel2
    Dim menuseleM
    ''' <summary>
    ''' Category id set by the last category button (17, 18, 16, 1, 7 or 19). It is written to
    ''' TZDETALLEPLATO, picks the free submenu in BuscaSubMenuPlato and is the category
    ''' CombruebaQueSepuede counts, so every dish insert depends on it being set first.
    ''' </summary>
    Dim catselM
    ''' <summary>
    ''' Price of the last clicked menu button, parsed from that button's Name. BtnMasM_Click writes
    ''' it as the price of each menu row it adds.
    ''' </summary>
    Dim PrecioSel As Decimal = 0
    ''' <summary>
    ''' MU2ID of the current menu, set from a menu button or from a row of dgvDMenusM. It starts at
    ''' 0, and BtnMasM_Click refuses to add a menu while it is still 0. Every dish lookup, insert
    ''' and delete filters on it.
    ''' </summary>
    Dim IdMenuSelec = 0
    ''' <summary>
    ''' Result flag of CombruebaQueSepuede, which sets it to 1 when a dish would go over the limit.
    ''' PlaSel_Click inserts only while it is 0 and sets it back to 0 after every click, so one
    ''' refusal never blocks the next dish.
    ''' </summary>
    Dim Esviable = 0
    Dim IdProdMenu = 0
    ''' <summary>
    ''' Submenu number written to TZIDSUBMENU by the inserts. BuscaSubMenu or BuscaSubMenuPlato must
    ''' run just before the insert that reads it, because otherwise the value left by the previous
    ''' lookup is used.
    ''' </summary>
    Dim subMenuActivo
    'Crea los botones de Menus
    Private Sub CargarMenus()
        ' Rebuilds the menu buttons from TIPOMENU2. The panel is cleared first because menu
        ' buttons and dish buttons share FlpMenus.
        FlpMenus.Controls.Clear()
        ' Default filter: a menu whose name contains today's weekday name, or a menu whose name
        ' contains no weekday name at all, and in both cases only with MU2USO = 'S'. The mapping
        ' reads DATEPART 1 as Monday and 7 as Sunday, which matches the server only when its first
        ' day of the week is Monday. On a Tuesday (2), a name with Martes and a name with no
        ' weekday both show, and a name with Lunes is hidden.
        Dim mosttotmen = " (((DATEPART(WEEKDAY, GETDATE()) = 7 AND MU2NOMBRE LIKE '%Domingo%') OR
        (DATEPART(WEEKDAY, GETDATE()) = 1 AND MU2NOMBRE LIKE '%Lunes%') OR
        (DATEPART(WEEKDAY, GETDATE()) = 2 AND MU2NOMBRE LIKE '%Martes%') OR
        (DATEPART(WEEKDAY, GETDATE()) = 3 AND MU2NOMBRE LIKE '%Miércoles%') OR
        (DATEPART(WEEKDAY, GETDATE()) = 4 AND MU2NOMBRE LIKE '%Jueves%') OR
        (DATEPART(WEEKDAY, GETDATE()) = 5 AND MU2NOMBRE LIKE '%Viernes%') OR
        (DATEPART(WEEKDAY, GETDATE()) = 6 AND MU2NOMBRE LIKE '%Sábado%'))
	    or (( MU2NOMBRE not LIKE '%Domingo%') and
        (MU2NOMBRE not LIKE '%Lunes%') and
        (MU2NOMBRE not LIKE '%Martes%') and
        (MU2NOMBRE not LIKE '%Miércoles%') and
        (MU2NOMBRE not LIKE '%Jueves%') and
        (MU2NOMBRE not LIKE '%Viernes%') and
        (MU2NOMBRE not LIKE '%Sábado%'))) and  MU2USO = 'S'"
        ' Ticking CheckBoxtodosmenus drops the weekday test, so every menu with MU2USO = 'S' gets
        ' a button.
        If CheckBoxtodosmenus.Checked = True Then
            mosttotmen = " MU2USO = 'S'"
        End If

        ' The filter text forms the whole WHERE clause. Rows come back ordered by MU2ID, and that
        ' order is the order of the buttons in the panel.
        Dim query As String = "SELECT MU2NOMBRE,MU2PRECIOD,MU2USO,MU2ID,MU2SUPPRIMERO,MU2SUPSEGUNDO 
        FROM TALVATIX.dbo.TIPOMENU2
        WHERE 
        " & mosttotmen & " order by MU2ID"
        Try

            Using connection As New SqlConnection(connectionString)
                connection.Open()
                Using command As New SqlCommand(query, connection)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        Dim Bmenu As Button
                        Do While reader.Read()
                            Bmenu = New Button
                            Bmenu.Text = reader("MU2NOMBRE").ToString()
                            ' Tag keeps MU2ID so that MenuSel_Click can make this menu current.
                            Bmenu.Tag = reader("MU2ID")

                            Bmenu.Width = 200 ' Ajusta el tamaño del botón
                            Bmenu.Height = 50
                            ' The price is stored as text in Name because MenuSel_Click reads it
                            ' back with CDec. If Name is used for anything else on these buttons,
                            ' the price is lost.
                            Bmenu.Name = reader("MU2PRECIOD")
                            ' Aplica colores al botón
                            Bmenu.BackColor = Color.MediumSeaGreen
                            Bmenu.Font = New Font("Arial", 13, FontStyle.Bold)

                            ' Asocia el evento Click
                            AddHandler Bmenu.Click, AddressOf MenuSel_Click

                            ' Añade el botón al FlowLayoutPanel
                            FlpMenus.Controls.Add(Bmenu)
                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' A failure at any point, from opening the connection to reading a row, ends the loop.
            ' Buttons added before the failure stay in the panel.
            MessageBox.Show("Error al cargar las categorías: " & ex.Message)
        End Try


    End Sub
    'Al hacer click sobre un menú
    Private Sub MenuSel_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Stores the clicked menu's id, name and price in the form fields. It then redraws
        ' dgvDMenusM, so the count of each menu on the table is current before any dish is checked
        ' against it.
        Dim btn As Button = DirectCast(sender, Button)

        Dim tagValue As Integer = CInt(btn.Tag) ' O haz un CType dependiendo de cómo lo almacenaste
        IdMenuSelec = CInt(btn.Tag)
        Labelmenusel.Text = btn.Text.Trim
        menuseleM = CInt(btn.Tag)
        ' CDec parses with the current culture, so the price text CargarMenus put into Name must
        ' round-trip through that same culture.
        Dim Precio As Decimal = CDec(btn.Name)
        PrecioSel = Precio
        RellenalosMenusSel(mesaselect)


    End Sub
    ''' <summary>
    ''' Adds one dish to the current menu. The Tag holds the IDProducto set by CargarMenusPrim.
    ''' CombruebaQueSepuede checks the limit for catselM first, and only while Esviable stays 0 is
    ''' the dish inserted with quantity 1, price 0 and TZPALTOMENU 1. The dish grid is then
    ''' refreshed for IdMenuSelec.
    ''' </summary>
    Private Sub PlaSel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)
        Dim tagValue As Integer = CInt(btn.Tag)
        CombruebaQueSepuede(mesaselect, catselM, IdMenuSelec, tagValue)
        If Esviable = 0 Then

            ' Price 0: a dish inside a menu carries no price, because the menu row added by
            ' BtnMasM_Click already carries PrecioSel.
            CargarTicketProducto(mesaselect, tagValue, 1, TicketLibreM, 0, IdMenuSelec, 1)
            RellenalosMenusPlatos(mesaselect, IdMenuSelec)
        End If

        ' Cleared after every click, so a refused dish does not block the next one.
        Esviable = 0

    End Sub

    ''' <summary>
    ''' Returns to the menu list. The plus and minus buttons act only on menus, so they are shown
    ''' here and hidden by every category button.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CargarMenus()
        BtnMasM.Visible = True
        BtnmenosM.Visible = True
    End Sub

    ''' <summary>
    ''' Replaces the panel with one button per product that DETALLEMENU lists for the given menu,
    ''' filtered to one category and sorted by product name. The join ties DMIDPLATO to CATID, and
    ''' the test on catid turns that left join into a filter, so a product with no matching category
    ''' never appears. If nothing matches, the panel is left empty.
    ''' </summary>
    Private Sub CargarMenusPrim(Idmenu As Integer, idcatme As Integer)
        FlpMenus.Controls.Clear()
        Dim query As String = "SELECT distinct CATID,Nombre,DMID,IDProducto FROM DETALLEMENU
        left join Productos on DMIDPRODUCTO = IDProducto
        left join Categorias on DMIDPLATO = CATID
        where DMIDMENU = " & Idmenu & " and catid = " & idcatme & "
		order by Nombre"
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()
                Using command As New SqlCommand(query, connection)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        Dim Bprod As Button
                        Do While reader.Read()
                            Bprod = New Button
                            Bprod.Text = reader("Nombre").ToString()
                            ' Tag carries IDProducto for PlaSel_Click, and Text shows the product
                            ' name.
                            Bprod.Tag = reader("IDProducto")
                            ' Seteamos un ancho mayor
                            Bprod.Width = 400
                            Bprod.Height = 50

                            ' Color del botón
                            Bprod.BackColor = Color.DarkSeaGreen
                            Bprod.Font = New Font("Arial", 13, FontStyle.Bold)

                            ' Asociamos el evento Click
                            AddHandler Bprod.Click, AddressOf PlaSel_Click

                            FlpMenus.Controls.Add(Bprod)
                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al cargar las categorías: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each category button stores its id in catselM before listing dishes, because the later
    ''' insert, submenu lookup and limit check all read catselM instead of taking a parameter.
    ''' Category 17 is the one PrintPrimeros_PrintPage prints, 18 PrintSegundos_PrintPage, 16
    ''' PrintPostres_PrintPage, 19 PrintCompartir_PrintPage and 1 PrintBebidas_PrintPage.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        catselM = 17
        CargarMenusPrim(IdMenuSelec, catselM)
        BtnMasM.Visible = False
        BtnmenosM.Visible = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        catselM = 18
        CargarMenusPrim(IdMenuSelec, catselM)
        BtnMasM.Visible = False
        BtnmenosM.Visible = False
    End Sub



    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        catselM = 16
        CargarMenusPrim(IdMenuSelec, catselM)
        BtnMasM.Visible = False
        BtnmenosM.Visible = False
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        catselM = 1
        CargarMenusPrim(IdMenuSelec, catselM)
        BtnMasM.Visible = False
        BtnmenosM.Visible = False
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Category 7 appears in no print query and is not in ActualizaEnvioComanda. Its dishes are
        ' recorded and counted, but they never reach a kitchen ticket.
        catselM = 7
        CargarMenusPrim(IdMenuSelec, catselM)
        BtnMasM.Visible = False
        BtnmenosM.Visible = False
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        catselM = 19
        CargarMenusPrim(IdMenuSelec, catselM)
        BtnMasM.Visible = False
        BtnmenosM.Visible = False
    End Sub
    ''' <summary>
    ''' Inserts one Trazas2 row for the table and then logs it through AñadirMovimiento with
    ''' movement type "1". The columns depend on three cases. A menu row (TPplatomenu 0 with product
    ''' 12) gets a new submenu number and no category. A dish row (TPplatomenu 1) gets catselM and
    ''' the first submenu of the menu that still lacks that category. Any other row gets catselM and
    ''' no submenu.
    ''' </summary>
    Private Sub CargarTicketProducto(TMesa As String, Tidproducto As String, Tcantidad As String, TTicket As String, TPrecio As String, TPIDMenu As String, TPplatomenu As Integer)

        Select Case Tidproducto
            Case 12
                IdProdMenu = 365
        End Select
        ' sqlsub and sqlsub2 add the submenu column and its placeholder, and sqlcat and tcatselM
        ' add the category column and its placeholder. Each pair changes together so the column
        ' list and the value list keep the same length.
        Dim sqlsub As String = ""
        Dim sqlsub2 As String = ""
        Dim sqlcat As String = ",TZDETALLEPLATO"
        Dim tcatselM = ",@catsel"
        ' Menu row: BuscaSubMenu sets subMenuActivo to one more than the highest submenu on the
        ' table today, so each added menu starts a new instance with no dishes.
        If TPplatomenu = 0 And Tidproducto = 12 Then
            BuscaSubMenu(TMesa)
            sqlsub = ",TZIDSUBMENU"
            sqlsub2 = ",@submenu"
            sqlcat = ""
            tcatselM = ""
        End If
        ' Dish row: the submenu is looked up for catselM, so a category button must have been
        ' pressed first. The category column stays in the statement.
        If TPplatomenu = 1 Then
            BuscaSubMenuPlato(TMesa, TPIDMenu, catselM)
            sqlsub = ",TZIDSUBMENU"
            sqlsub2 = ",@submenu"
        End If
        ' Example for a dish: the columns end in TZPALTOMENU,TZDETALLEPLATO,TZIDSUBMENU and the
        ' values end in 1,@catsel,@submenu. The flag goes in as a literal and the current time as
        ' quoted text. Everything else is a parameter.
        Dim query As String = "insert into Trazas2 (TZMESA,TZIDProducto,TZPrecio,TZCantidad,TZFecha,TZTicket,TZIDMENU,TZIDTrabajador,TZPALTOMENU" & sqlcat & sqlsub & ")
        values (@mesa,@idproducto,@param1,@cantidad,'" & Date.Now & "',@ticket,@idmenu,@trabajador," & TPplatomenu & "" & tcatselM & "" & sqlsub2 & ")"
        Dim precio As Decimal
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)
                Dim dtProveedores As New DataTable()

                command.CommandTimeout = 100
                Try
                    ' The price text has '.' replaced with ',' before the implicit conversion to
                    ' Decimal. So "9.50" becomes "9,50", which reads as 9.5 where the culture's
                    ' decimal separator is a comma. Text that does not convert throws here and is
                    ' caught below.
                    precio = Replace(TPrecio, ".", ",")
                    command.Parameters.AddWithValue("@param1", precio)
                    command.Parameters.AddWithValue("@mesa", TMesa)
                    command.Parameters.AddWithValue("@idproducto", Tidproducto)
                    command.Parameters.AddWithValue("@cantidad", Tcantidad)
                    command.Parameters.AddWithValue("@ticket", TTicket)
                    command.Parameters.AddWithValue("@idmenu", TPIDMenu)
                    command.Parameters.AddWithValue("@trabajador", trabajadorSeleccionadoID)
                    ' A parameter is added only when its placeholder is in the SQL, following the
                    ' same flags that built the statement above.
                    If tcatselM <> "" Then command.Parameters.AddWithValue("@catsel", catselM)
                    If sqlsub2 <> "" Then command.Parameters.AddWithValue("@submenu", subMenuActivo)
                    ' Fill runs the insert. The DataTable receives no rows and is never read.
                    adapter.Fill(dtProveedores)

                Catch ex As Exception
                    MsgBox("No se ha podido añadir el menú al ticket" & ex.Message, MsgBoxStyle.Critical)
                    ' If the insert fails, the method leaves here and AñadirMovimiento is not
                    ' called.
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al añadir el menu: " & ex.Message)
        End Try
        ' Logs the insert with movement type "1" and the converted price. For dish rows that price
        ' is 0.
        AñadirMovimiento(TMesa, Tidproducto, Tcantidad, trabajadorSeleccionadoID, TTicket, precio, "1")

    End Sub
    ''' <summary>
    ''' Fills dgvDMenusM with the number of each menu the table has today that is unpaid. Only menu
    ''' rows (TZPALTOMENU 0) whose menu has MU2USO = 'S' are summed per menu. CombruebaQueSepuede,
    ''' dgvDMenusM_CellClick and BtnmenosM_Click later read the grid's Cantidad and MU2ID columns by
    ''' name. The method is declared as a Function but is called as a statement and returns nothing.
    ''' </summary>
    Private Function RellenalosMenusSel(MMesaSel As Integer)
        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' Date test: the first ten characters of the current date-time text are compared with
        ' TZFecha cast to a date, so only today's rows count. This relies on the server reading
        ' that text as the same date. Every query in this form uses the same test.
        Dim sql As String = "SELECT sum(trazas2.TZCantidad) as Cantidad, MU2NOMBRE,MU2PRECIOD,MU2ID
        FROM TALVATIX.dbo.trazas2 
        inner join TIPOMENU2 on TZIDMENU = MU2ID
        where MU2USO = 'S' and  TZMESA = " & MMesaSel & " and TZPALTOMENU = 0
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
        group by MU2NOMBRE,MU2PRECIOD,MU2ID,MU2ID
        order by MU2ID"
        ' The data source is cleared first so the columns are rebuilt from the new table.
        dgvDMenusM.DataSource = Nothing
        Dim comando As New SqlCommand(sql, con)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido rellenar los menus", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
        ' Column positions follow the SELECT: 0 Cantidad, 1 MU2NOMBRE, 2 MU2PRECIOD, and 3 MU2ID,
        ' which stays in the grid but hidden so other handlers can read it.
        dgvDMenusM.DataSource = dt2
        dgvDMenusM.Columns(0).HeaderText = "Cant"
        dgvDMenusM.Columns(0).Width = 45
        dgvDMenusM.Columns(1).HeaderText = "Nombre"
        dgvDMenusM.Columns(1).Width = 230
        dgvDMenusM.Columns(2).HeaderText = "Precio"
        dgvDMenusM.Columns(2).Width = 80
        dgvDMenusM.Columns(3).Visible = False
        dgvDMenusM.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvDMenusM.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        con.Close()
    End Function

    ''' <summary>
    ''' Adds one instance of the current menu: a row with product 12, quantity 1, PrecioSel and
    ''' TZPALTOMENU 0. It then redraws the menu counts, which lets each dish category take one more
    ''' serving.
    ''' </summary>
    Private Sub BtnMasM_Click(sender As Object, e As EventArgs) Handles BtnMasM.Click
        ' IdMenuSelec is an untyped field, so comparing it with "0" is late-bound and matches its
        ' starting value of 0.
        If IdMenuSelec = "0" Then Exit Sub
        CargarTicketProducto(mesaselect, 12, 1, TicketLibreM, PrecioSel, IdMenuSelec, 0)
        RellenalosMenusSel(mesaselect)
    End Sub
    ''' <summary>
    ''' Computes the next submenu number for the table: the highest TZIDSUBMENU among today's unpaid
    ''' rows, plus one, with NULL counted as 0. Rows with submenus 1 and 2 give 3, and rows that all
    ''' have NULL give 1. With no rows at all, MAX is NULL, NULL + 1 is NULL, and the fallback below
    ''' gives 1.
    ''' </summary>
    Private Function BuscaSubMenu(MMesaSel As Integer)
        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' Rows of every menu and every kind on the table count, so submenu numbers are unique
        ' across all menus of the table, not within one menu.
        Dim sql As String = "SELECT max(isnull(TZIDSUBMENU,0)) + 1 as SubMenu
        FROM TALVATIX.dbo.trazas2 
        where TZMESA = " & MMesaSel & "
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'"

        Dim comando As New SqlCommand(sql, con)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido encontrrar el submenu", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
        ' Convert.ToString turns a DBNull result into an empty string, which is the case the next
        ' test catches.
        subMenuActivo = Convert.ToString(dt2.Rows(0).Item("SubMenu"))
        If subMenuActivo = "" Then
            subMenuActivo = 1
        End If
        con.Close()
    End Function
    ''' <summary>
    ''' Fills dgvDMenusPM with the dishes added to one menu on the table today and still unpaid.
    ''' Each product gets one row with its count, name, category name, price and id, ordered by
    ''' category and then name. Only TZPALTOMENU 1 rows are read, so menu rows never appear.
    ''' BtnRestarProd_Click reads the hidden IDProducto column.
    ''' </summary>
    Private Function RellenalosMenusPlatos(MMesaSel As Integer, MTipoMenu As Integer)
        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' count(IDProducto) counts rows, not TZCantidad. That matches PlaSel_Click, which writes
        ' quantity 1 for each dish.
        Dim sql As String = "SELECT count(IDProducto) as cantidad,Nombre,CATNombre,Precio, IDProducto
        FROM TALVATIX.dbo.Productos
        inner join trazas2  on IDProducto = TZIDProducto
        inner join Categorias on IDCategoria = CATID
        where TZMESA = " & MMesaSel & " and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "'and TZCobrado = 'N'
        and TZPALTOMENU = 1 and TZIDMENU = " & MTipoMenu & " 
        group by IDProducto,Nombre,Precio,CATNombre
        order by CATNombre,Nombre"
        dgvDMenusPM.DataSource = Nothing
        Dim comando As New SqlCommand(sql, con)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido rellenar los platos del menu", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
        ' Columns follow the SELECT: 0 count, 1 name, 2 category name shown as Servicio, and 3
        ' price and 4 IDProducto kept but hidden.
        dgvDMenusPM.DataSource = dt2
        dgvDMenusPM.Columns(0).HeaderText = "Cant"
        dgvDMenusPM.Columns(0).Width = 45
        dgvDMenusPM.Columns(1).HeaderText = "Nombre"
        dgvDMenusPM.Columns(1).Width = 400
        dgvDMenusPM.Columns(2).HeaderText = "Servicio"
        dgvDMenusPM.Columns(2).Width = 170
        dgvDMenusPM.Columns(3).Visible = False
        dgvDMenusPM.Columns(4).Visible = False
        dgvDMenusPM.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvDMenusPM.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        con.Close()
    End Function

    ''' <summary>
    ''' When the form opens, IdMenuSelec is still 0, so the dish grid is filled for menu id 0. The
    ''' menu grid is filled for the whole table.
    ''' </summary>
    Private Sub Menus_Load(sender As Object, e As EventArgs) Handles Me.Load
        LabelMesaV.Text = mesaselect
        RellenalosMenusPlatos(mesaselect, IdMenuSelec)
        RellenalosMenusSel(mesaselect)
    End Sub

    ''' <summary>
    ''' Clicking a row of dgvDMenusM makes that menu current without using the buttons. Its MU2ID
    ''' and name replace the selection, and its dishes are shown. With several rows selected, the
    ''' last row processed wins.
    ''' </summary>
    Private Sub dgvDMenusM_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDMenusM.CellClick
        For Each Row As DataGridViewRow In dgvDMenusM.SelectedRows
            IdMenuSelec = Row.Cells("MU2ID").Value
            Labelmenusel.Text = Row.Cells("MU2NOMBRE").Value
            RellenalosMenusPlatos(mesaselect, IdMenuSelec)
        Next
    End Sub

    ''' <summary>
    ''' Goes back by opening a new Ventas form and closing this one.
    ''' </summary>
    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click
        MyBase.Dispose()
        Dim Hola2 As New Ventas()
        Hola2.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Limit check for one more dish of category CPplato in menu CPIDMenu. The dishes already in
    ''' that category, summed by comensales, plus the comensales of the new product must not exceed
    ''' the number of that menu shown in dgvDMenusM. If they would, it warns and sets Esviable to 1.
    ''' It never clears Esviable. Example: with 2 menus ordered and one dish of comensales 1 already
    ''' present, a second dish makes 2 and is allowed, while a third makes 3 and is refused.
    ''' </summary>
    Private Function CombruebaQueSepuede(MMesaSel As Integer, CPplato As Integer, CPIDMenu As Integer, idproducto As Integer)
        Dim maxcant = 0
        Dim mincant = 0
        Dim totalprod = 0
        ' The limit comes from the row of dgvDMenusM whose MU2ID is CPIDMenu. With no such row the
        ' limit stays 0 and every dish is refused.
        For Each Row As DataGridViewRow In dgvDMenusM.Rows
            ' Both sides are compared as text, so the grid's boxed value matches the Integer
            ' parameter whatever numeric type the grid column holds.
            If Convert.ToString(Row.Cells("MU2ID").Value) = Convert.ToString(CPIDMenu) Then maxcant = Row.Cells("Cantidad").Value
        Next

        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' Dishes are counted by Productos.comensales rather than TZCantidad, so a product worth
        ' two servings takes two places. The category here is the product's IDCategoria, but the
        ' insert stores catselM in TZDETALLEPLATO, so the two must agree for the right dishes to
        ' be counted.
        Dim sql As String = "select sum(comensales) as TZCantidad
        from Trazas2 INNER JOIN Productos ON IDProducto = TZIDProducto 
        where tzmesa = " & MMesaSel & " 
        and  IDCategoria = " & CPplato & " 
        and TZPALTOMENU = 1 
        and TZIDMENU = " & CPIDMenu & "
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'"

        Dim comando As New SqlCommand(sql, con)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido ver la cantidad de los menus", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
        Try
            ' A NULL sum becomes an empty string. Converting that to Integer throws, and the catch
            ' sets 0, which is the case with no dishes yet.
            totalprod = Convert.ToString(dt2.Rows(0).Item("TZCantidad"))
        Catch ex As Exception
            totalprod = 0
        End Try
        ' Summing over the single product row gives that product's comensales. A NULL there counts
        ' as 0 through the same catch as above.
        Dim sql2 As String = "select sum(comensales) as TZCantidad
        from Productos  
        where IDProducto = " & idproducto & ""

        Dim comando2 As New SqlCommand(sql2, con)

        Dim adap4 As New SqlDataAdapter(comando2)
        Dim dt3 As New DataTable

        comando2.CommandTimeout = 100
        Try
            adap4.Fill(dt3)

        Catch ex As Exception
            MsgBox("No se ha podido ver la cantidad de los menus", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
        Try
            mincant = Convert.ToString(dt3.Rows(0).Item("TZCantidad"))
        Catch ex As Exception
            mincant = 0
        End Try
        ' The comparison is strict, so reaching the limit exactly is allowed. Example: a product
        ' with comensales 2, 3 menus ordered and 2 servings already counted gives 2 + 2 = 4, which
        ' is more than 3, so the dish is refused.
        totalprod = totalprod + mincant
        If totalprod > maxcant Then
            MsgBox("No se puede añadir ese componente al menú, ya tiene todos los permitidos o no has añadido el menú", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Esviable = 1
            con.Close()
            Exit Function
        End If
        con.Close()
    End Function
    ''' <summary>
    ''' Removes one unpaid dish row from today for the given product, menu and table. It then logs
    ''' movement type "2" with quantity 1 and price 0.
    ''' </summary>
    Private Function EliminarPlatos(MMesaSel As Integer, MTipoMenu As Integer, IDProductoE As Integer)
        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' TOP (1) means one click removes one unit even when the product was added several times.
        ' Which of the matching rows is removed is left to the server.
        Dim sql As String = "DELETE TOP (1) FROM TALVATIX.dbo.trazas2 

        where TZMESA = " & MMesaSel & " and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "'and TZCobrado = 'N'
        and TZPALTOMENU = 1 and TZIDMENU = " & MTipoMenu & " AND TZIDProducto = " & IDProductoE & " "

        Dim comando As New SqlCommand(sql, con)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido eliminar los platos del menu", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try

        con.Close()
        AñadirMovimiento(MMesaSel, IDProductoE, "1", trabajadorSeleccionadoID, "0", "0", "2")
    End Function

    ''' <summary>
    ''' Removes one unit of each selected dish, then redraws the dish grid once after the loop.
    ''' </summary>
    Private Sub BtnRestarProd_Click(sender As Object, e As EventArgs) Handles BtnRestarProd.Click
        For Each Row As DataGridViewRow In dgvDMenusPM.SelectedRows
            IdProdMenu = Row.Cells("IDProducto").Value
            EliminarPlatos(mesaselect, IdMenuSelec, IdProdMenu)
        Next
        RellenalosMenusPlatos(mesaselect, IdMenuSelec)
    End Sub
    ''' <summary>
    ''' Removes one instance of a menu, but only an instance with no dishes. The row found is
    ''' deleted by TZID and logged as movement type "2" for product 12. If every instance still has
    ''' dishes, the user is told to remove them first.
    ''' </summary>
    Private Function EliminarMenus(MMesaSel As Integer, MTipoMenu As Integer)
        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' The query looks for a menu row (TZPALTOMENU 0) of this menu whose TZIDSUBMENU is used by
        ' no dish row of the same menu on the table today. tz2.TZIDMENU links the inner query to
        ' the outer row's menu, and TZMESA <> 0 leaves table 0 out. Example: with instances 1 and
        ' 2 and dishes only in 2, instance 1 is deleted.
        Dim sql As String = "SELECT top 1 * FROM [TALVATIX].[dbo].[trazas2] tz2
        where TZMESA = " & MMesaSel & " and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N' and TZPALTOMENU = 0 and 
        [TZIDSUBMENU] not in (select [TZIDSUBMENU] from trazas2 where TZMESA = " & MMesaSel & " and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
		and TZPALTOMENU = 1 and TZIDMENU = tz2.TZIDMENU and TZIDProducto <> 12 ) and TZMESA <> 0 and TZIDMENU = " & MTipoMenu & ""

        Dim comando As New SqlCommand(sql, con)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido comprobar si hay menu vacio", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
        ' No empty instance exists, so nothing is deleted and the connection is closed here.
        If dt2.Rows.Count = 0 Then
            MsgBox("No hay un menu vacio. Elimina los platos entes de eliminar el menú", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            con.Close()
            Exit Function
        End If
        If dt2.Rows.Count > 0 Then

            ' The TZID of the row found is passed as a parameter, so the delete removes exactly
            ' that row.
            Dim sql4 As String = Convert.ToString(dt2.Rows(0).Item("TZID"))

            Dim sql2 As String = "DELETE TOP (1) FROM TALVATIX.dbo.trazas2 where TZID = @tzid"

            Dim comando2 As New SqlCommand(sql2, con)
            comando2.Parameters.AddWithValue("@tzid", sql4)

            Dim adap32 As New SqlDataAdapter(comando2)
            Dim dt22 As New DataTable
            comando2.CommandTimeout = 100
            Try
                adap32.Fill(dt22)

            Catch ex As Exception
                MsgBox("No se ha podido eliminar el menu", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Function
            End Try
            ' The movement is logged only after the delete succeeds. A failed delete leaves the
            ' method above without logging.
            AñadirMovimiento(MMesaSel, "12", "1", trabajadorSeleccionadoID, "0", "0", "2")
        Else
            MsgBox("No se ha encontrado menus sin platos para eliminar", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
        End If
        con.Close()
    End Function


    ''' <summary>
    ''' Picks the submenu for the next dish of category Idplato: a menu row of this menu on the
    ''' table today whose submenu does not yet hold a dish of that category. Example: with instances
    ''' 1 and 2 and a category 17 dish only in instance 1, category 17 gets 2, while category 18 may
    ''' get either 1 or 2.
    ''' </summary>
    Private Function BuscaSubMenuPlato(MMesaSel As Integer, IDMenu As Integer, Idplato As String)
        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' TOP 1 has no ORDER BY, so when several instances are free, the server chooses which one
        ' is returned.
        Dim sql As String = "SELECT top 1 TZIDSUBMENU
        FROM TALVATIX.dbo.trazas2 ff
        where TZMESA = " & MMesaSel & " and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
		and TZPALTOMENU = 0 and TZIDMENU = " & IDMenu & " and TZIDProducto = 12
		and TZIDSUBMENU not in (SELECT TZIDSUBMENU FROM TALVATIX.dbo.trazas2
		where TZIDProducto <> 12 and TZPALTOMENU = 1 and TZIDMENU = " & IDMenu & "
        and TZMESA = " & MMesaSel & " and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'  and TZDETALLEPLATO = @plato)"

        Dim comando As New SqlCommand(sql, con)
        comando.Parameters.AddWithValue("@plato", Idplato)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido encontrrar el submenu para el plato", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try
        ' If no instance is free, the result is empty, Rows(0) throws, and the submenu falls back
        ' to 1. The dish then joins instance 1 even if it already has that category, and only
        ' CombruebaQueSepuede limits the total.
        Try
            subMenuActivo = Convert.ToString(dt2.Rows(0).Item("TZIDSUBMENU"))
        Catch ex As Exception
            subMenuActivo = 1
        End Try

        con.Close()
    End Function
    Private Sub CargarTicketMenu(TMesa As String, Tidproducto As String, Tcantidad As String, TTicket As String, TPrecio As String, TPIDMenu As String, TPplatomenu As Integer)

        Select Case Tidproducto
            Case 12
                IdProdMenu = 365
        End Select
        Dim sqlsub As String = ""
        Dim sqlsub2 As String = ""
        If TPplatomenu = 0 And Tidproducto = 12 Then
            BuscaSubMenu(TMesa)
            sqlsub = ",TZIDSUBMENU"
            sqlsub2 = ",@submenu"
        End If
        If TPplatomenu = 1 Then
            BuscaSubMenuPlato(TMesa, TPIDMenu, catselM)
            sqlsub = ",TZIDSUBMENU"
            sqlsub2 = ",@submenu"
        End If
        ' Example for a menu row: the columns end in TZPALTOMENU,TZDETALLEPLATO,TZIDSUBMENU and
        ' the values end in 0,@catsel,@submenu.
        Dim query As String = "insert into Trazas2 (TZMESA,TZIDProducto,TZPrecio,TZCantidad,TZFecha,TZTicket,TZIDMENU,TZIDTrabajador,TZPALTOMENU,TZDETALLEPLATO" & sqlsub & ")
        values (@mesa,@idproducto,@param1,@cantidad,'" & Date.Now & "',@ticket,@idmenu,@trabajador," & TPplatomenu & ",@catsel" & sqlsub2 & ")"
        Dim Precio As Decimal
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()
                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)
                Dim dtProveedores As New DataTable()
                command.CommandTimeout = 100
                Try
                    Precio = Replace(TPrecio, ".", ",")
                    command.Parameters.AddWithValue("@param1", Precio)
                    command.Parameters.AddWithValue("@mesa", TMesa)
                    command.Parameters.AddWithValue("@idproducto", Tidproducto)
                    command.Parameters.AddWithValue("@cantidad", Tcantidad)
                    command.Parameters.AddWithValue("@ticket", TTicket)
                    command.Parameters.AddWithValue("@idmenu", TPIDMenu)
                    command.Parameters.AddWithValue("@trabajador", trabajadorSeleccionadoID)
                    command.Parameters.AddWithValue("@catsel", catselM)
                    If sqlsub2 <> "" Then command.Parameters.AddWithValue("@submenu", subMenuActivo)
                    adapter.Fill(dtProveedores)
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el menú al ticket" & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al añadir el menu: " & ex.Message)
        End Try
        AñadirMovimiento(TMesa, Tidproducto, Tcantidad, trabajadorSeleccionadoID, TTicket, Precio, "1")

    End Sub

    ''' <summary>
    ''' For each selected row of dgvDMenusM, removes one empty instance of that menu and redraws the
    ''' counts. IdMenuSelec is left on the last menu processed.
    ''' </summary>
    Private Sub BtnmenosM_Click(sender As Object, e As EventArgs) Handles BtnmenosM.Click
        For Each Row As DataGridViewRow In dgvDMenusM.SelectedRows
            IdMenuSelec = Row.Cells("MU2ID").Value
            EliminarMenus(mesaselect, IdMenuSelec)
            RellenalosMenusSel(mesaselect)
        Next

    End Sub
    ''' <summary>
    ''' Prints the tickets one after another on the printer named in PrinterName: the full kitchen
    ''' ticket, then desserts, second courses, first courses and sharing, and drinks only when
    ''' CheckBoxPersonaBebidas is ticked. Each ticket reads only rows with TZENVIADOCOCINA = 0, so
    ''' the marking must come after the last Print. PrintDocument.Print raises PrintPage before it
    ''' returns, which keeps this order.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim Imprimirsincobrartodo As New PrintDocument
        AddHandler Imprimirsincobrartodo.PrintPage, AddressOf ImprimirComandaCocina_PrintPage
        Imprimirsincobrartodo.PrinterSettings.PrinterName = "POS-80A"
        Imprimirsincobrartodo.Print()
        Dim Imprimirsincobrartodo2 As New PrintDocument
        AddHandler Imprimirsincobrartodo2.PrintPage, AddressOf PrintPostres_PrintPage
        Imprimirsincobrartodo2.PrinterSettings.PrinterName = "POS-80A"
        Imprimirsincobrartodo2.Print()
        Dim Imprimirsincobrartodo3 As New PrintDocument
        AddHandler Imprimirsincobrartodo3.PrintPage, AddressOf PrintSegundos_PrintPage
        Imprimirsincobrartodo3.PrinterSettings.PrinterName = "POS-80A"
        Imprimirsincobrartodo3.Print()
        Dim Imprimirsincobrartodo4 As New PrintDocument
        AddHandler Imprimirsincobrartodo4.PrintPage, AddressOf PrintPrimeros_PrintPage
        Imprimirsincobrartodo4.PrinterSettings.PrinterName = "POS-80A"
        Imprimirsincobrartodo4.Print()
        Dim Imprimirsincobrartodo5 As New PrintDocument
        AddHandler Imprimirsincobrartodo5.PrintPage, AddressOf PrintCompartir_PrintPage
        Imprimirsincobrartodo5.PrinterSettings.PrinterName = "POS-80A"
        Imprimirsincobrartodo5.Print()
        If CheckBoxPersonaBebidas.Checked = True Then
            Dim Imprimirsincobrartodo6 As New PrintDocument
            AddHandler Imprimirsincobrartodo6.PrintPage, AddressOf PrintBebidas_PrintPage
            Imprimirsincobrartodo6.PrinterSettings.PrinterName = "POS-80A"
            Imprimirsincobrartodo6.Print()
        End If

        ' Marks as sent what was just printed. If this update fails, the next send prints the same
        ' dishes again.
        ActualizaEnvioComanda(mesaselect)
    End Sub
    'Aqui imprimo la comanda para cocina
    Private Sub ImprimirComandaCocina_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Imprimirsincobrartodo.PrintPage
        ' Consulta SQL con JOINs
        Dim query As String = "SELECT TZMESA,Nombre,SUM(TZCantidad) AS Cantidad
        FROM [TALVATIX].[dbo].[trazas2]
        INNER JOIN Categorias ON TZDETALLEPLATO = CATID
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        WHERE TZMESA = @mesa AND TZPALTOMENU = 1
        AND TZENVIADOCOCINA = 0
        AND TZDETALLEPLATO IN (16,17,18,19)
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
        GROUP BY TZMESA,Nombre,CATORDEN
        ORDER BY CATORDEN"

        ' Full kitchen ticket: every unsent dish row of categories 16 to 19 on the table, summed
        ' per product name. The TZPALTOMENU = 1 test keeps menu rows out, and ordering by CATORDEN
        ' prints dishes grouped in category order.
        Dim dataTable As New DataTable()
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)

                command.CommandTimeout = 100
                command.Parameters.AddWithValue("@mesa", mesaselect)
                Try

                    adapter.Fill(dataTable)

                Catch ex As Exception
                    MsgBox("No se ha podido buscar los platos para la comanda" & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar los platos para la comanda: " & ex.Message)
        End Try
        ' Verificar si hay filas para imprimir
        If dataTable.Rows.Count = 0 Then
            ' With nothing unsent, nothing is drawn and no movement is logged.
            Exit Sub
        End If

        ' Configurar el documento
        Dim startX As Single = 1
        Dim font As New Font("Arial", 8, FontStyle.Bold)

        ' Configurar el punto de inicio de la impresión
        Dim startY As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75) ' Ajusta las coordenadas y el tamaño de la imagen según tu diseño
        ' Vertical layout: startY begins at 20 and jumps to 75 below the logo, which is 75 high.
        ' The three header lines sit at 75, 90 and 105, the title at 135, the table line at 165,
        ' the column header at 195, the rule at 210, and the first dish at 225, with each later
        ' dish 15 lower.
        startY += 55

        e.Graphics.DrawString("Calle Ejemplo, 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("00000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30


        e.Graphics.DrawString("COMANDA TOTAL COCINA", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30

        Dim PMesa = Convert.ToString(mesaselect)
        ' The table number is padded to three digits, so table 7 prints as 007.
        e.Graphics.DrawString("Mesa - " & PMesa.PadLeft(3, "0"), New Font("courier new", 18, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30

        e.Graphics.DrawString("Cant Producto                       Lugar", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 15

        Dim Pcant As String = ""
        Dim PPlato As String = ""
        ' Imprimir resumen
        For i As Integer = 0 To dataTable.Rows.Count - 1
            ' Each line is the summed quantity, a space and the product name, drawn at a fixed x
            ' of 1.
            Pcant = Convert.ToString(dataTable.Rows(i).Item("Cantidad"))
            PPlato = Convert.ToString(dataTable.Rows(i).Item("Nombre"))
            Dim RCant = Pcant & " " & PPlato
            e.Graphics.DrawString(RCant, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
            startY += 15

        Next
        startY += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        ' With HasMorePages False, the job ends after this one page.
        e.HasMorePages = False

        ' Only the full kitchen ticket logs a movement on each send (type "6", product "0", with
        ' TicketLibreM). The single-category tickets log nothing.
        AñadirMovimiento(PMesa, "0", "1", trabajadorSeleccionadoID, TicketLibreM, "0", "6")
    End Sub
    ''' <summary>
    ''' Desserts ticket: the same query and layout as the full kitchen ticket, limited to category
    ''' 16 and without the Lugar column heading.
    ''' </summary>
    Private Sub PrintPostres_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintPostres.PrintPage
        ' Consulta SQL con JOINs
        Dim query As String = "SELECT TZMESA,Nombre,SUM(TZCantidad) AS Cantidad
        FROM [TALVATIX].[dbo].[trazas2]
        INNER JOIN Categorias ON TZDETALLEPLATO = CATID
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        WHERE TZMESA = @mesa AND TZPALTOMENU = 1
        AND TZENVIADOCOCINA = 0
        AND TZDETALLEPLATO IN (16)
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
        GROUP BY TZMESA,Nombre,CATORDEN
        ORDER BY CATORDEN"


        Dim dataTable As New DataTable()
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)

                command.CommandTimeout = 100
                command.Parameters.AddWithValue("@mesa", mesaselect)
                Try

                    adapter.Fill(dataTable)

                Catch ex As Exception
                    MsgBox("No se ha podido buscar los platos para la comanda" & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar los platos para la comanda: " & ex.Message)
        End Try
        ' Verificar si hay filas para imprimir
        If dataTable.Rows.Count = 0 Then
            ' No unsent desserts, so nothing is drawn.
            Exit Sub
        End If


        ' Configurar el documento
        Dim startX As Single = 1
        Dim font As New Font("Arial", 8, FontStyle.Bold)

        ' Configurar el punto de inicio de la impresión
        Dim startY As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75) ' Ajusta las coordenadas y el tamaño de la imagen según tu diseño
        startY += 55

        e.Graphics.DrawString("Calle Ejemplo, 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("00000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30


        e.Graphics.DrawString("COMANDA POSTRES", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30
        Dim PMesa = Convert.ToString(mesaselect)
        e.Graphics.DrawString("Mesa - " & PMesa.PadLeft(3, "0"), New Font("courier new", 18, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString("Cant Producto                       ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 15

        Dim Pcant As String = ""
        Dim PPlato As String = ""
        ' Imprimir resumen
        For i As Integer = 0 To dataTable.Rows.Count - 1
            Pcant = Convert.ToString(dataTable.Rows(i).Item("Cantidad"))
            PPlato = Convert.ToString(dataTable.Rows(i).Item("Nombre"))
            Dim RCant = Pcant & " " & PPlato
            e.Graphics.DrawString(RCant, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
            startY += 15

        Next
        startY += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Drinks ticket for category 1. Unlike the other tickets, it has no TZPALTOMENU test, so
    ''' unsent category 1 rows print whether or not they belong to a menu.
    ''' </summary>
    Private Sub PrintBebidas_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintBebidas.PrintPage
        Dim query As String = "SELECT TZMESA,Nombre,SUM(TZCantidad) AS Cantidad
        FROM [TALVATIX].[dbo].[trazas2]
        INNER JOIN Categorias ON TZDETALLEPLATO = CATID
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        WHERE TZMESA = @mesa 
        AND TZENVIADOCOCINA = 0
        AND TZDETALLEPLATO IN (1)
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
        GROUP BY TZMESA,Nombre,CATORDEN
        ORDER BY CATORDEN"


        Dim dataTable As New DataTable()
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)

                command.CommandTimeout = 100
                command.Parameters.AddWithValue("@mesa", mesaselect)
                Try

                    adapter.Fill(dataTable)

                Catch ex As Exception
                    MsgBox("No se ha podido buscar las bebidas para la comanda" & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar las bebidas para la comanda: " & ex.Message)
        End Try
        ' Verificar si hay filas para imprimir
        If dataTable.Rows.Count = 0 Then
            ' No unsent drinks, so nothing is drawn. ActualizaEnvioComanda still runs afterwards.
            Exit Sub
        End If

        ' Configurar el documento
        Dim startX As Single = 1
        Dim font As New Font("Arial", 8, FontStyle.Bold)

        ' Configurar el punto de inicio de la impresión
        Dim startY As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75) ' Ajusta las coordenadas y el tamaño de la imagen según tu diseño
        startY += 55

        e.Graphics.DrawString("Calle Ejemplo, 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("00000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30


        e.Graphics.DrawString("COMANDA BEBIDAS", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30
        Dim PMesa = Convert.ToString(mesaselect)
        e.Graphics.DrawString("Mesa - " & PMesa.PadLeft(3, "0"), New Font("courier new", 18, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString("Cant Producto                       ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 15

        Dim Pcant As String = ""
        Dim PPlato As String = ""
        ' Imprimir resumen
        For i As Integer = 0 To dataTable.Rows.Count - 1
            Pcant = Convert.ToString(dataTable.Rows(i).Item("Cantidad"))
            PPlato = Convert.ToString(dataTable.Rows(i).Item("Nombre"))
            Dim RCant = Pcant & " " & PPlato
            e.Graphics.DrawString(RCant, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
            startY += 15

        Next
        startY += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Second-courses ticket: the same query and layout as the full kitchen ticket, limited to
    ''' category 18.
    ''' </summary>
    Private Sub PrintSegundos_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintSegundos.PrintPage
        ' Consulta SQL con JOINs
        Dim query As String = "SELECT TZMESA,Nombre,SUM(TZCantidad) AS Cantidad
        FROM [TALVATIX].[dbo].[trazas2]
        INNER JOIN Categorias ON TZDETALLEPLATO = CATID
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        WHERE TZMESA = @mesa AND TZPALTOMENU = 1
        AND TZENVIADOCOCINA = 0
        AND TZDETALLEPLATO IN (18)
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
        GROUP BY TZMESA,Nombre,CATORDEN
        ORDER BY CATORDEN"

        Dim dataTable As New DataTable()
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)

                command.CommandTimeout = 100
                command.Parameters.AddWithValue("@mesa", mesaselect)
                Try

                    adapter.Fill(dataTable)

                Catch ex As Exception
                    MsgBox("No se ha podido buscar los platos para la comanda" & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar los platos para la comanda: " & ex.Message)
        End Try
        ' Verificar si hay filas para imprimir
        If dataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Configurar el documento
        Dim startX As Single = 1
        Dim font As New Font("Arial", 8, FontStyle.Bold)

        ' Configurar el punto de inicio de la impresión
        Dim startY As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75) ' Ajusta las coordenadas y el tamaño de la imagen según tu diseño
        startY += 55

        e.Graphics.DrawString("Calle Ejemplo, 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("00000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30


        e.Graphics.DrawString("COMANDA SEGUNDOS PLATOS", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30

        Dim SMesa = Convert.ToString(mesaselect)
        e.Graphics.DrawString("Mesa - " & SMesa.PadLeft(3, "0"), New Font("courier new", 18, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString("Cant Producto                       ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 15

        Dim SCant As String = ""
        Dim SPlato As String = ""
        ' Imprimir resumen
        For i As Integer = 0 To dataTable.Rows.Count - 1
            SCant = Convert.ToString(dataTable.Rows(i).Item("Cantidad"))
            SPlato = Convert.ToString(dataTable.Rows(i).Item("Nombre"))
            Dim RCant = SCant & " " & SPlato
            e.Graphics.DrawString(RCant, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
            startY += 15

        Next
        startY += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.HasMorePages = False

    End Sub
    ''' <summary>
    ''' First-courses ticket: the same query and layout as the full kitchen ticket, limited to
    ''' category 17.
    ''' </summary>
    Private Sub PrintPrimeros_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintPrimeros.PrintPage
        ' Consulta SQL con JOINs
        Dim query As String = "SELECT TZMESA,Nombre,SUM(TZCantidad) AS Cantidad
        FROM [TALVATIX].[dbo].[trazas2]
        INNER JOIN Categorias ON TZDETALLEPLATO = CATID
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        WHERE TZMESA = @mesa AND TZPALTOMENU = 1
        AND TZENVIADOCOCINA = 0
        AND TZDETALLEPLATO IN (17)
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
        GROUP BY TZMESA,Nombre,CATORDEN
        ORDER BY CATORDEN"

        Dim dataTable As New DataTable()
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)

                command.CommandTimeout = 100
                command.Parameters.AddWithValue("@mesa", mesaselect)
                Try

                    adapter.Fill(dataTable)

                Catch ex As Exception
                    MsgBox("No se ha podido buscar los platos para la comanda" & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar los platos para la comanda: " & ex.Message)
        End Try
        ' Verificar si hay filas para imprimir
        If dataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Configurar el documento
        Dim startX As Single = 1
        Dim font As New Font("Arial", 8, FontStyle.Bold)

        ' Configurar el punto de inicio de la impresión
        Dim startY As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75) ' Ajusta las coordenadas y el tamaño de la imagen según tu diseño
        startY += 55

        e.Graphics.DrawString("Calle Ejemplo, 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("00000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30


        e.Graphics.DrawString("COMANDA PRIMEROS PLATOS", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30

        Dim SMesa = Convert.ToString(mesaselect)
        e.Graphics.DrawString("Mesa - " & SMesa.PadLeft(3, "0"), New Font("courier new", 18, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString("Cant Producto                       ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 15

        Dim SCant As String = ""
        Dim SPlato As String = ""
        Dim RCant
        ' Imprimir resumen
        For i As Integer = 0 To dataTable.Rows.Count - 1
            SCant = Convert.ToString(dataTable.Rows(i).Item("Cantidad"))
            SPlato = Convert.ToString(dataTable.Rows(i).Item("Nombre"))
            RCant = SCant & " " & SPlato
            e.Graphics.DrawString(RCant, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
            startY += 15

        Next
        startY += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Sharing ticket: the same query and layout as the full kitchen ticket, limited to category
    ''' 19.
    ''' </summary>
    Private Sub PrintCompartir_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintCompartir.PrintPage
        ' Consulta SQL con JOINs
        Dim query As String = "SELECT TZMESA,Nombre,SUM(TZCantidad) AS Cantidad
        FROM [TALVATIX].[dbo].[trazas2]
        INNER JOIN Categorias ON TZDETALLEPLATO = CATID
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        WHERE TZMESA = @mesa AND TZPALTOMENU = 1
        AND TZENVIADOCOCINA = 0
        AND TZDETALLEPLATO IN (19)
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N'
        GROUP BY TZMESA,Nombre,CATORDEN
        ORDER BY CATORDEN"

        Dim dataTable As New DataTable()
        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()

                Dim command As New SqlCommand(query, connection)
                Dim adapter As New SqlDataAdapter(command)

                command.CommandTimeout = 100
                command.Parameters.AddWithValue("@mesa", mesaselect)
                Try

                    adapter.Fill(dataTable)

                Catch ex As Exception
                    MsgBox("No se ha podido buscar los platos para la comanda" & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            End Using
        Catch ex As Exception
            MessageBox.Show("Error al buscar los platos para la comanda: " & ex.Message)
        End Try
        ' Verificar si hay filas para imprimir
        If dataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Configurar el documento
        Dim startX As Single = 1
        Dim font As New Font("Arial", 8, FontStyle.Bold)

        ' Configurar el punto de inicio de la impresión
        Dim startY As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75) ' Ajusta las coordenadas y el tamaño de la imagen según tu diseño
        startY += 55

        e.Graphics.DrawString("Calle Ejemplo, 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("00000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30


        e.Graphics.DrawString("COMANDA PARA COMPARTIR", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 30

        Dim SMesa = Convert.ToString(mesaselect)
        e.Graphics.DrawString("Mesa - " & SMesa.PadLeft(3, "0"), New Font("courier new", 18, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString("Cant Producto                       ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 15

        Dim SCant As String = ""
        Dim SPlato As String = ""
        ' Imprimir resumen
        For i As Integer = 0 To dataTable.Rows.Count - 1
            SCant = Convert.ToString(dataTable.Rows(i).Item("Cantidad"))
            SPlato = Convert.ToString(dataTable.Rows(i).Item("Nombre"))
            Dim RCant = SCant & " " & SPlato
            e.Graphics.DrawString(RCant, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
            startY += 15

        Next
        startY += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)

        startY += 30


        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), startX, startY)
        startY += 15

        e.HasMorePages = False

    End Sub


    'Actualizar si ya se ha enviado a cocina para la comanda
    Private Function ActualizaEnvioComanda(MMesaSel As Integer)
        ' Sets TZENVIADOCOCINA to 1 on the table's unsent rows from today, so the next press of
        ' Button8 prints only dishes added since. There is no TZPALTOMENU test, so matching rows
        ' outside a menu are marked too. The drinks checkbox is read again here, so it must not
        ' change between printing and this call.
        Dim con As New SqlClient.SqlConnection(CadenaConexionCalrirel)
        con.Open()

        If con.State = ConnectionState.Open Then

        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        ' Categories 16 to 19 are marked as sent, and category 1, which the drinks ticket prints,
        ' only when the drinks box is ticked. Any category a kitchen ticket prints must be
        ' in this list, or its dishes repeat on the next send.
        Dim sql As String = "update trazas2 set TZENVIADOCOCINA = 1  
        from trazas2
        LEFT JOIN Productos ON IDProducto = TZIDProducto
        left JOIN Categorias ON IDCategoria = CATID
        where TZMESA = " & MMesaSel & " AND TZDETALLEPLATO IN (16,17,18,19" & If(CheckBoxPersonaBebidas.Checked, ",1", "") & ")
        and cast(TZFecha as date) = '" & Mid(Date.Now, 1, 10) & "' and TZCobrado = 'N' and TZENVIADOCOCINA = 0"

        Dim comando As New SqlCommand(sql, con)

        Dim adap3 As New SqlDataAdapter(comando)
        Dim dt2 As New DataTable
        comando.CommandTimeout = 100
        Try
            ' Fill runs the update. If it fails, the rows stay unsent and print again on the next
            ' send.
            adap3.Fill(dt2)

        Catch ex As Exception
            MsgBox("No se ha podido actualizar si se ha enviado la comanda", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Function
        End Try

        con.Close()
    End Function

End Class
