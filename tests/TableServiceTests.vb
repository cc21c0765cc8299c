''' <summary>Table service.</summary>
Public Class TableServiceTests

    <Fact>
    Public Sub Waiter_and_dining_room_show_the_tables()
        Ui.Run(Sub()
                   ' The table map opens with the logged-in waiter shown in its label.
                   Dim map = Steps.TableMap()
                   Assert.Equal("Camarero", map.Labeltrabajador.Text)
                   Dim tables = map.PanelBotones.Controls.OfType(Of Button)().Select(Function(b) b.Text).ToList()
                   Assert.Contains("1", tables)
                   Assert.Contains("5", tables)
                   ' Opening the map must raise no message at all.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Products_ordered_on_a_table_are_stored_and_merged()
        Ui.Run(Sub()
                   Steps.Product("Caña", "2,5", 1)
                   Dim ventas = Steps.OpenTable(3)
                   Steps.Order(ventas, "Bebidas", "Caña")
                   ' A second order of the same product at the same price raises the quantity of
                   ' the open line instead of adding one: one row with TZCantidad 2.
                   Steps.Order(ventas, "Bebidas", "Caña")
                   Assert.Empty(Ui.Messages)
                   Dim rows = Ui.Query("select TZCantidad, TZPrecio from Trazas2 t join Productos p on IDProducto = TZIDProducto where TZMESA = 3 and Nombre = 'Caña' and TZCobrado = 'N'")
                   Assert.Equal(1, rows.Rows.Count)
                   Assert.Equal(2, CInt(rows.Rows(0)(0)))
                   Assert.Equal(2.5D, CDec(rows.Rows(0)(1)))
                   ' The order grid's Total column adds up to 2 × 2,5 = 5.
                   Assert.Equal(5D, CDec(ventas.dgvPedido.Rows.Cast(Of DataGridViewRow)().Sum(Function(r) CDec(r.Cells("Total").Value))))

                   ' at another price it is a line of its own
                   ventas.BtnCambioPrecio.PerformClick()
                   ' After BtnCambioPrecio, Buttonel3 types 3 as the price used for the next
                   ' order.
                   ventas.Buttonel3.PerformClick()
                   Steps.Order(ventas, "Bebidas", "Caña")
                   Assert.Empty(Ui.Messages)
                   ' The third Caña, at 3, is a line of its own with quantity 1, while the 2,5
                   ' line keeps its quantity of 2.
                   Assert.Equal(1, CInt(Ui.Scalar("select TZCantidad from Trazas2 join Productos on IDProducto = TZIDProducto where TZMESA = 3 and Nombre = 'Caña' and TZCobrado = 'N' and TZPrecio = 3")))
               End Sub)
    End Sub
End Class

Public Class TableLayoutTests

    ''' <summary>
    ''' A single left-button click at the given point, for calling the map's mouse handlers
    ''' directly.
    ''' </summary>
    Private Shared Function Mouse(x As Integer, y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    <Fact>
    Public Sub Edited_layout_is_stored_and_out_of_use_tables_come_back()
        Ui.Run(Sub()
                   Dim map = Steps.TableMap()
                   ' Move mode is switched on before the drag that follows.
                   map.Bntmover.PerformClick()
                   Dim table = map.PanelBotones.Controls.OfType(Of Button)().First(Function(b) b.Text = "2")
                   Dim start = {table.Left, table.Top}
                   ' The drag is replayed through the map's own handlers: down at (10,10), then
                   ' move and up at (40,30), an offset of 30 across and 20 down.
                   Steps.Handler(map, "Button_MouseDown", table, Mouse(10, 10))
                   Steps.Handler(map, "Button_MouseMove", table, Mouse(40, 30))
                   Steps.Handler(map, "Button_MouseUp", table, Mouse(40, 30))
                   Dim stored = Ui.Query("select COOLEFT, COOTOP from COORDENADASMESAS where COOIDMESA = 2").Rows(0)
                   ' The stored position is therefore the start left + 30 and the start top + 20.
                   Assert.Equal({start(0) + 30, start(1) + 20}, {CInt(stored(0)), CInt(stored(1))})

                   ' flip it, put it out of use, then back in use
                   Steps.Handler(map, "Button_Click", table, EventArgs.Empty)
                   map.VOLTEARToolStripMenuItem.PerformClick()
                   ' COOIMAGEN is trimmed before the comparison, so padding in the stored value
                   ' does not matter.
                   Assert.Equal("Mesa4", Trim(Ui.Scalar("select COOIMAGEN from COORDENADASMESAS where COOIDMESA = 2")))
                   ' The Yes is queued before the menu item, since putting a table out of use asks
                   ' for confirmation.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   map.PONERSINUSOToolStripMenuItem.PerformClick()
                   ' The UI is pumped before COOUSO is read, so the change made after the
                   ' confirmation is in place.
                   Ui.Pump(100)
                   ' COOUSO 1 marks table 2 out of use; its button then appears in PanelSin.
                   Assert.Equal(1, CInt(Ui.Scalar("select COOUSO from COORDENADASMESAS where COOIDMESA = 2")))
                   Dim aside = map.PanelSin.Controls.OfType(Of Button)().First(Function(b) b.Text = "2")
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   ' Clicking the set-aside table and confirming brings it back: COOUSO returns to
                   ' 0 and its button is in PanelBotones again.
                   aside.PerformClick()
                   Ui.Pump(100)
                   Assert.Equal(0, CInt(Ui.Scalar("select COOUSO from COORDENADASMESAS where COOIDMESA = 2")))
                   Assert.Contains(map.PanelBotones.Controls.OfType(Of Button)(), Function(b) b.Text = "2")
               End Sub)
    End Sub

    <Fact>
    Public Sub Default_layout_is_stored_and_restored()
        Ui.Run(Sub()
                   Dim map = Steps.TableMap()
                   Dim table = map.PanelBotones.Controls.OfType(Of Button)().First(Function(b) b.Text = "1")
                   ' The table is moved 7 pixels on screen only, with no drag, so the new left
                   ' reaches the database only through the store step.
                   table.Left += 7
                   ' Button4 stores the current positions as defaults in MESASPORDEFECTO, and
                   ' COODLEFT for table 1 equals the moved left.
                   map.Button4.PerformClick()
                   Assert.Contains("Mesas predefinidas con exito", Ui.Messages)
                   Assert.Equal(table.Left, CInt(Ui.Scalar("select COODLEFT from MESASPORDEFECTO where COODIDMESA = 1")))
                   ' The live position is overwritten with 777 so that the restore has to change
                   ' it back.
                   Ui.Query("update COORDENADASMESAS set COOLEFT = 777 where COOIDMESA = 1")
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   ' The restore asks for confirmation and opens Salones modally; the handler
                   ' picks row 0, column 1 there to choose the room whose defaults are restored.
                   Ui.OnModal(GetType(Salones)) = Sub(f) Steps.Handler(f, "DataGridViewsalones_CellMouseClick", CType(f, Salones).DataGridViewsalones, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, Mouse(0, 0)))
                   map.Button6.PerformClick()
                   Ui.Pump(100)
                   ' COOLEFT is back at the stored default, not 777.
                   Assert.Equal(table.Left, CInt(Ui.Scalar("select COOLEFT from COORDENADASMESAS where COOIDMESA = 1")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Dining_room_needs_a_waiter_first()
        Ui.Run(Sub()
                   ' The map is reached from the menu as the camarero login instead of through
                   ' Steps.TableMap.
                   Ui.LogIn("camarero")
                   Steps.Click(Steps.Forms.NuevoMenu, "Venta de productos")
                   Dim map = Steps.Forms.mesasventa
                   ' The label is set to its placeholder text, so the screen acts as if no waiter
                   ' had been chosen.
                   map.Labeltrabajador.Text = "Selecciona usuario"
                   map.ButtonSalones.PerformClick()
                   ' Opening the dining rooms is refused, and this is the only message raised.
                   Assert.Equal({"Selecciona primero que usuario eres"}, Ui.Messages)
               End Sub)
    End Sub
End Class

Public Class OrderTests

    <Fact>
    Public Sub A_line_is_lowered_then_removed()
        Ui.Run(Sub()
                   Steps.Product("Agua", "1,5", 1)
                   Dim ventas = Steps.OpenTable(4)
                   Steps.Order(ventas, "Bebidas", "Agua")
                   Steps.Order(ventas, "Bebidas", "Agua")
                   ' The Agua row is found by its NombreProducto cell, and its first cell is then
                   ' clicked through the grid's handler.
                   Dim row = ventas.dgvPedido.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("NombreProducto").Value = "Agua").Index
                   ' The first click on a line with quantity 2 lowers it to 1.
                   Steps.Handler(ventas, "dgvPedido_CellClick", ventas.dgvPedido, New DataGridViewCellEventArgs(0, row))
                   Assert.Equal(1, CInt(Ui.Scalar("select TZCantidad from Trazas2 join Productos on IDProducto = TZIDProducto where TZMESA = 4 and Nombre = 'Agua' and TZCobrado = 'N'")))
                   ' The index is looked up again, since the grid's rows can change after the
                   ' first click.
                   row = ventas.dgvPedido.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("NombreProducto").Value = "Agua").Index
                   Steps.Handler(ventas, "dgvPedido_CellClick", ventas.dgvPedido, New DataGridViewCellEventArgs(0, row))
                   ' A click on a line with quantity 1 removes it: no open Agua line is left on
                   ' table 4.
                   Assert.Equal(0, CInt(Ui.Scalar("select count(*) from Trazas2 join Productos on IDProducto = TZIDProducto where TZMESA = 4 and Nombre = 'Agua' and TZCobrado = 'N'")))
                   ' Each of the two clicks leaves one MOVIMIENTOS row of type 2 or 4 for table 4.
                   Assert.Equal(2, CInt(Ui.Scalar("select count(*) from MOVIMIENTOS where MVMESA = 4 and MVTIPOMOV in (2, 4)")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Change_of_table_number_shows_that_table()
        Ui.Run(Sub()
                   Steps.Product("Vino", "3", 1)
                   Dim ventas = Steps.OpenTable(5)
                   Steps.Order(ventas, "Bebidas", "Vino")
                   ventas.BtnCambioMesa.PerformClick()
                   ' Buttonel1 then Buttonel2 type the new table number 12 before it is confirmed.
                   ventas.Buttonel1.PerformClick()
                   ventas.Buttonel2.PerformClick()
                   ventas.BtnOKCamMes.PerformClick()
                   Assert.Equal("12", ventas.LabelMesa.Text)
                   Assert.Equal("12", Module1.mesaselect)
                   ' The screen switches to table 12, which has no order, so the grid is empty and
                   ' Module1.mesaselect follows the label.
                   Assert.Equal(0, ventas.dgvPedido.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Drinks_order_prints_on_POS_80B_and_is_marked_sent()
        Ui.Run(Sub()
                   Steps.Product("Croquetas", "6", 13)
                   Dim ventas = Steps.OpenTable(1)
                   ' Sending with no products ordered only gives "Nada que enviar".
                   ventas.Button8.PerformClick()
                   Assert.Equal({"Nada que enviar"}, Ui.Messages)
                   Steps.Order(ventas, "Cocina", "Croquetas")
                   Dim before = Ui.PrintedSoFar("POS-80B")
                   ventas.Button8.PerformClick()
                   Dim ticket = Ui.Printed("POS-80B", before)
                   Assert.Contains("COMANDA CARTA", ticket)
                   Assert.Contains("Croquetas", ticket)
                   ' The lowest TZENVIADOCOCINA being 1 means no Croquetas line of table 1 is left
                   ' below 1 after the send.
                   Assert.Equal(1, CInt(Ui.Scalar("select min(TZENVIADOCOCINA) from Trazas2 join Productos on IDProducto = TZIDProducto where TZMESA = 1 and Nombre = 'Croquetas'")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Cash_drawer_opens_with_a_page_on_the_default_printer()
        Ui.Run(Sub()
                   Dim ventas = Steps.OpenTable(1)
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   ventas.ButtonAbircj.PerformClick()
                   ' one blank page: pdftotext gives only its page break
                   Assert.Equal(vbFormFeed, Ui.Printed("POS-80A", before))
               End Sub)
    End Sub
End Class

Public Class MenuTests

    ''' <summary>A daily menu type whose first courses include the dish.</summary>
    Private Shared Sub DailyMenuWith(dish As String)
        ' The dish costs 0, the menu type costs 12.50 (written with a point) and the dish is added
        ' to the menu's "Primeros".
        Steps.Product(dish, "0", 17)
        Steps.MenuType("MENU DEL DIA", "12.50")
        Steps.MenuDish("MENU DEL DIA", "Primeros", dish)
    End Sub

    ''' <summary>A daily menu added to the table (+) with the dish as its first course.</summary>
    Private Shared Sub OrderMenu(menus As Menus, dish As String)
        ' Button2 and the menu name come first, then BtnMasM adds one menu, then Button1 and the
        ' dish fill its first course.
        menus.Button2.PerformClick()
        Steps.Click(menus.FlpMenus, "MENU DEL DIA")
        menus.BtnMasM.PerformClick()
        menus.Button1.PerformClick()
        Steps.Click(menus.FlpMenus, dish)
    End Sub

    <Fact>
    Public Sub A_menu_with_its_dishes_is_ordered_and_sent_to_the_kitchen()
        Ui.Run(Sub()
                   DailyMenuWith("Ensalada mixta")
                   Dim ventas = Steps.OpenTable(2)
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   Dim kitchen As String = Nothing
                   ' Menus opens modally from BtnMenusV, so the work runs in this handler, and the
                   ' printout is read before the dialog closes.
                   Ui.OnModal(GetType(Menus)) =
                       Sub(f)
                           Dim menus = CType(f, Menus)
                           OrderMenu(menus, "Ensalada mixta")
                           menus.Button8.PerformClick()
                           kitchen = Ui.Printed("POS-80A", before)
                           menus.Close()
                       End Sub
                   ventas.BtnMenusV.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' The menu line costs the menu type's 12,5, not the dish's 0; it is looked up
                   ' by TZIDProducto 12.
                   Assert.Equal(12.5D, CDec(Ui.Scalar("select TZPrecio from Trazas2 where TZMESA = 2 and TZIDProducto = 12 and TZCobrado = 'N'")))
                   ' The dish is stored as its own line on table 2 and marked as sent to the
                   ' kitchen.
                   Assert.Equal(1, CInt(Ui.Scalar("select count(*) from Trazas2 join Productos on IDProducto = TZIDProducto where TZMESA = 2 and Nombre = 'Ensalada mixta' and TZENVIADOCOCINA = 1")))
                   Assert.Contains("Ensalada mixta", kitchen)
               End Sub)
    End Sub
    <Fact>
    Public Sub A_menu_keeps_its_dishes_until_they_are_removed()
        Ui.Run(Sub()
                   DailyMenuWith("Sopa")
                   Dim ventas = Steps.OpenTableNumber(26)
                   Dim menusLeft = -1
                   Ui.OnModal(GetType(Menus)) =
                       Sub(f)
                           Dim menus = CType(f, Menus)
                           OrderMenu(menus, "Sopa")
                           ' Removing the menu while it still holds its dish is refused with the
                           ' message; once BtnRestarProd removes the dish, removing the menu
                           ' succeeds.
                           menus.Button2.PerformClick()
                           menus.dgvDMenusM.Rows(0).Selected = True
                           menus.BtnmenosM.PerformClick()
                           menus.dgvDMenusPM.Rows(0).Selected = True
                           menus.BtnRestarProd.PerformClick()
                           menus.dgvDMenusM.Rows(0).Selected = True
                           menus.BtnmenosM.PerformClick()
                           ' The rows are counted inside the handler, before the dialog closes,
                           ' and table 26 is left with none.
                           menusLeft = CInt(Ui.Scalar("select count(*) from Trazas2 where TZMESA = 26"))
                           menus.Close()
                       End Sub
                   ventas.BtnMenusV.PerformClick()
                   Assert.Equal({"No hay un menu vacio. Elimina los platos entes de eliminar el menú"}, Ui.Messages)
                   Assert.Equal(0, menusLeft)
               End Sub)
    End Sub
End Class

Public Class ChargeTests

    <Fact>
    Public Sub Whole_table_charged_in_cash_prints_the_receipt_and_gives_change()
        Ui.Run(Sub()
                   Steps.Product("Café", "1,2", 7)
                   Dim ventas = Steps.OpenTable(4)
                   Steps.Order(ventas, "Cafés", "Café")
                   ' The number the charge is expected to use is one past the highest ticket in
                   ' Trazas2, taken before the charge.
                   Dim nextTicket = CInt(Ui.Scalar("select max(TZTicket) + 1 from Trazas2"))
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   Ui.OnModal(GetType(Cobrar)) =
                       Sub(f)
                           Dim cobrar = CType(f, Cobrar)
                           ' Without a payment method the first charge is refused; cash with 0
                           ' does not match 1,20; after Buttonel5 the amount handed is 5, which
                           ' gives 5 − 1,20 = 3,80.
                           cobrar.ButtonCobrR.PerformClick()
                           cobrar.Buttonefectivo.PerformClick()
                           cobrar.Buttonel0.PerformClick()
                           cobrar.ButtonCobrR.PerformClick()
                           cobrar.Buttonel5.PerformClick()
                           cobrar.ButtonCobrR.PerformClick()
                       End Sub
                   ventas.Button1.PerformClick()
                   Assert.Equal({"No se ha puesto la forma de pago", "El total pagado no coincide con el total a cobrar", "Hay que devolver 3,80"}, Ui.Messages)
                   Dim line = Ui.Query("select TZCobrado, TZTicket, TZPago from Trazas2 join Productos on IDProducto = TZIDProducto where TZMESA = 4 and Nombre = 'Café'").Rows(0)
                   ' The line is charged under the expected ticket number, with TZPago "0" for
                   ' cash.
                   Assert.Equal({"S", nextTicket.ToString(), "0"}, {line(0).ToString(), line(1).ToString(), line(2).ToString()})
                   ' The charge leaves exactly one MOVIMIENTOS row of type 5 for that ticket.
                   Assert.Equal(1, CInt(Ui.Scalar("select count(*) from MOVIMIENTOS where MVTIPOMOV = 5 and MVTICKET = @p0", nextTicket)))
                   Dim receipt = Ui.Printed("POS-80A", before)
                   Assert.Contains("Café", receipt)
                   ' The table number is printed padded to three digits: 4 becomes "004".
                   Assert.Contains("Mesa: 004", receipt)
               End Sub)
    End Sub
End Class

Public Class PaymentRuleTests

    ''' <summary>
    ''' The first line of a product on a table, with the columns by position: 0 TZCobrado, 1 TZPago,
    ''' 2 TZTicket, 3 TZQUIENINVITA, 4 TZEFECTIVO.
    ''' </summary>
    Private Shared Function Line(table As Integer, product As String) As DataRow
        Return Ui.Query("select TZCobrado, TZPago, TZTicket, TZQUIENINVITA, TZEFECTIVO from Trazas2 join Productos on IDProducto = TZIDProducto where TZMESA = @p0 and Nombre = @p1", table, product).Rows(0)
    End Function

    ''' <summary>"COBRO PARCIAL", then the product's line chosen.</summary>
    Private Shared Sub ChooseLine(cobrar As Cobrar, product As String)
        ' Button1 switches to partial charge; the line is then chosen by calling the mouse-up
        ' handler on the first cell of the row whose Producto matches.
        cobrar.Button1.PerformClick()
        Dim row = cobrar.dgvPedidoCob.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("Producto").Value = product).Index
        Steps.Handler(cobrar, "dgvPedido_CellMouseUp", cobrar.dgvPedidoCob, New DataGridViewCellMouseEventArgs(0, row, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
    End Sub

    ''' <summary>A table with a Tónica at 2 and a Zumo at 3.</summary>
    Private Shared Function TonicAndJuice(table As Integer) As Ventas
        Steps.Product("Tónica", "2", 1)
        Steps.Product("Zumo", "3", 1)
        Dim ventas = Steps.OpenTableNumber(table)
        Steps.Order(ventas, "Bebidas", "Tónica")
        Steps.Order(ventas, "Bebidas", "Zumo")
        Return ventas
    End Function

    <Fact>
    Public Sub Partial_charge_by_card_pays_only_the_chosen_line()
        Ui.Run(Sub()
                   Steps.Product("Agua", "1,5", 1)
                   Dim ventas = TonicAndJuice(22)
                   Steps.Order(ventas, "Bebidas", "Agua")
                   Ui.OnModal(GetType(Cobrar)) =
                       Sub(f)
                           Dim cobrar = CType(f, Cobrar)
                           ChooseLine(cobrar, "Zumo")
                           cobrar.Buttontarjeta.PerformClick()
                           ' 3 by card matches the Zumo's 3 exactly, so only that line is charged.
                           cobrar.Buttonel3.PerformClick()
                           cobrar.ButtonCobrR.PerformClick()
                           ' a second partial charge on the lines that are left
                           ChooseLine(cobrar, "Tónica")
                           cobrar.Buttontarjeta.PerformClick()
                           ' ButtonLimpTk clears the amount left from the first charge, so 2 is
                           ' typed fresh against the Tónica's 2.
                           cobrar.ButtonLimpTk.PerformClick()
                           cobrar.Buttonel2.PerformClick()
                           cobrar.ButtonCobrR.PerformClick()
                           cobrar.ButtonSalir.PerformClick()
                       End Sub
                   ventas.Button1.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal({"S", "1"}, {Line(22, "Tónica")(0).ToString(), Line(22, "Tónica")(1).ToString()})
                   Assert.Equal("S", Line(22, "Zumo")(0).ToString())
                   ' The Agua was never chosen, so it stays unpaid, and no message was raised.
                   Assert.Equal("N", Line(22, "Agua")(0).ToString())
               End Sub)
    End Sub

    <Fact>
    Public Sub Partial_charge_in_cash_gives_the_change_of_the_chosen_line()
        Ui.Run(Sub()
                   Dim ventas = TonicAndJuice(27)
                   Ui.OnModal(GetType(Cobrar)) =
                       Sub(f)
                           Dim cobrar = CType(f, Cobrar)
                           ChooseLine(cobrar, "Zumo")
                           cobrar.Buttonefectivo.PerformClick()
                           ' 5 in cash for the Zumo at 3 gives the only message, "Hay que devolver
                           ' 2,00".
                           cobrar.Buttonel5.PerformClick()
                           cobrar.ButtonCobrR.PerformClick()
                           ' the rest by card in mixed mode, no cash: no change to give
                           cobrar.Button2.PerformClick()
                           cobrar.Buttonel2.PerformClick()
                           cobrar.ButtonCobrR.PerformClick()
                       End Sub
                   ventas.Button1.PerformClick()
                   Assert.Equal({"Hay que devolver 2,00"}, Ui.Messages)
                   Dim paid = Line(27, "Zumo")
                   ' TZEFECTIVO stores the line's price of 3, not the 5 handed over, and the type
                   ' 5 movement of that ticket carries the same 3.
                   Assert.Equal(3D, CDec(paid(4)))
                   Assert.Equal(3D, CDec(Ui.Scalar("select MVPRECIO from MOVIMIENTOS where MVTIPOMOV = 5 and MVTICKET = @p0", paid(2))))
                   ' The Tónica paid by card in mixed mode is stored with TZPago "1".
                   Assert.Equal({"S", "1"}, {Line(27, "Tónica")(0).ToString(), Line(27, "Tónica")(1).ToString()})
               End Sub)
    End Sub

    <Fact>
    Public Sub Underpaid_is_refused_and_an_invitation_needs_who_authorises_it()
        Ui.Run(Sub()
                   Steps.Product("Refresco", "2,5", 1)
                   Dim ventas = Steps.OpenTableNumber(23)
                   Steps.Order(ventas, "Bebidas", "Refresco")
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   Ui.OnModal(GetType(Cobrar)) =
                       Sub(f)
                           Dim cobrar = CType(f, Cobrar)
                           cobrar.Buttonefectivo.PerformClick()
                           ' 2 in cash is short of the Refresco's 2,5, so the charge is refused.
                           cobrar.Buttonel2.PerformClick()
                           cobrar.ButtonCobrR.PerformClick()
                           ' ButtonFact turns the charge into an invitation: the one-word
                           ' authoriser is refused, the two-word name is accepted.
                           cobrar.ButtonFact.PerformClick()
                           cobrar.TextBoxQuienInvita.Text = "Ana"
                           cobrar.ButtonCobrR.PerformClick()
                           cobrar.TextBoxQuienInvita.Text = "Ana García"
                           cobrar.ButtonCobrR.PerformClick()
                       End Sub
                   ventas.Button1.PerformClick()
                   Assert.Equal({"El total pagado no coincide con el total a cobrar", "Hay que poner quien autoriza la invitación"}, Ui.Messages)
                   Dim paid = Line(23, "Refresco")
                   ' The invitation is stored as TZPago "3" with the authoriser in TZQUIENINVITA,
                   ' and the authoriser is printed on the receipt.
                   Assert.Equal({"S", "3", "Ana García"}, {paid(0).ToString(), paid(1).ToString(), paid(3).ToString()})
                   Assert.Contains("Ana García", Ui.Printed("POS-80A", before))
               End Sub)
    End Sub

    <Fact>
    Public Sub The_bill_prints_before_charging_and_stores_nothing()
        Ui.Run(Sub()
                   Steps.Product("Cerveza", "2,8", 1)
                   Dim ventas = Steps.OpenTableNumber(24)
                   Steps.Order(ventas, "Bebidas", "Cerveza")
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   Dim bill As String = Nothing
                   Ui.OnModal(GetType(Cobrar)) =
                       Sub(f)
                           ' Button4 prints the bill, which is read before ButtonSalir leaves
                           ' without charging.
                           CType(f, Cobrar).Button4.PerformClick()
                           bill = Ui.Printed("POS-80A", before)
                           CType(f, Cobrar).ButtonSalir.PerformClick()
                       End Sub
                   ventas.Button1.PerformClick()
                   Assert.Contains("Cerveza", bill)
                   Assert.Contains("2,80", bill)
                   ' The line stays unpaid after the bill is printed.
                   Assert.Equal("N", Line(24, "Cerveza")(0).ToString())
               End Sub)
    End Sub
End Class

Public Class CashDrawerTests

    <Fact>
    Public Sub Charge_screen_sends_the_drawer_kick_to_POS_80A()
        Ui.Run(Sub()
                   Dim ventas = Steps.OpenTableNumber(25)
                   ' The port path is resolved to a full file path and deleted first, so the file
                   ' then holds only the bytes written by this click.
                   Dim port = New IO.FileInfo("\\\POS-80A").FullName
                   IO.File.Delete(port)
                   Ui.OnModal(GetType(Cobrar)) =
                       Sub(f)
                           CType(f, Cobrar).ButtonaBRIRcAJON.PerformClick()
                           CType(f, Cobrar).ButtonSalir.PerformClick()
                       End Sub
                   ventas.Button1.PerformClick()
                   ' The bytes are compared exactly, so a missing or extra byte fails the test.
                   Assert.Equal(New Byte() {27, 112, 0, 25, 250}, IO.File.ReadAllBytes(port))
               End Sub)
    End Sub
End Class
