''' <summary>Jobs 28-31: the counter sale screen (Venta) and pending tickets.</summary>
Public Class CounterTests

    Private Shared Function Lines(ticket As Integer) As DataTable
        Return Ui.Query("select TZCobrado, TZPago, TZCantidad, TZPrecio, TZEstado, TZMotivo, tzinvita from Trazas where TZTicket = @p0", ticket)
    End Function

    Private Shared Function LastTicket() As Integer
        Return CInt(Ui.Scalar("select max(TZTicket) from Trazas"))
    End Function

    <Fact>
    Public Sub Cash_sale_is_stored_with_its_change_and_the_invoice_printed()
        Ui.Run(Sub()
                   Steps.CounterProduct("Patatas", "1,5")
                   Dim venta = Steps.Counter()
                   venta.Buttonefectivo.PerformClick()
                   Steps.Click(venta.FlowLayoutPanelBEBIDAS, "Patatas")
                   Steps.Click(venta.FlowLayoutPanelBEBIDAS, "Patatas")
                   venta.Buttonefectivo.PerformClick()
                   venta.Buttond5.PerformClick()
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   venta.CheckBoximptk.Checked = True
                   venta.Buttonlimp.PerformClick()
                   Assert.Equal({"No hay nada que cobrar", "Entregando: 5" & vbLf & "Cambio: 2,00"}, Ui.Messages)
                   Dim line = Lines(LastTicket()).Rows(0)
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
                   Assert.True(venta.Buttonlimp.Visible)
                   venta.Buttonlimp.PerformClick()
                   Dim line = Lines(LastTicket()).Rows(0)
                   Assert.Equal({"S", "1"}, {line(0).ToString(), line(1).ToString()})
               End Sub)
    End Sub
End Class
