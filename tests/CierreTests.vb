''' <summary>The daily closing.</summary>
Public Class CierreTests

    ''' <summary>
    ''' Sells one product at a table and charges it in cash. The handler registered for the Cobrar
    ''' form types 5 then 0 as the cash given, 50, so a product priced 2 leaves change of 48,00.
    ''' Returns the highest ticket number in Trazas2, taken as the ticket just charged.
    ''' </summary>
    Friend Shared Function CashSale(table As Integer, product As String, price As String) As Integer
        Steps.Product(product, price, 1)
        Dim ventas = Steps.OpenTableNumber(table)
        Steps.Order(ventas, "Bebidas", product)
        ' The handler must be set before the charge button opens Cobrar, since it only runs when
        ' that form is shown.
        Ui.OnModal(GetType(Cobrar)) =
            Sub(f)
                Dim cobrar = CType(f, Cobrar)
                cobrar.Buttonefectivo.PerformClick()
                cobrar.Buttonel5.PerformClick()
                cobrar.Buttonel0.PerformClick()
                cobrar.ButtonCobrR.PerformClick()
            End Sub
        ventas.Button1.PerformClick()
        Return CInt(Ui.Scalar("select max(TZTicket) from Trazas2"))
    End Function

    ''' <summary>Counts the drawer as the app says (less withdrawals).</summary>
    Friend Shared Sub CountCash(cierre As Cierre)
        Dim cash = CDec(cierre.TextBoxtotalefectivoapp.Text) - CDec(cierre.TextBoxefretirado.Text)
        cierre.TextBox1e.Text = Math.Floor(cash).ToString()
        cierre.TextBox1c.Text = ((cash - Math.Floor(cash)) * 100).ToString("0")
        cierre.Buttonvertotalefec.PerformClick()
    End Sub

    ''' <summary>Counts the drawer, checks it and the card total and makes the Z.</summary>
    Friend Shared Sub Balance(cierre As Cierre)
        CountCash(cierre)
        cierre.TextBoxtotaltarjcaja.Text = cierre.TextBoxtotaltarjapp.Text
        cierre.ButtonTotalapp.PerformClick()
        Ui.Inputs.Enqueue(Date.Today.ToString("ddMMyyyy"))
        Ui.Answers.Enqueue(DialogResult.Yes)
        cierre.ButtonimprimirZ.PerformClick()
    End Sub

    Friend Shared Function OpenCierre() As Cierre
        Ui.LogIn("gerente")
        Dim menu = Global.TalvaTix.My.MyProject.Forms.NuevoMenu
        Ui.AllControls(menu).OfType(Of Button)().First(Function(b) b.Text = "Cierre diario").PerformClick()
        Ui.Pump(100)
        ' Returns the default form instance, which is taken to be the screen the menu button just
        ' opened.
        Return Global.TalvaTix.My.MyProject.Forms.Cierre
    End Function

    <Fact>
    Public Sub X_prints_the_totals_and_stores_nothing()
        Ui.Run(Sub()
                   CashSale(32, "Mojito", "7")
                   Dim cierres = CInt(Ui.Scalar("select count(*) from Cierre"))
                   Dim cierre = OpenCierre()
                   ' a count box left twice counts once
                   cierre.TextBox1e.Text = "3"
                   ' The LostFocus handler is called twice on the same box; the total box must
                   ' still show 3, so a box left twice adds its count once.
                   Steps.Handler(cierre, "TextBox1e_LostFocus", cierre.TextBox1e, EventArgs.Empty)
                   Steps.Handler(cierre, "TextBox1e_LostFocus", cierre.TextBox1e, EventArgs.Empty)
                   Assert.Equal("3", cierre.TextBox14.Text)
                   ' Printed output is read from this offset onward, so only the X ticket is
                   ' checked, not earlier printing.
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   cierre.ButtonimprimirX.PerformClick()
                   Dim ticket = Ui.Printed("POS-80A", before)
                   Assert.Contains("Cierre X", ticket)
                   ' Ticket lines end with a line feed, and the figures printed must be the same
                   ' text the screen shows.
                   Assert.Contains("Tickes realizados: " & cierre.TextBoxtkemitidos.Text & vbLf, ticket)
                   Assert.Contains("Efectivo de APP: " & cierre.TextBoxtotalefectivoapp.Text & vbLf, ticket)
                   ' An X ticket must add no row to Cierre.
                   Assert.Equal(cierres, CInt(Ui.Scalar("select count(*) from Cierre")))
                   cierre.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Z_needs_the_cash_and_card_to_match_then_closes_the_period()
        Ui.Run(Sub()
                   CashSale(31, "Gin tonic", "8")
                   Ui.Messages.Clear()
                   Dim cierre = OpenCierre()
                   ' Counts charged lines not yet taken by a Z; this must be above zero before the
                   ' Z and zero after.
                   Dim open = CInt(Ui.Scalar("select count(*) from Trazas2 where TZZ = 0 and TZCobrado = 'S'"))
                   cierre.TextBoxtotaltarjcaja.Text = "999"
                   cierre.ButtonTotalapp.PerformClick()
                   ' Cash not counted and card set to 999, so both mismatch messages appear, then
                   ' the Z refusal.
                   cierre.ButtonimprimirZ.PerformClick()
                   Assert.Equal({"No cuadra el efectivo total", "No cuadra las tajetas en el total", "No se puede hacer Z si hay algun descuadre"}, Ui.Messages)
                   Assert.Equal(Drawing.Color.Salmon, cierre.TextBoxdescuadreefec.BackColor)

                   ' the cash counted right, the card still off
                   Ui.Messages.Clear()
                   ' Only the cash is counted here, so just the card mismatch and the Z refusal
                   ' remain.
                   CountCash(cierre)
                   cierre.ButtonTotalapp.PerformClick()
                   cierre.ButtonimprimirZ.PerformClick()
                   Assert.Equal({"No cuadra las tajetas en el total", "No se puede hacer Z si hay algun descuadre"}, Ui.Messages)

                   ' both right, the float emptied
                   Ui.Messages.Clear()
                   cierre.TextBoxtotaltarjcaja.Text = cierre.TextBoxtotaltarjapp.Text
                   cierre.ButtonTotalapp.PerformClick()
                   Dim float = cierre.TextBoxcambio.Text
                   ' An empty float box blocks the Z even with both totals matching; the value is
                   ' put back before the real Z.
                   cierre.TextBoxcambio.Text = ""
                   cierre.ButtonimprimirZ.PerformClick()
                   Assert.Equal({"Hay que poner el cambio y el total de tarjeta de la caja"}, Ui.Messages)
                   cierre.TextBoxcambio.Text = float

                   Ui.Messages.Clear()
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   Balance(cierre)
                   ' A balanced count leaves a cash difference of "0,00".
                   Assert.Equal("0,00", cierre.TextBoxdescuadreefec.Text)
                   Assert.Equal({"¿Quieres hacer el cierre Z con fecha " & Date.Today.ToString("dd/MM/yyyy") & "?", "Cierre Z realizado con exito"}, Ui.Messages)
                   Assert.Contains("Cierre Z", Ui.Printed("POS-80A", before))
                   Dim stored = Ui.Query("select CREfectivoAPP, CRNTickets, CRFecha, CRCambio from Cierre order by CRID desc").Rows(0)
                   Assert.Equal(CDec(cierre.TextBoxtotalefectivoapp.Text), CDec(stored(0)))
                   Assert.Equal(Date.Today, CDate(stored(2)))
                   ' After the Z no charged line is left open and no withdrawal is left
                   ' unaccounted.
                   Assert.Equal(0, CInt(Ui.Scalar("select count(*) from Trazas2 where TZZ = 0 and TZCobrado = 'S'")))
                   Assert.Equal(0, CInt(Ui.Scalar("select count(*) from Retiradas where REContabilizada = 0")))
                   Assert.True(open > 0)

                   Steps.Click(Steps.Forms.NuevoMenu, "Cierre diario")
                   Dim period = Steps.Shown(Of Cierre)()
                   ' A new period opens with 0 tickets and shows the stored float of the Z just
                   ' made as the previous float.
                   Assert.Equal({"0", CStr(stored(3))}, {period.TextBoxtkemitidos.Text, period.TextBoxCambant.Text})
               End Sub)
    End Sub
End Class
