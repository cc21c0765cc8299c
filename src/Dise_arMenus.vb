' Maintains the menu records in TIPOMENU2 and the dish types (TIPOPLATO rows) linked to each menu
' through DETALLEDISENOMENU. Selecting a menu row copies its fields into the edit boxes and stores
' its MU2ID in MenuSelec. It then fills two grids: the dish types already linked to that menu and
' the ones not linked. The add and remove buttons insert or delete link rows for the selected grid
' rows and then re-query both lists, while save, create and delete act on TIPOMENU2 and reload the
' menu grid, which puts MenuSelec back to 0. Each database routine opens its own SqlConnection
' from CadenaConexionCalrirel, runs its statements through SqlDataAdapter.Fill, shows a message
' box and returns early on failure, and closes the connection.
Imports System.Data.SqlClient

Public Class DiseñarMenus
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    ''' <summary>
    ''' MU2ID of the menu whose fields are loaded in the edit boxes, with 0 meaning none. It is
    ''' declared without a type, so it is an Object. RellenalosMenus resets it to 0, so every reload
    ''' of the menu grid drops the current choice, and the add, save and delete handlers refuse to
    ''' act while it is 0.
    ''' </summary>
    Dim MenuSelec = 0
    ''' <summary>
    ''' Both grids are cleared of selection after binding so no row looks chosen while MenuSelec is
    ''' still 0. The user must click a menu before anything is loaded into the edit boxes.
    ''' </summary>
    Private Sub DiseñarMenus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RellenalosMenus()
        RellenalosComponentes()
        dgvDMenus.ClearSelection()
        DataGridCompM.ClearSelection()
    End Sub

    ''' <summary>
    ''' A row-header click selects the whole row, so ActualizaComponentesAD finds it in
    ''' SelectedRows. Clearing the available-dish grid afterwards means a later add only sends rows
    ''' the user picks from the freshly re-queried list.
    ''' </summary>
    Private Sub dgvDMenus_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvDMenus.RowHeaderMouseClick
        ActualizaComponentesAD()
        DataGridCompM.ClearSelection()
    End Sub

    ''' <summary>
    ''' Keeps only digits, control keys such as Backspace, and the comma. Setting e.Handled to True
    ''' discards the keystroke, so typing "12a,5" leaves "12,5" in the box.
    ''' </summary>
    Private Sub TextBoxPrecioMenu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxPrecioMenu.KeyPress
        Dim caracter As Char = e.KeyChar
        If Not Char.IsDigit(caracter) AndAlso Not Char.IsControl(caracter) AndAlso caracter <> ","c Then
            e.Handled = True
        End If
        ' Solo 1 punto decimal.
        If caracter = ","c Then
            ' IndexOf returns -1 when there is no comma yet, so a second comma is dropped. With
            ' "12,5" in the box, another "," is ignored.
            If CType(sender, TextBox).Text.IndexOf(","c) > -1 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same key filter as TextBoxPrecioMenu_KeyPress, applied to TextBoxsupPri.
    ''' </summary>
    Private Sub TextBoxsupPri_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxsupPri.KeyPress
        Dim caracter As Char = e.KeyChar
        If Not Char.IsDigit(caracter) AndAlso Not Char.IsControl(caracter) AndAlso caracter <> ","c Then
            e.Handled = True
        End If

        If caracter = ","c Then
            If CType(sender, TextBox).Text.IndexOf(","c) > -1 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same key filter again for TextBoxSupSeg. These three boxes feed the Decimal conversions in
    ''' ButtonGuardarMenu_Click.
    ''' </summary>
    Private Sub TextBoxSupSeg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxSupSeg.KeyPress
        Dim caracter As Char = e.KeyChar
        If Not Char.IsDigit(caracter) AndAlso Not Char.IsControl(caracter) AndAlso caracter <> ","c Then
            e.Handled = True
        End If

        If caracter = ","c Then
            If CType(sender, TextBox).Text.IndexOf(","c) > -1 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Declared as a Function without a return type or Return, so it yields Nothing, and every
    ''' caller ignores the result. It loads all TIPOMENU2 rows ordered by MU2ID into dgvDMenus.
    ''' </summary>
    Private Function RellenalosMenus()
        Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
        ' An exception from Open is swallowed here. The State check that follows is what decides
        ' whether to stop with a message, and the same pattern repeats in every routine of the
        ' form.
        Try
            CNETambos.Open()
        Catch ex As Exception
        End Try
        If CNETambos.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If
        Dim sqlrel = "SELECT MU2NOMBRE,MU2PRECIOD,MU2USO,MU2ID,MU2SUPPRIMERO,MU2SUPSEGUNDO FROM TALVATIX.dbo.TIPOMENU2 order by MU2ID"
        ' Unbinding before the query means a failed Fill leaves the grid empty rather than showing
        ' rows from the previous load.
        dgvDMenus.DataSource = Nothing
        Dim cmdel As New SqlCommand(sqlrel, CNETambos)
        Dim adapteler As New SqlDataAdapter(cmdel)
        Dim tabla1el As New DataTable()

        ' CommandTimeout is in seconds, so the query may run up to 100 seconds before Fill throws.
        cmdel.CommandTimeout = 100
        Try
            adapteler.Fill(tabla1el)
        Catch ex As Exception
            MsgBox("No se ha podido posicionar las mesas", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            CNETambos.Close()
            Exit Function
        End Try


        ' Binding auto-generates one column per SELECT field in SELECT order. The index-based
        ' Columns(0) to Columns(5) settings below therefore depend on that order and only work
        ' after this line.
        dgvDMenus.DataSource = tabla1el

        dgvDMenus.Columns(0).HeaderText = "Nombre"
        dgvDMenus.Columns(0).Width = 200

        dgvDMenus.Columns(1).HeaderText = "Precio"
        dgvDMenus.Columns(1).Width = 60

        dgvDMenus.Columns(2).HeaderText = "Uso"
        dgvDMenus.Columns(2).Width = 30

        ' MU2ID and the two supplement columns stay in the grid but hidden, because
        ' ActualizaComponentesAD reads them from the row by column name.
        dgvDMenus.Columns(3).Visible = False
        dgvDMenus.Columns(4).Visible = False
        dgvDMenus.Columns(5).Visible = False

        dgvDMenus.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvDMenus.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        CNETambos.Close()
        ' Any reload discards the selected menu, so after a save, create or delete the user must
        ' pick a menu again.
        LabelMenuselec.Text = "Ninguno"
        MenuSelec = 0
    End Function

    ''' <summary>
    ''' Lists every TIPOPLATO row in DataGridCompM with no filter. Once a menu is chosen,
    ''' ActualizaComponentesAD replaces this list with only the dish types not yet linked to it.
    ''' </summary>
    Private Function RellenalosComponentes()
        Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
        Try
            CNETambos.Open()
        Catch ex As Exception
        End Try
        If CNETambos.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If
        Dim sqlrel = "SELECT PLANOMBRE, PLAID FROM TALVATIX.dbo.TIPOPLATO order by PLAID"
        DataGridCompM.DataSource = Nothing
        Dim cmdel As New SqlCommand(sqlrel, CNETambos)
        Dim adapteler As New SqlDataAdapter(cmdel)
        Dim tabla1el As New DataTable()

        cmdel.CommandTimeout = 100
        Try
            adapteler.Fill(tabla1el)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los componentes", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            CNETambos.Close()
            Exit Function
        End Try


        DataGridCompM.DataSource = tabla1el

        DataGridCompM.Columns(0).HeaderText = "Nombre"
        DataGridCompM.Columns(0).Width = 180

        ' PLAID is hidden but still bound, because Button1_Click reads it by name to build the
        ' link rows.
        DataGridCompM.Columns(1).Visible = False

        CNETambos.Close()
    End Function

    ''' <summary>
    ''' Inserts one DETALLEDISENOMENU row pairing a menu id with a dish-type id, passed as
    ''' parameters. Fill executes the INSERT and its table stays empty. Button1_Click calls this
    ''' once per selected row, each call on a new connection.
    ''' </summary>
    Private Function AñadeComponentes(MMenuid As String, MTipoPlato As String)
        Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
        Try
            CNETambos.Open()
        Catch ex As Exception
        End Try
        If CNETambos.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If
        Dim sqlrel = "INSERT INTO DETALLEDISENOMENU (DDMIDMENU,DDMIDTIPOPLATO)
        VALUES (@menu,@plato)"

        Dim cmdel As New SqlCommand(sqlrel, CNETambos)
        Dim adapteler As New SqlDataAdapter(cmdel)
        Dim tabla1el As New DataTable()

        cmdel.CommandTimeout = 100
        cmdel.Parameters.AddWithValue("@menu", MMenuid)
        cmdel.Parameters.AddWithValue("@plato", MTipoPlato)
        Try
            adapteler.Fill(tabla1el)
        Catch ex As Exception
            MsgBox("No se ha podido añadir los componentes", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            CNETambos.Close()
            Exit Function
        End Try

        CNETambos.Close()
    End Function

    ''' <summary>
    ''' Loads the selected menu into the form and re-queries both dish grids. Each pass over a
    ''' selected row overwrites the label, boxes, MenuSelec and both grids, so with several rows
    ''' selected the row processed last wins. With no row selected, nothing changes.
    ''' </summary>
    Private Function ActualizaComponentesAD()
        ' Todas las líneas de mi DataGridView seleccionadas
        For Each fila As DataGridViewRow In dgvDMenus.SelectedRows

            ' Cells are read by the SELECT field names, which stay available because
            ' RellenalosMenus only hides these columns.
            LabelMenuselec.Text = fila.Cells("MU2NOMBRE").Value
            Dim MenuIDEs = fila.Cells("MU2ID").Value
            Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
            MenuSelec = fila.Cells("MU2ID").Value
            TextBoxsupPri.Text = fila.Cells("MU2SUPPRIMERO").Value
            TextBoxSupSeg.Text = fila.Cells("MU2SUPSEGUNDO").Value
            TextBoxPrecioMenu.Text = fila.Cells("MU2PRECIOD").Value
            ' Only the exact value "S" checks CheckBoxMUSO, and any other value unchecks it.
            ' ButtonGuardarMenu_Click writes back "S" or "N" from this box.
            If fila.Cells("MU2USO").Value = "S" Then
                CheckBoxMUSO.Checked = True
            Else : CheckBoxMUSO.Checked = False
            End If


            Try
                CNETambos.Open()
            Catch ex As Exception
            End Try
            ' On a failed connection the function exits after the boxes and MenuSelec were already
            ' updated, but the grids were not refreshed.
            If CNETambos.State = ConnectionState.Open Then
            Else
                MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
                Cursor = Cursors.Default
                Exit Function
            End If

            'buscar componentes del plato
            Dim sqlrel = "SELECT PLANOMBRE,PLAID FROM TALVATIX.dbo.TIPOPLATO INNER JOIN DETALLEDISENOMENU ON DDMIDTIPOPLATO = PLAID
            WHERE DDMIDMENU = @menu order by PLAID"

            ' First query: dish types linked to the menu, found by joining DETALLEDISENOMENU on
            ' DDMIDTIPOPLATO = PLAID.
            DataGridCompAña.DataSource = Nothing
            Dim cmdel As New SqlCommand(sqlrel, CNETambos)
            Dim adapteler As New SqlDataAdapter(cmdel)
            Dim tabla1el As New DataTable()

            cmdel.CommandTimeout = 100
            cmdel.Parameters.AddWithValue("@menu", MenuIDEs)
            Try
                adapteler.Fill(tabla1el)
            Catch ex As Exception
                MsgBox("No se ha podido encontrar los componentes añadidos", MsgBoxStyle.Critical)
                Cursor = Cursors.Default
                CNETambos.Close()
                Exit Function
            End Try


            DataGridCompAña.DataSource = tabla1el

            DataGridCompAña.Columns(0).HeaderText = "Nombre"
            DataGridCompAña.Columns(0).Width = 180

            DataGridCompAña.Columns(1).Visible = False

            'buscar componentes 
            Dim sqrdel = "SELECT PLANOMBRE, PLAID FROM TALVATIX.dbo.TIPOPLATO where PLAID not in ( select DDMIDTIPOPLATO from DETALLEDISENOMENU where DDMIDMENU = @menu) order by PLAID"

            ' The second query takes the dish types whose PLAID is not among this menu's links. If
            ' TIPOPLATO holds PLAID 1, 2 and 3 and the menu links only 2, DataGridCompAña shows 2
            ' and DataGridCompM shows 1 and 3.
            DataGridCompM.DataSource = Nothing
            ' Reuses the connection opened for the first query, which is closed only after both
            ' grids are bound.
            Dim cmder As New SqlCommand(sqrdel, CNETambos)
            Dim adapterer As New SqlDataAdapter(cmder)
            Dim tabla1er As New DataTable()

            cmder.CommandTimeout = 100
            cmder.Parameters.AddWithValue("@menu", MenuIDEs)
            Try
                adapterer.Fill(tabla1er)
            Catch ex As Exception
                MsgBox("No se ha podido obtener los componentes", MsgBoxStyle.Critical)
                Cursor = Cursors.Default
                CNETambos.Close()
                Exit Function
            End Try


            DataGridCompM.DataSource = tabla1er

            DataGridCompM.Columns(0).HeaderText = "Nombre"
            DataGridCompM.Columns(0).Width = 180

            DataGridCompM.Columns(1).Visible = False
            CNETambos.Close()
        Next
    End Function

    ''' <summary>
    ''' Deletes the link rows matching both the menu id and the dish-type id. If the pair was
    ''' inserted more than once, every copy is removed. It is called once per selected row by
    ''' ButtonElimCompMenu_Click, which refreshes the grids afterwards.
    ''' </summary>
    Private Function EliminaComponentesAD(MMenuidE As String, MTipoPlatoE As String)

        Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
        Try
            CNETambos.Open()
        Catch ex As Exception
        End Try
        If CNETambos.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If


        'eliminar componentes del plato
        Dim sqlrel = "delete from DETALLEDISENOMENU WHERE DDMIDMENU = @menu and DDMIDTIPOPLATO = @plato"

        DataGridCompAña.DataSource = Nothing
        Dim cmdel As New SqlCommand(sqlrel, CNETambos)
        Dim adapteler As New SqlDataAdapter(cmdel)
        Dim tabla1el As New DataTable()

        cmdel.CommandTimeout = 100
        cmdel.Parameters.AddWithValue("@menu", MMenuidE)
        cmdel.Parameters.AddWithValue("@plato", MTipoPlatoE)
        Try
            adapteler.Fill(tabla1el)
        Catch ex As Exception
            MsgBox("No se ha podido eliminar los componentes añadidos", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            CNETambos.Close()
            Exit Function
        End Try

        CNETambos.Close()
    End Function

    ''' <summary>
    ''' Deletes the TIPOMENU2 row first and then all of its DETALLEDISENOMENU rows, on one
    ''' connection. If the first delete fails, the function returns and the link rows are left
    ''' untouched.
    ''' </summary>
    Private Function EliminaMenu(MMenuidE As String)
        Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
        Try
            CNETambos.Open()
        Catch ex As Exception
        End Try
        If CNETambos.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Function
        End If

        Dim sqlrel = "delete from TIPOMENU2 WHERE MU2ID = @menu"

        DataGridCompAña.DataSource = Nothing
        Dim cmdel As New SqlCommand(sqlrel, CNETambos)
        Dim adapteler As New SqlDataAdapter(cmdel)
        Dim tabla1el As New DataTable()

        cmdel.CommandTimeout = 100
        cmdel.Parameters.AddWithValue("@menu", MMenuidE)
        Try
            adapteler.Fill(tabla1el)
        Catch ex As Exception
            MsgBox("No se ha podido eliminar el menú", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            CNETambos.Close()
            Exit Function
        End Try

        'eliminar componentes del plato
        Dim sqrel = "delete from DETALLEDISENOMENU WHERE DDMIDMENU = @menu"

        DataGridCompAña.DataSource = Nothing
        Dim cmdl As New SqlCommand(sqrel, CNETambos)
        Dim adaptelr As New SqlDataAdapter(cmdl)
        Dim tablal1el As New DataTable()

        cmdl.CommandTimeout = 100
        cmdl.Parameters.AddWithValue("@menu", MMenuidE)
        Try
            adaptelr.Fill(tablal1el)
        Catch ex As Exception
            MsgBox("No se ha podido eliminar el menú en detalle", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            CNETambos.Close()
            Exit Function
        End Try

        CNETambos.Close()
    End Function

    ''' <summary>
    ''' For each selected row in DataGridCompM, this adds a link between MenuSelec and that row's
    ''' PLAID, then re-queries. The refresh reads dgvDMenus.SelectedRows, so it shows the lists for
    ''' whichever menu row is still selected there.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MenuSelec = 0 Then
            MsgBox("No se ha seleccionado ningún menú", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Todas las líneas de mi DataGridView seleccionadas
        For Each fila As DataGridViewRow In DataGridCompM.SelectedRows
            ' PLAID comes from the hidden column bound by RellenalosComponentes or
            ' ActualizaComponentesAD.
            AñadeComponentes(MenuSelec, fila.Cells("PLAID").Value)
        Next
        ActualizaComponentesAD()
        DataGridCompM.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs only after the user answers Yes. Each selected linked row is unlinked from MenuSelec,
    ''' and both lists are then rebuilt from the current dgvDMenus selection.
    ''' </summary>
    Private Sub ButtonElimCompMenu_Click(sender As Object, e As EventArgs) Handles ButtonElimCompMenu.Click
        Dim resp As MsgBoxResult = MsgBox("¿Queres eliminar los platos seleccionados del menú?", MsgBoxStyle.YesNo, "¿Eliminar?")
        If resp = MsgBoxResult.Yes Then
            ' Todas las líneas de mi DataGridView seleccionadas
            For Each fila As DataGridViewRow In DataGridCompAña.SelectedRows
                EliminaComponentesAD(MenuSelec, fila.Cells("PLAID").Value)
            Next
            ActualizaComponentesAD()
            DataGridCompM.ClearSelection()
        Else
        End If
    End Sub


    ''' <summary>
    ''' Confirmation is asked before checking MenuSelec. After deleting, the menu and full dish
    ''' lists are reloaded, which sets MenuSelec to 0, and the linked grid is unbound because no
    ''' menu is chosen anymore.
    ''' </summary>
    Private Sub ButtonElimMenu_Click(sender As Object, e As EventArgs) Handles ButtonElimMenu.Click
        Dim resp As MsgBoxResult = MsgBox("¿Queres eliminar el menú seleccionado?", MsgBoxStyle.YesNo, "¿Eliminar?")
        If resp = MsgBoxResult.Yes Then
            If MenuSelec = 0 Then
                MsgBox("No se ha seleccionado ningún menú", MsgBoxStyle.Critical)
                Cursor = Cursors.Default
                Exit Sub
            Else
                EliminaMenu(MenuSelec)
                RellenalosMenus()
                RellenalosComponentes()
                dgvDMenus.ClearSelection()
                DataGridCompM.ClearSelection()
                DataGridCompAña.DataSource = Nothing
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order and only the first failure is reported. For example, a name of "ABC" is
    ''' rejected for being under 4 characters after trimming, before the supplement and price boxes
    ''' are looked at.
    ''' </summary>
    Private Sub BtnAñadirMenu_Click(sender As Object, e As EventArgs) Handles BtnAñadirMenu.Click
        If Len(TextBoxNuevoMenu.Text.Trim) < 4 Then
            MsgBox("No se ha puesto el nombre del menú", MsgBoxStyle.Critical)
        ElseIf Len(TextBoxnmsuppri.Text.Trim) < 1 Then
            MsgBox("No se ha puesto el suplemento de 2 primeros", MsgBoxStyle.Critical)
        ElseIf Len(TextBoxnmsupseg.Text.Trim) < 1 Then
            MsgBox("No se ha puesto el suplemento de 2 segundos", MsgBoxStyle.Critical)
        ElseIf Len(TextBoxnmprecio.Text.Trim) < 1 Then
            MsgBox("No se ha puesto el precio del nuevo menú", MsgBoxStyle.Critical)
        Else

            ' The name is uppercased in the box itself, and @param1 reads it from there, so the
            ' stored name is uppercase.
            TextBoxNuevoMenu.Text = TextBoxNuevoMenu.Text.ToUpper
            Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
            Try
                CNETambos.Open()
            Catch ex As Exception
            End Try
            If CNETambos.State = ConnectionState.Open Then
            Else
                MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
                Cursor = Cursors.Default
                Exit Sub
            End If

            Dim tipoMenu As Integer = 0
            If CheckBoxtpmgrup.Checked = True Then
                tipoMenu = 0
            End If

            ' Each checked box overrides the value set by earlier ones: 1, then 3, then 13, then
            ' 5. The CheckedChanged handlers keep at most one box checked, so in practice a single
            ' value applies.
            Dim tipoMenunor As Integer = 0
            If CheckBoxtpmdia.Checked = True Then
                tipoMenunor = 1
            End If

            If CheckBoxtpminf.Checked = True Then
                tipoMenunor = 3
            End If

            If CheckBoxtpmgrup.Checked = True Then
                tipoMenunor = 13
            End If

            If CheckBoxmenesp.Checked = True Then
                tipoMenunor = 5
            End If

            ' 0 here means no type box is checked, so nothing is inserted.
            If tipoMenunor = 0 Then
                MsgBox("No se ha puesto que tipo de menú es", MsgBoxStyle.Critical)
            Else
                'añadir menu
                Dim sqlrel = "insert into TIPOMENU2 (MU2NOMBRE,MU2PRECIOD,MU2USO,MU2SUPPRIMERO,MU2SUPSEGUNDO,MU2IDMENU) 
        values (@param1,@param2,'S',@param4,@param3," & tipoMenunor & ")"

                ' MU2USO is fixed to 'S', so a new menu starts in use. Parameters are matched by
                ' name rather than position: @param4 fills MU2SUPPRIMERO from TextBoxnmsuppri, and
                ' @param3 fills MU2SUPSEGUNDO from TextBoxnmsupseg.
                DataGridCompAña.DataSource = Nothing
                Dim cmdel As New SqlCommand(sqlrel, CNETambos)
                Dim adapteler As New SqlDataAdapter(cmdel)
                Dim tabla1el As New DataTable()

                cmdel.CommandTimeout = 100
                Try
                    cmdel.Parameters.AddWithValue("@param1", TextBoxNuevoMenu.Text.Trim())
                    cmdel.Parameters.AddWithValue("@param4", TextBoxnmsuppri.Text.Trim)
                    cmdel.Parameters.AddWithValue("@param3", TextBoxnmsupseg.Text.Trim)
                    cmdel.Parameters.AddWithValue("@param2", TextBoxnmprecio.Text.Trim)
                    adapteler.Fill(tabla1el)
                Catch ex As Exception
                    MsgBox("No se ha podido añadir el nuevo menú", MsgBoxStyle.Critical)
                    Cursor = Cursors.Default
                    CNETambos.Close()
                    Exit Sub
                End Try

                ' Only the name and the two supplement boxes are reset after a successful insert.
                TextBoxNuevoMenu.Text = ""
                TextBoxnmsuppri.Text = "0"
                TextBoxnmsupseg.Text = "0"

                ' The reload resets MenuSelec. If ActualizaComponentesAD then finds a selected row
                ' in the rebound grid, it loads that row, so the clears and the final assignment
                ' make sure no menu counts as chosen afterwards.
                RellenalosMenus()
                RellenalosComponentes()
                ActualizaComponentesAD()
                dgvDMenus.ClearSelection()
                DataGridCompM.ClearSelection()
                MenuSelec = 0

            End If
            ' Also reached when no type was chosen, so the connection opened above is closed on
            ' both paths.
            CNETambos.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes price, supplements and the in-use flag back to the menu in MenuSelec. MU2NOMBRE is
    ''' not part of the UPDATE, so a menu's name cannot be changed here.
    ''' </summary>
    Private Sub ButtonGuardarMenu_Click(sender As Object, e As EventArgs) Handles ButtonGuardarMenu.Click
        If MenuSelec = 0 Then
            MsgBox("No se ha seleccionado ningún menú", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If
        Dim usomenClick As String = "S"
        If CheckBoxMUSO.Checked = False Then
            usomenClick = "N"
        End If
        Dim CNETambos As New SqlConnection(CadenaConexionCalrirel)
        Try
            CNETambos.Open()
        Catch ex As Exception
        End Try
        If CNETambos.State = ConnectionState.Open Then
        Else
            MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' usomenClick can only be "S" or "N", set just above from CheckBoxMUSO.
        Dim sqlrel = "update TIPOMENU2 set MU2PRECIOD = @param2,MU2USO = '" & usomenClick & "' ,MU2SUPPRIMERO = @param3,MU2SUPSEGUNDO = @param4 where MU2ID = @param5"
        DataGridCompAña.DataSource = Nothing
        Dim cmdel As New SqlCommand(sqlrel, CNETambos)
        Dim adapteler As New SqlDataAdapter(cmdel)
        Dim tabla1el As New DataTable()

        cmdel.CommandTimeout = 100
        Try
            ' The implicit String-to-Decimal conversions run inside the Try. An empty or
            ' non-numeric box, such as "" or ",", throws and is reported by the Catch below, and
            ' no row is updated.
            Dim parametro2 As Decimal = TextBoxPrecioMenu.Text.Trim
            Dim parametro3 As Decimal = TextBoxsupPri.Text.Trim
            Dim parametro4 As Decimal = TextBoxSupSeg.Text.Trim
            cmdel.Parameters.AddWithValue("@param2", parametro2)
            cmdel.Parameters.AddWithValue("@param3", parametro3)
            cmdel.Parameters.AddWithValue("@param4", parametro4)
            cmdel.Parameters.AddWithValue("@param5", MenuSelec)
            adapteler.Fill(tabla1el)
        Catch ex As Exception
            MsgBox("No se ha podido modificar el nuevo menú", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            CNETambos.Close()
            Exit Sub
        End Try
        CNETambos.Close()

        ' The boxes return to "0", and the reload sets MenuSelec to 0, so another save needs the
        ' menu to be selected again.
        TextBoxPrecioMenu.Text = "0"
        TextBoxsupPri.Text = "0"
        TextBoxSupSeg.Text = "0"
        RellenalosMenus()
        RellenalosComponentes()
        dgvDMenus.ClearSelection()
        DataGridCompM.ClearSelection()
        MenuSelec = 0

    End Sub

    ''' <summary>
    ''' Like the row-header click, this loads the menu's price, supplement, in-use and component
    ''' fields, so Guardar writes this menu's own values back to it.
    ''' </summary>
    Private Sub dgvDMenus_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDMenus.CellContentClick
        ' RowIndex is -1 for a click on a column header, which has no row to select.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' The grid keeps the default RowHeaderSelect mode, where clicking a cell does not select
        ' its row. The row is selected here so that SelectedRows holds it, and
        ' ActualizaComponentesAD reads the menu's id, name and fields from it.
        dgvDMenus.Rows(e.RowIndex).Selected = True
        ActualizaComponentesAD()
    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so its grids and MenuSelec keep their values if it is shown
    ''' again.
    ''' </summary>
    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click
        NuevoMenu.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Checking one type box unchecks the other three. Unchecking it leaves all four unchecked,
    ''' which BtnAñadirMenu_Click rejects. The False assignments raise the other handlers, but those
    ''' act only when their box becomes checked, so there is no cascade.
    ''' </summary>
    Private Sub CheckBoxtpmdia_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxtpmdia.CheckedChanged
        If CheckBoxtpmdia.Checked = True Then
            CheckBoxtpmgrup.Checked = False
            CheckBoxtpminf.Checked = False
            CheckBoxmenesp.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same exclusion rule for CheckBoxtpminf.
    ''' </summary>
    Private Sub CheckBoxtpminf_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxtpminf.CheckedChanged
        If CheckBoxtpminf.Checked = True Then
            CheckBoxtpmgrup.Checked = False
            CheckBoxtpmdia.Checked = False
            CheckBoxmenesp.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to CheckBoxtpmgrup and applies the same exclusion
    ''' rule to it.
    ''' </summary>
    Private Sub CheckBoxtpmesp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxtpmgrup.CheckedChanged
        If CheckBoxtpmgrup.Checked = True Then
            CheckBoxtpminf.Checked = False
            CheckBoxtpmdia.Checked = False
            CheckBoxmenesp.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same exclusion rule for CheckBoxmenesp. It is the last type checked in BtnAñadirMenu_Click,
    ''' so its value 5 would win if exclusion ever failed.
    ''' </summary>
    Private Sub CheckBoxmenesp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxmenesp.CheckedChanged
        If CheckBoxmenesp.Checked = True Then
            CheckBoxtpminf.Checked = False
            CheckBoxtpmdia.Checked = False
            CheckBoxtpmgrup.Checked = False
        End If
    End Sub
End Class
