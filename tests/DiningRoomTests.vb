''' <summary>The dining-room sale screen (Ventas2) and its payment (Cobro).</summary>
Public Class DiningRoomTests

    ''' <summary>The dining-room screen, with a Sangría at 6 among its products.</summary>
    Private Shared Function DiningRoom() As Ventas2
        ' The product is registered before the screen opens, so the screen shows it among its
        ' products.
        Steps.CounterProduct("Sangría", "6")
        Return Steps.FromMenu(Of Ventas2)("Venta en comedor")
    End Function

    ''' <summary>
    ''' Texts of the buttons placed directly in the panel, in control order, so an array comparison
    ''' also checks their order.
    ''' </summary>
    Private Shared Function Captions(panel As Control) As List(Of String)
        Return panel.Controls.OfType(Of Button)().Select(Function(b) b.Text).ToList()
    End Function

    <Fact>
    Public Sub Dining_room_order_is_refused_a_short_card_payment_then_charged_in_cash_with_change()
        Ui.Run(Sub()
                   Dim sala = DiningRoom()
                   Assert.Contains("Camarero", Captions(sala.FlowLayouttrabajadores))
                   Assert.Contains("Salón", Captions(sala.FlowLayoutcomedor))
                   ' Assert.Equal on the array means the tables are exactly 1 to 5, in that order.
                   Assert.Equal({"1", "2", "3", "4", "5"}, Captions(sala.FlowLayoutmesas))
                   Assert.Contains("Bebidas", Captions(sala.FlowLayoutcat))
                   ' Finishing with an empty order gives the first expected message.
                   sala.Buttonlimp.PerformClick()
                   Steps.Click(sala.FlowLayoutPanelBEBIDAS, "Sangría")
                   Steps.Click(sala.FlowLayoutPanelBEBIDAS, "Sangría")
                   ' Button2 is pressed between the clicks, and the charged 12 equals two Sangrías
                   ' at 6, so only two of the three clicks reach the final order.
                   sala.Button2.PerformClick()
                   Steps.Click(sala.FlowLayoutPanelBEBIDAS, "Sangría")
                   Dim change As String = Nothing
                   ' The handler is set before Buttonlimp opens Cobro modally and runs against
                   ' that dialog while it is shown.
                   Ui.OnModal(GetType(Cobro)) =
                       Sub(f)
                           Dim cobro = CType(f, Cobro)
                           cobro.Buttontarjeta.PerformClick()
                           ' 10 by card is short of 12 and refused; 5 in cash is refused the same
                           ' way; 20 in cash gives the change 20 − 12 = 8,00 €.
                           cobro.TextBoxenttarj.Text = "10"
                           cobro.Buttoncobrado.PerformClick()
                           cobro.Buttonefectivo.PerformClick()
                           cobro.TextBoxentefec.Text = "5"
                           cobro.Buttoncobrado.PerformClick()
                           cobro.Buttonefectivo.PerformClick()
                           cobro.TextBoxentefec.Text = "20"
                           cobro.Buttonvercambio.PerformClick()
                           ' The change is read from the label before the last click finishes the
                           ' charge and closes the dialog.
                           change = cobro.Labelcambio.Text
                           cobro.Buttoncobrado.PerformClick()
                       End Sub
                   sala.Buttonlimp.PerformClick()
                   ' Module1.cantcobro holds the amount the dialog was charging, 12.
                   Assert.Equal(12D, Module1.cantcobro)
                   Assert.Equal("8,00 €", change)
                   Assert.Equal({"No hay nada que cobrar", "Las cantidades no son correctas. Cobro cancelado", "Las cantidades no son correctas. Cobro cancelado", "Tienes que devolver 8,00 €"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub After_a_charge_the_dining_room_is_usable_and_charges_the_new_amount()
        Ui.Run(Sub()
                   Dim sala = DiningRoom()
                   Steps.Click(sala.FlowLayoutPanelBEBIDAS, "Sangría")
                   Ui.OnModal(GetType(Cobro)) =
                       Sub(f)
                           ' A card payment with no amount typed is enough to finish the charge.
                           CType(f, Cobro).Buttontarjeta.PerformClick()
                           CType(f, Cobro).Buttoncobrado.PerformClick()
                       End Sub
                   sala.Buttonlimp.PerformClick()
                   ' The screen must be enabled again once the charge dialog closes, or the next
                   ' product could not be ordered.
                   Assert.True(sala.Enabled)
                   Steps.Click(sala.FlowLayoutPanelBEBIDAS, "Sangría")
                   Dim amount As String = Nothing, typed As String = Nothing
                   Ui.OnModal(GetType(Cobro)) =
                       Sub(f)
                           Dim cobro = CType(f, Cobro)
                           amount = cobro.Labeltotalacobrar.Text
                           cobro.Buttonefectivo.PerformClick()
                           ' The box is emptied first so that the single Buttont5 click leaves
                           ' exactly "5" in it.
                           cobro.TextBoxentefec.Text = ""
                           cobro.Buttont5.PerformClick()
                           typed = cobro.TextBoxentefec.Text
                           ' Closed without charging; this run only reads the total and the typed
                           ' amount.
                           cobro.Close()
                       End Sub
                   sala.Buttonlimp.PerformClick()
                   Assert.Equal({"12,00 €", "5"}, {amount, typed})
               End Sub)
    End Sub

    <Fact>
    Public Sub Room_charge_finds_todays_guest_of_the_room()
        Ui.Run(Sub()
                   Dim sala = DiningRoom()
                   Steps.Click(sala.FlowLayoutPanelBEBIDAS, "Sangría")
                   Dim guest As String = Nothing, room As String = Nothing
                   Ui.OnModal(GetType(Cobro)) =
                       Sub(f)
                           Dim cobro = CType(f, Cobro)
                           ' Room-charge mode: room 101 is searched and the first result row holds
                           ' the guest name in its second cell.
                           cobro.Buttoncargohab.PerformClick()
                           cobro.TextBoxnumhab.Text = "101"
                           cobro.Buttonbushab.PerformClick()
                           Dim row = cobro.DataGridViewhabdisp.Rows(0)
                           guest = CStr(row.Cells(1).Value)
                           row.Selected = True
                           ' The row is selected and then the header-click handler is called
                           ' directly with column −1 and row 0, as a click on that row's header
                           ' would do; it fills Labelhabasig with the room.
                           Steps.Handler(cobro, "DataGridViewhabdisp_RowHeaderMouseClick", cobro.DataGridViewhabdisp, New DataGridViewCellMouseEventArgs(-1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                           room = cobro.Labelhabasig.Text
                           cobro.Close()
                       End Sub
                   sala.Buttonlimp.PerformClick()
                   Assert.Equal("Ana García López", guest)
                   Assert.Equal("101", room)
               End Sub)
    End Sub
End Class
