''' <summary>The counter sale screen (Venta) and pending tickets.</summary>
Public Class CounterTests

    Private Shared Function Lines(ticket As Integer) As DataTable
        Return Ui.Query("select TZCobrado, TZPago, TZCantidad, TZPrecio, TZEstado, TZMotivo, tzinvita from Trazas where TZTicket = @p0", ticket)
    End Function

    ''' <summary>
    ''' The newest ticket is the highest TZTicket in Trazas, so this only points at the right ticket
    ''' when called straight after the step that stored it.
    ''' </summary>
    Private Shared Function LastTicket() As Integer
        Return CInt(Ui.Scalar("select max(TZTicket) from Trazas"))
    End Function

    <Fact>
    Public Sub Cash_sale_is_stored_with_its_change_and_the_invoice_printed()
        Ui.Run(Sub()
                   Steps.CounterProduct("Patatas", "1,5")
                   Dim venta = Steps.Counter()
                   ' Pressed before any product is on the ticket, so it gives the first expected
                   ' message, "No hay nada que cobrar".
                   venta.Buttonefectivo.PerformClick()
                   Steps.Click(venta.FlowLayoutPanelBEBIDAS, "Patatas")
                   ' Two clicks on the same product end as a single stored line with TZCantidad 2,
                   ' not as two lines.
                   Steps.Click(venta.FlowLayoutPanelBEBIDAS, "Patatas")
                   venta.Buttonefectivo.PerformClick()
                   ' Hands over 5 against two Patatas at 1,5 = 3,00, which gives the expected
                   ' change 5 − 3,00 = 2,00.
                   venta.Buttond5.PerformClick()
                   ' Records how much has been printed so far, so that Ui.Printed later returns
                   ' only what this sale adds.
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   venta.CheckBoximptk.Checked = True
                   venta.Buttonlimp.PerformClick()
                   ' The whole list is compared in order: the refused empty charge comes first,
                   ' then the amount handed over and the change.
                   Assert.Equal({"No hay nada que cobrar", "Entregando: 5" & vbLf & "Cambio: 2,00"}, Ui.Messages)
                   Dim line = Lines(LastTicket()).Rows(0)
                   ' TZCobrado "S" marks the line charged and TZPago "0" is what the cash sale
                   ' stores; the price is formatted to two decimals so 1,5 compares as "1,50".
                   Assert.Equal({"S", "0", "2", "1,50"}, {line(0).ToString(), line(1).ToString(), line(2).ToString(), CDec(line(3)).ToString("0.00")})
                   Assert.Contains("Patatas", Ui.Printed("POS-80A", before))
               End Sub)
    End Sub

    <Fact>
    Public Sub Card_sale_can_be_finished()
        Ui.Run(Sub()
                   Steps.CounterProduct("Aceitunas", "2")
                   Dim venta = Steps.Counter()
                   Steps.Click(venta.FlowLayoutPanelBEBIDAS, "Aceitunas")
                   venta.Buttontarjeta.PerformClick()
                   ' With a card, no amount is handed over, so the finish button is already
                   ' visible once the card button is pressed.
                   Assert.True(venta.Buttonlimp.Visible)
                   venta.Buttonlimp.PerformClick()
                   Dim line = Lines(LastTicket()).Rows(0)
                   ' The card sale stores TZPago "1", against "0" for the cash sale above.
                   Assert.Equal({"S", "1"}, {line(0).ToString(), line(1).ToString()})
               End Sub)
    End Sub

    ''' <summary>A counter ticket printed unpaid; returns its number.</summary>
    Friend Shared Function PendingTicket(venta As Venta, product As String) As Integer
        Steps.Click(venta.FlowLayoutPanelBEBIDAS, product)
        ' Printing and then clearing the grid leaves the ticket stored but unpaid, which the
        ' callers check as TZCobrado "N".
        venta.ButtonImprimir.PerformClick()
        venta.ButtonLimpGrid.PerformClick()
        Return LastTicket()
    End Function

    ''' <summary>The ticket recalled and cancelled with that reason.</summary>
    Friend Shared Sub Cancel(venta As Venta, ticket As Integer, reason As String)
        venta.TextBoxtkbus.Text = ticket.ToString()
        venta.ButtonRecuperar.PerformClick()
        ' The confirmation answer and the reason are queued before the click, since Button1 takes
        ' them from the queues when it asks for them.
        Ui.Answers.Enqueue(DialogResult.Yes)
        Ui.Inputs.Enqueue(reason)
        venta.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub Pending_ticket_is_printed_listed_recalled_and_charged()
        Ui.Run(Sub()
                   Steps.CounterProduct("Bocadillo", "4")
                   Dim venta = Steps.Counter()
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   Dim ticket = PendingTicket(venta, "Bocadillo")
                   Assert.Contains("Bocadillo", Ui.Printed("POS-80A", before))
                   Assert.Equal("N", Lines(ticket).Rows(0)(0).ToString())

                   venta.Buttonpend.PerformClick()
                   Dim pending = Steps.Shown(Of TicketsPendientes)()
                   ' The pending list keeps the ticket number in the first cell of each row.
                   Assert.Contains(pending.DataGridViewPendientes.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells(0).Value) = ticket)
                   pending.ButtonPENSALIR.PerformClick()

                   venta = Steps.Shown(Of Venta)()
                   venta.TextBoxtkbus.Text = ticket.ToString()
                   venta.ButtonRecuperar.PerformClick()
                   ' Recalling an unpaid ticket by number loads it back and labels it as pending.
                   Assert.Equal("Ticket pendiente de cobro", venta.Labelestadoticket.Text)
                   venta.Buttonefectivo.PerformClick()
                   venta.Buttond5.PerformClick()
                   venta.Buttonlimp.PerformClick()
                   Assert.Equal("S", Lines(ticket).Rows(0)(0).ToString())
                   ' A number with no ticket behind it only adds the "not found" message.
                   venta.TextBoxtkbus.Text = "999999"
                   venta.ButtonRecuperar.PerformClick()
                   Assert.Contains("No se ha podido encontrar ningun ticket con ese número", Ui.Messages)
                   venta.Buttonpend.PerformClick()
                   pending = Steps.Shown(Of TicketsPendientes)()
                   ' Once charged, the ticket no longer appears in the pending list.
                   Assert.DoesNotContain(pending.DataGridViewPendientes.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells(0).Value) = ticket)
               End Sub)
    End Sub

    <Fact>
    Public Sub Cancelling_needs_a_reason_and_an_invitation_who_authorises_it()
        Ui.Run(Sub()
                   Steps.CounterProduct("Pincho", "2,5")
                   Dim venta = Steps.Counter()
                   Dim ticket = PendingTicket(venta, "Pincho")
                   ' The empty reason is refused and the ticket stays open, so the second call
                   ' with a reason still finds it.
                   Cancel(venta, ticket, "")
                   Cancel(venta, ticket, "Cliente se fue")
                   Assert.Contains("No se ha escrito el motivo de la cancelación del ticket", Ui.Messages)
                   Dim cancelled = Lines(ticket).Rows(0)
                   ' The cancellation is stored as TZEstado 1 with the reason in TZMotivo.
                   Assert.Equal({"1", "Cliente se fue"}, {cancelled(4).ToString(), cancelled(5).ToString()})

                   venta.ButtonLimpGrid.PerformClick()
                   Steps.Click(venta.FlowLayoutPanelBEBIDAS, "Pincho")
                   ' An empty name of who authorises the invitation is refused; the second attempt
                   ' with a name stores the line with TZPago "2".
                   Ui.Inputs.Enqueue("")
                   venta.ButtonFact.PerformClick()
                   Ui.Inputs.Enqueue("Director")
                   venta.ButtonFact.PerformClick()
                   Assert.Contains("Hay que poner quien autoriza la invitacion", Ui.Messages)
                   Assert.Equal("2", Lines(LastTicket()).Rows(0)(1).ToString())
               End Sub)
    End Sub

    <Fact>
    Public Sub Withdrawal_is_stored_and_the_worker_chosen()
        Ui.Run(Sub()
                   Dim venta = Steps.Counter()
                   ' An empty amount is refused with "Escribe la candidad" and nothing is stored.
                   Ui.Inputs.Enqueue("")
                   venta.ButtonRetirada.PerformClick()
                   Ui.Inputs.Enqueue("20")
                   Ui.Inputs.Enqueue("Proveedor pan")
                   venta.ButtonRetirada.PerformClick()
                   Assert.Equal({"Escribe la candidad", "Retirada o pago añadido con exito"}, Ui.Messages)
                   Assert.Equal(20D, CDec(Ui.Scalar("select RECantidad from Retiradas where RENombre = 'Proveedor pan'")))
                   ' An amount written with a point is stored as 2.5.
                   Ui.Inputs.Enqueue("2.5")
                   Ui.Inputs.Enqueue("Proveedor hielo")
                   venta.ButtonRetirada.PerformClick()
                   Assert.Equal(2.5D, CDec(Ui.Scalar("select RECantidad from Retiradas where RENombre = 'Proveedor hielo'")))

                   venta.ButtonPaneltra.PerformClick()
                   Steps.Click(venta.FlowLayouttrabajadores, "Camarero")
                   Assert.Equal("Camarero", venta.Labeltra.Text)
                   ' Choosing a worker sets both the label and Module1.accidtra, which is "2" for
                   ' Camarero.
                   Assert.Equal("2", Module1.accidtra)
               End Sub)
    End Sub
End Class
