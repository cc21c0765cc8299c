''' <summary>Products, menu dishes, menu types.</summary>
Public Class ProductTests

    <Fact>
    Public Sub Products_are_added_found_changed_and_put_in_use()
        Ui.Run(Sub()
                   Dim form = Steps.FromMenu(Of NuevoProducto)("Control de productos")
                   ' Prices are typed with a comma as the decimal mark; the check below expects
                   ' "4,75" to be stored as 4.75.
                   form.TextBoxprecio.Text = "4,75"
                   ' First save has no name and must be refused with the name message.
                   form.Buttonguardar.PerformClick()
                   form.TextBoxNombre.Text = "Tortilla"
                   ' Second save has a name but a price that is not a number, refused with the
                   ' price message.
                   form.TextBoxprecio.Text = "cuatro"
                   form.ComboBoxCategoria.SelectedValue = 13
                   form.Buttonguardar.PerformClick()
                   form.TextBoxprecio.Text = "4,75"
                   ' Third save fixes the price only and goes through; exactly these two refusal
                   ' messages are expected, in this order.
                   form.Buttonguardar.PerformClick()
                   Assert.Equal({"Falta el nombre del producto", "El PVP ingresado no es válido."}, Ui.Messages)
                   Assert.Equal(4.75D, CDec(Ui.Scalar("select Precio from Productos where Nombre = 'Tortilla'")))

                   form.CheckBoxuso.Checked = False
                   ' With the in-use filter off, the search text "tortil" is expected to narrow
                   ' the grid to the single Tortilla row.
                   form.TextBoxBuscar.Text = "tortil"
                   Dim rows = form.DataGridViewProductos.Rows.Cast(Of DataGridViewRow)().ToList()
                   Assert.Equal({"Tortilla"}, rows.Select(Function(r) CStr(r.Cells("nombre").Value)))

                   form.DataGridViewProductos.CurrentCell = rows(0).Cells("nombre")
                   ' The form's CellClick handler is called by name with the cell's column and
                   ' row, because assigning CurrentCell alone raises no click; this loads the
                   ' product into the edit boxes.
                   Steps.Handler(form, "DataGridViewProductos_CellClick", form.DataGridViewProductos, New DataGridViewCellEventArgs(rows(0).Cells("nombre").ColumnIndex, 0))
                   ' a search that reloads the list moves the current row, not the product changed
                   form.TextBoxBuscar.Text = ""
                   form.TextBoxprecio.Text = "5,25"
                   ' The modify button must update the product picked by the click, not insert a
                   ' new one, so the name count stays 1 and the price becomes 5.25.
                   form.ButtonMof.PerformClick()
                   Assert.Equal(1, CInt(Ui.Scalar("select count(*) from Productos where Nombre = 'Tortilla'")))
                   Assert.Equal(5.25D, CDec(Ui.Scalar("select Precio from Productos where Nombre = 'Tortilla'")))

                   form.TextBoxBuscar.Text = "tortil"
                   Dim row = form.DataGridViewProductos.Rows(0)
                   form.DataGridViewProductos.CurrentCell = row.Cells("Uso")
                   ' A click on the Uso cell of the found row writes the in-use flag, which must
                   ' then read 1.
                   Steps.Handler(form, "DataGridViewProductos_CellClick", form.DataGridViewProductos, New DataGridViewCellEventArgs(row.Cells("Uso").ColumnIndex, 0))
                   Assert.Equal(1, CInt(Ui.Scalar("select EnUso from Productos where Nombre = 'Tortilla'")))
                   form.CheckBoxuso.Checked = True
                   form.TextBoxBuscar.Text = ""
                   ' With the in-use filter back on and the search cleared, the refreshed full
                   ' list must contain Tortilla.
                   form.Buttonactua.PerformClick()
                   Assert.Contains(form.DataGridViewProductos.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("nombre").Value) = "Tortilla")
               End Sub)
    End Sub
End Class

Public Class MenuDishTests

    ''' <summary>
    ''' Writes every row's check column: True where the key cell equals the value, False elsewhere,
    ''' so ticks left from earlier calls are cleared. Returns how many rows matched; for rows Flan
    ''' and Agua with value Flan it ticks one row and returns 1.
    ''' </summary>
    Private Shared Function Tick(grid As DataGridView, column As String, key As String, value As String) As Integer
        Dim n = 0
        For Each row As DataGridViewRow In grid.Rows
            row.Cells(column).Value = CStr(row.Cells(key).Value) = value
            If CStr(row.Cells(key).Value) = value Then n += 1
        Next
        Return n
    End Function

    <Fact>
    Public Sub Dishes_are_given_to_a_menu_listed_and_removed()
        Ui.Run(Sub()
                   ' The same 16 passed here is checked later as DMIDPLATO of the stored menu
                   ' line.
                   Steps.Product("Flan", "0", 16)
                   Steps.MenuType("MENU DEL DIA", "12.50")
                   Steps.MenuType("MENU INFANTIL", "8.00")
                   Dim form = Steps.FromMenu(Of ConfigurarMenus)("Configuración Platos menú")
                   form.Button4.PerformClick()
                   ' Pressed with nothing ticked, giving the first expected message.
                   form.Button1.PerformClick()
                   Tick(form.dgvDPatos, "Selpla", "Nombre", "Flan")
                   Tick(form.dgvDMenusC, "Selmen", "MU2NOMBRE", "MENU DEL DIA")
                   ' Flan and MENU DEL DIA ticked, so this press stores one menu line.
                   form.Button1.PerformClick()
                   Tick(form.dgvDPatos, "Selpla", "Nombre", "Flan")
                   Tick(form.dgvDMenusC, "Selmen", "MU2NOMBRE", "MENU DEL DIA")
                   ' The same pair ticked again must be refused as a duplicate; the count below
                   ' stays 1.
                   form.Button1.PerformClick()
                   Assert.Equal({"No hay platos releccionados", "No se ha podido añadir los platos, ya existe un registro con estos datos."}, Ui.Messages)
                   Assert.Equal(1, CInt(Ui.Scalar("select count(*) from DETALLEMENU join TIPOMENU2 on MU2ID = DMIDMENU join Productos on IDProducto = DMIDPRODUCTO where MU2NOMBRE = 'MENU DEL DIA' and Nombre = 'Flan' and DMIDPLATO = 16")))

                   Ui.Messages.Clear()
                   ' Ticking every menu row sets up the one-menu-only refusal when listing
                   ' assigned dishes.
                   For Each row As DataGridViewRow In form.dgvDMenusC.Rows
                       row.Cells("Selmen").Value = True
                   Next
                   form.BtnPatosAsignados.PerformClick()
                   Assert.Equal({"Selecciona solo un menú"}, Ui.Messages)
                   Tick(form.dgvDMenusC, "Selmen", "MU2NOMBRE", "MENU DEL DIA")
                   ' With one menu ticked, the assigned dishes are loaded into DataGridCompM,
                   ' where Flan must appear once.
                   form.BtnPatosAsignados.PerformClick()
                   Assert.Equal(1, Tick(form.DataGridCompM, "Selplamen", "Nombre", "Flan"))
                   ' Removes the ticked dish lines, leaving no DETALLEMENU row for Flan in any
                   ' menu.
                   form.ButtonElimCompMenu.PerformClick()
                   Assert.Equal(0, CInt(Ui.Scalar("select count(*) from DETALLEMENU join Productos on IDProducto = DMIDPRODUCTO where Nombre = 'Flan'")))
               End Sub)
    End Sub
