''' <summary>The manager's control screens, on sales made through the program.</summary>
Public Class ControlTests

    ''' <summary>A product's amount today in a by-month grid (one "Dia" column a day).</summary>
    Private Shared Function TodayOf(grid As DataGridView, product As String) As Decimal
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = product)
        ' Columns are named "Dia" plus the day number, so on the 7th the value comes from "Dia7".
        Return CDec(row.Cells("Dia" & Date.Today.Day).Value)
    End Function

    <Fact>
    Public Sub Closings_are_listed_and_one_is_shown_in_detail()
        Ui.Run(Sub()
                   CierreTests.CashSale(41, "Vermut", "3")
                   CierreTests.Balance(CierreTests.OpenCierre())
                   Dim caja = Steps.FromMenu(Of ControlCaja)("Control de cierres")
                   ' A range from yesterday to today takes in the Z just made.
                   caja.DateTimePickerccd.Value = Date.Today.AddDays(-1)
                   caja.DateTimePickerccd2.Value = Date.Today
                   caja.Buttonguardar.PerformClick()
                   Dim grid = caja.DataGridViewCaja
                   Assert.True(grid.Rows.Count > 0)
                   Dim last = grid.Rows(grid.Rows.Count - 1)
                   grid.CurrentCell = last.Cells(0)
                   last.Selected = True
                   ' The row header handler is called directly on the last row, taken to be the
                   ' newest closing, to fill the detail boxes.
                   Steps.Handler(caja, "DataGridViewCaja_RowHeaderMouseClick", grid, New DataGridViewCellMouseEventArgs(-1, last.Index, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                   ' Column 2 adds every coin and note count of the stored closing, the cash
                   ' counted in the drawer.
                   Dim stored = Ui.Query("select CREfectivoAPP, CRNTickets, CRM1+CRM2+CRM5+CRM10+CRM20+CRM50+CRM1E+CRM2E+CRB5+CRB10+CRB20+CRB50+CRB100 from Cierre order by CRID desc").Rows(0)
                   Assert.Equal(CDec(stored(0)), CDec(caja.TextBoxefd.Text))
                   Assert.Equal(stored(1).ToString(), caja.TextBoxtk.Text)
                   ' Counted cash plus all the day's payouts, also those an earlier Z of the same day took.
                   Dim payouts = CDec(Ui.Scalar("select isnull(sum(RECantidad), 0) from Retiradas where REFecha = @p0", Date.Today))
                   Assert.Equal(payouts, CDec(caja.TextBoxpagos.Text))
                   ' Difference is counted cash plus payouts minus app cash, in two decimals:
                   ' counted 40 plus payouts 12 minus app 52 gives 0.00.
                   Assert.Equal(Format(CDec(stored(2)) + payouts - CDec(stored(0)), "0.00"), caja.TextBoxdesef.Text)
                   Assert.Contains("Cierre Z realizado con exito", Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Monthly_grid_sums_each_product_by_day()
        Ui.Run(Sub()
                   CierreTests.CashSale(42, "Mosto", "2")
                   Dim grid = Steps.FromMenu(Of ControlVentas)("Cuadrante por meses")
                   ' Rows by product, so TodayOf can find the product by name in the first column.
                   grid.CheckBoxproducto.Checked = True
                   Ui.Messages.Clear()
                   grid.Buttoncuabuscar.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' Mosto was sold once at 2, so today's column must hold 2.
                   Assert.Equal(2D, TodayOf(grid.DataGridViewconven, "Mosto"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Movement_log_filters_by_table_and_type()
        Ui.Run(Sub()
                   CierreTests.CashSale(9, "Horchata", "2")
                   Dim log = Steps.FromMenu(Of Trazas)("Trazas")
                   ' Table 9 and movement type 5 must leave just the one Horchata line, priced 2.
                   log.cmbMesa.SelectedValue = 9
                   log.cmbTipoMov.SelectedValue = 5
                   log.btnFiltrar.PerformClick()
                   Dim rows = log.DataGridViewTrazas.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                   Assert.Single(rows)
                   Assert.Equal(2D, CDec(rows(0).Cells("Precio").Value))

                   ' A ticket filter that is not a number is refused.
                   log.txtTicket.Text = "uno"
                   log.btnFiltrar.PerformClick()
                   log.txtTicket.Text = ""
                   ' A start date of tomorrow is after the end date and is refused.
                   log.dtpInicio.Value = Date.Today.AddDays(1)
                   log.btnFiltrar.PerformClick()
                   ' The first message is the change from CashSale: 50 given for Horchata at 2
                   ' leaves 48,00.
                   Assert.Equal({"Hay que devolver 48,00", "El ticket debe ser un número válido.", "La fecha final no puede ser menor que la inicial."}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Payments_of_the_month_are_listed_and_chosen_cells_summed()
        Ui.Run(Sub()
                   Dim venta = Steps.Counter()
                   ' The withdrawal asks for the amount and then the concept, so "12" must be
                   ' queued before "Hielo".
                   Ui.Inputs.Enqueue("12")
                   Ui.Inputs.Enqueue("Hielo")
                   venta.ButtonRetirada.PerformClick()
                   venta.Close()
                   Dim pagos = Steps.FromMenu(Of ControlPagos)("Control de Pagos")
                   pagos.Buttoncuabuscarp.PerformClick()
                   Dim grid = pagos.DataGridVipagos
                   Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Hielo")
                   grid.ClearSelection()
                   row.Cells(1).Selected = True
                   ' MouseUp sums the selected cells; with only the 12 cell chosen the total reads
                   ' "12,00".
                   Steps.Handler(pagos, "DataGridVipagos_MouseUp", grid, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Assert.Equal("12,00", pagos.Label6totalesvpa.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Ticket_control_shows_cancelled_counter_lines_by_day()
        Ui.Run(Sub()
                   ' Price "1,8" is read as 1.8, the value expected in today's column for the
                   ' cancelled line.
                   Steps.CounterProduct("Croissant", "1,8")
                   Dim venta = Steps.Counter()
                   Dim ticket = CounterTests.PendingTicket(venta, "Croissant")
                   CounterTests.Cancel(venta, ticket, "Repetido")
                   venta.Close()
                   Dim control = Steps.FromMenu(Of TicketsMal)("Control de Tickets")
                   control.CheckBoxinita.Checked = False
                   control.CheckBoxcancel.Checked = False
                   control.CheckBoxsincob.Checked = False
                   Ui.Messages.Clear()
                   ' With all three data kinds unticked the search is refused with one message.
                   control.Buttoncuabuscar.PerformClick()
                   Assert.Equal({"Seleciona que tipo de datos ver"}, Ui.Messages)
                   control.CheckBoxcancel.Checked = True
                   control.CheckBoxproducto.Checked = True
                   control.Buttoncuabuscar.PerformClick()
                   Assert.Equal(1.8D, TodayOf(control.DataGridViewconven, "Croissant"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Unposted_cash_lines_of_a_day_are_listed_and_deleted()
        Ui.Run(Sub()
                   Steps.CounterProduct("Churros", "3")
                   Dim venta = Steps.Counter()
                   ' A sale at the counter charged in cash and then cleared, which leaves a line
                   ' the removal screen lists.
                   Steps.Click(venta.FlowLayoutPanelBEBIDAS, "Churros")
                   venta.Buttonefectivo.PerformClick()
                   venta.Buttonlimp.PerformClick()
                   venta.Close()
                   Dim form = Steps.FromMenu(Of elimninarPresencias)("Tickets sin contabilizar")
                   form.Buttoncuabuscar.PerformClick()
                   Dim grid = form.DataGridViewconvel
                   Dim id = CInt(Ui.Scalar("select max(TZID) from Trazas"))
                   Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("TZID").Value) = id)
                   ' The total label must equal the sum of the grid's total column, written as a
                   ' Decimal string.
                   Assert.Equal(grid.Rows.Cast(Of DataGridViewRow)().Sum(Function(r) CDec(r.Cells("total").Value)).ToString(), form.Labeltoteli.Text)
                   Ui.Messages.Clear()
                   grid.ClearSelection()
                   ' Nothing selected, so only the nothing-selected message appears and nothing is
                   ' asked.
                   form.Button1.PerformClick()
                   row.Selected = True
                   Ui.Answers.Enqueue(DialogResult.No)
                   ' Answering No cancels the removal and the line stays.
                   form.Button1.PerformClick()
                   Assert.Equal(1, CInt(Ui.Scalar("select count(*) from Trazas where TZID = @p0", id)))
                   row.Selected = True
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   ' Answering Yes deletes the selected line; the five messages record the whole
                   ' sequence in order.
                   form.Button1.PerformClick()
                   Assert.Equal({"Nada seleccionado", "¿Seguro que quieres eliminar 1 tickets?", "Operacion cancelada", "¿Seguro que quieres eliminar 1 tickets?", "Tickets eliminados"}, Ui.Messages)
                   Assert.Equal(0, CInt(Ui.Scalar("select count(*) from Trazas where TZID = @p0", id)))
               End Sub)
    End Sub
End Class