End Class

Public Class MenuTypeTests

    <Fact>
    Public Sub A_menu_type_is_added_changed_given_courses_and_deleted()
        Ui.Run(Sub()
                   Steps.MenuType("MENU INFANTIL", "8.00")
                   Dim form = Steps.FromMenu(Of DiseñarMenus)("Nuevo Menú")
                   form.TextBoxNuevoMenu.Text = "MEN"
                   ' The first attempt, with the name "MEN" and no price, is refused with the one
                   ' message checked below.
                   form.BtnAñadirMenu.PerformClick()
                   form.TextBoxNuevoMenu.Text = "menu de grupo"
                   form.TextBoxnmprecio.Text = "25.00"
                   form.CheckBoxtpmgrup.Checked = True
                   ' The name typed in lower case is stored upper case, as the lookups by 'MENU DE
                   ' GRUPO' expect.
                   form.BtnAñadirMenu.PerformClick()
                   Assert.Equal({"No se ha puesto el nombre del menú"}, Ui.Messages)
                   Assert.Equal(13, CInt(Ui.Scalar("select MU2IDMENU from TIPOMENU2 where MU2NOMBRE = 'MENU DE GRUPO'")))

                   Dim row = form.dgvDMenus.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("MU2NOMBRE").Value) = "MENU DE GRUPO")
                   row.Selected = True
                   ' Row header click with column index -1, as for a real header click; this makes
                   ' MENU DE GRUPO the menu the course buttons work on.
                   Steps.Handler(form, "dgvDMenus_RowHeaderMouseClick", form.dgvDMenus, New DataGridViewCellMouseEventArgs(-1, row.Index, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                   form.DataGridCompM.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("PLANOMBRE").Value) = "Primeros").Selected = True
                   ' Adds the selected course "Primeros" to the chosen menu; the stored course id
                   ' read next must be 17.
                   form.Button1.PerformClick()
                   Dim id = CInt(Ui.Scalar("select MU2ID from TIPOMENU2 where MU2NOMBRE = 'MENU DE GRUPO'"))
                   Assert.Equal(17, CInt(Ui.Scalar("select DDMIDTIPOPLATO from DETALLEDISENOMENU where DDMIDMENU = @p0", id)))
                   form.DataGridCompAña.Rows(0).Selected = True
                   ' The queued Yes answers the removal confirmation; it must be queued before the
                   ' click that asks.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   form.ButtonElimCompMenu.PerformClick()
                   Assert.Equal(0, CInt(Ui.Scalar("select count(*) from DETALLEDISENOMENU where DDMIDMENU = @p0", id)))

                   ' Comma decimal again: "27,50" must be stored as 27.5 for the chosen menu.
                   form.TextBoxPrecioMenu.Text = "27,50"
                   form.ButtonGuardarMenu.PerformClick()
                   Assert.Equal(27.5D, CDec(Ui.Scalar("select MU2PRECIOD from TIPOMENU2 where MU2ID = @p0", id)))

                   ' another menu chosen by a cell keeps its own price
                   row = form.dgvDMenus.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("MU2NOMBRE").Value) = "MENU DE GRUPO")
                   row.Selected = True
                   Steps.Handler(form, "dgvDMenus_RowHeaderMouseClick", form.dgvDMenus, New DataGridViewCellMouseEventArgs(-1, row.Index, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                   row = form.dgvDMenus.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("MU2NOMBRE").Value) = "MENU INFANTIL")
                   ' A content click on the first column of MENU INFANTIL changes the chosen menu;
                   ' saving must keep its own 8 and not apply the 27,50 typed for the other menu.
                   Steps.Handler(form, "dgvDMenus_CellContentClick", form.dgvDMenus, New DataGridViewCellEventArgs(0, row.Index))
                   form.ButtonGuardarMenu.PerformClick()
                   Assert.Equal(8D, CDec(Ui.Scalar("select MU2PRECIOD from TIPOMENU2 where MU2NOMBRE = 'MENU INFANTIL'")))

                   row = form.dgvDMenus.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("MU2NOMBRE").Value) = "MENU DE GRUPO")
                   ' Reselects MENU DE GRUPO by a cell click so the delete below works on it; the
                   ' Yes answers its confirmation.
                   Steps.Handler(form, "dgvDMenus_CellContentClick", form.dgvDMenus, New DataGridViewCellEventArgs(0, row.Index))
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   form.ButtonElimMenu.PerformClick()
                   Assert.Equal(0, CInt(Ui.Scalar("select count(*) from TIPOMENU2 where MU2ID = @p0", id)))
               End Sub)
    End Sub
End Class
