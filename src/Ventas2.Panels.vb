' Builds the sales form's product buttons and takes a sale through payment to the database. Each
' category button rebuilds FlowLayoutPanelBEBIDAS from the rows of miArrayimagenes whose category
' column matches, and every generated button shares the ButtonPanelbebidas_Click handler. The cash
' and card buttons set Pagotx (0 cash, 1 card) and show or hide the amount keypad, and both stop
' on an empty grid. The denomination handlers add to Entregado and show the change against
' TextBoxtotal. Buttonlimp_Click then writes each grid row to the trazas table under one ticket
' number, may print a receipt, shows the change and resets the grid and shared payment state.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

    Private Sub ButtonPanelCombinados_Click(sender As Object, e As EventArgs) Handles ButtonPanelCombinados.Click

        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Combinados"

        ' Category 3 is Combinados; the Dulce and Helados handlers below repeat this loop with 4
        ' and 5 and a narrower filter.
        LaCateg = 3 

        ' The upper bound is inclusive, so cuantasImagenes is the last index of miArrayimagenes,
        ' not a count.
        For Cuenta = 0 To cuantasImagenes
            ' VB evaluates And before Or, so a row qualifies when it is in category 3 with column
            ' 5 equal to "1", or when it is in category 1 with column 6 equal to "1".
            If miArrayimagenes(Cuenta, 4) = LaCateg And miArrayimagenes(Cuenta, 5) = "1" Or miArrayimagenes(Cuenta, 4) = 1 And miArrayimagenes(Cuenta, 6) = "1" Then
                Dim boton As Button
                boton = New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(Cuenta, 2)
                ' The button's Name holds the column-0 value and its TabIndex the column-3 value;
                ' apart from the caption, this is the only per-item data the button carries.
                boton.Name = miArrayimagenes(Cuenta, 0)
                boton.BackColor = Color.Transparent
                boton.Size = New Size(95, 95)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom
                ' These fields are overwritten on each match, so after the loop they hold the last
                ' matching item's values.
                elboton = miArrayimagenes(Cuenta, 0)
                elbotonCAT = miArrayimagenes(Cuenta, 4)
                boton.TabIndex = miArrayimagenes(Cuenta, 3)
                ' Every generated button, whatever its category, raises the same
                ' ButtonPanelbebidas_Click handler.
                AddHandler boton.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)
            End If
        Next

    End Sub

    Private Sub ButtonPanelDulce_Click(sender As Object, e As EventArgs) Handles ButtonPanelDulce.Click

        VaciarPanel(FlowLayoutPanelBEBIDAS)

        Labelpanel.Text = "Dulce"

        LaCateg = 4

        For Cuenta = 0 To cuantasImagenes
            ' Unlike Combinados, only the category and the column-5 flag are checked here.
            If miArrayimagenes(Cuenta, 4) = LaCateg And miArrayimagenes(Cuenta, 5) = "1" Then
                Dim boton As Button
                boton = New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(Cuenta, 2)
                boton.Name = miArrayimagenes(Cuenta, 0)
                boton.BackColor = Color.Transparent
                boton.Size = New Size(95, 95)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom
                elboton = miArrayimagenes(Cuenta, 0)
                elbotonCAT = miArrayimagenes(Cuenta, 4)
                boton.TabIndex = miArrayimagenes(Cuenta, 3)
                AddHandler boton.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)
            End If
        Next

    End Sub

    Private Sub ButtonPanelHelados_Click(sender As Object, e As EventArgs) Handles ButtonPanelHelados.Click

        VaciarPanel(FlowLayoutPanelBEBIDAS)

        Labelpanel.Text = "Helados"

        LaCateg = 5

        For Cuenta = 0 To cuantasImagenes
            ' Same filter as Dulce, with category 5.
            If miArrayimagenes(Cuenta, 4) = LaCateg And miArrayimagenes(Cuenta, 5) = "1" Then
                Dim boton As Button
                boton = New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(Cuenta, 2)
                boton.Name = miArrayimagenes(Cuenta, 0)
                boton.BackColor = Color.Transparent
                boton.Size = New Size(95, 95)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom
                elboton = miArrayimagenes(Cuenta, 0)
                elbotonCAT = miArrayimagenes(Cuenta, 4)
                boton.TabIndex = miArrayimagenes(Cuenta, 3)
                AddHandler boton.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)
            End If
        Next

    End Sub

    Private Sub Buttonefectivo_Click(sender As Object, e As EventArgs) Handles Buttonefectivo.Click

        ' Counts the grid's rows so an empty sale is refused before any payment state changes.
        Dim Contafilascobrarefec As Integer = 0

        For Each row As DataGridViewRow In DataGridViewventa.Rows
            Contafilascobrarefec += 1
        Next

        If Contafilascobrarefec = 0 Then
            MsgBox("No hay nada que cobrar", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Shows the numeric keypad and the delivered and change boxes that cash payment uses; the
        ' card handler hides the same controls.
        Buttond1.Visible = True
        Buttond2.Visible = True
        Buttond3.Visible = True
        Buttond4.Visible = True
        Buttond5.Visible = True
        Buttond6.Visible = True
        Buttond7.Visible = True
        Buttond8.Visible = True
        Buttond9.Visible = True
        Buttond0.Visible = True
        Buttondcoma.Visible = True
        TextBoxdev.Visible = True
        Labeldev.Visible = True
        TextBoxEntregado.Text = "0"
        TextBoxEntregado.Visible = True
        Buttonlimp.Visible = True

        ' 0 marks cash; Buttonlimp_Click stores this code in TZPago and maps it to the printed
        ' payment text.
        Pagotx = 0

    End Sub

    Private Sub Buttonliment_Click(sender As Object, e As EventArgs) 

        ' Resets the delivered amount both on screen and in Entregado, so the next denomination
        ' click starts from zero.
        TextBoxEntregado.Text = "0"
        TextBoxdev.Text = "0"
        Entregado = 0
    End Sub

    Private Sub Buttontarjeta_Click(sender As Object, e As EventArgs) Handles Buttontarjeta.Click

        Dim Contafilascobrarefec As Integer = 0

        For Each row As DataGridViewRow In DataGridViewventa.Rows
            Contafilascobrarefec += 1
        Next

        If Contafilascobrarefec = 0 Then
            MsgBox("No hay nada que cobrar", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' 1 marks card; TextBoxEntregado is forced to "0" below, so the change shown at the end of
        ' the sale equals minus the total.
        Pagotx = 1

        Buttonlimp.Visible = True
        TextBoxent.Visible = False
        TextBoxdev.Visible = False
        Labeldev.Visible = False
        Labelent.Visible = False
        TextBoxEntregado.Text = "0"
        TextBoxEntregado.Visible = False
        Buttond1.Visible = False
        Buttond2.Visible = False
        Buttond3.Visible = False
        Buttond4.Visible = False
        Buttond5.Visible = False
        Buttond6.Visible = False
        Buttond7.Visible = False
        Buttond8.Visible = False
        Buttond9.Visible = False
        Buttond0.Visible = False
        Buttondcoma.Visible = False
        TextBoxdev.Visible = False
        Labeldev.Visible = False

    End Sub

    Private Sub Buttonb5_Click(sender As Object, e As EventArgs) 

        ' Running total of notes handed over; for example, with a total of 7.30, two clicks here
        ' give Entregado 10 and a change of 2.70. These handlers write TextBoxent, while the final
        ' change in Buttonlimp_Click reads TextBoxEntregado.
        Entregado = Entregado + 5
        TextBoxent.Text = Entregado
        Dim Totadevo As Double = TextBoxtotal.Text
        TextBoxdev.Text = Format(Entregado - Totadevo, "0.00")

    End Sub

    Private Sub Buttonb10_Click(sender As Object, e As EventArgs) 

        Entregado = Entregado + 10
        TextBoxent.Text = Entregado
        Dim Totadev As Double = TextBoxtotal.Text
        TextBoxdev.Text = Format(Entregado - Totadev, "0.00")

    End Sub

    Private Sub Buttonb20_Click(sender As Object, e As EventArgs) 

        Entregado = Entregado + 20
        TextBoxent.Text = Entregado
        Dim TotalDEV As Double = TextBoxtotal.Text
        TextBoxdev.Text = Format(Entregado - TotalDEV, "0.00")

    End Sub

    Private Sub Buttonb50_Click(sender As Object, e As EventArgs) 

        Entregado = Entregado + 50
        TextBoxent.Text = Entregado
        Dim TOTADEV As Double = TextBoxtotal.Text
        TextBoxdev.Text = Format(Entregado - TOTADEV, "0.00")

    End Sub

    Private Sub Buttonlimp_Click(sender As Object, e As EventArgs)

        Dim codmayor As String
        ' The highest ticket number already stored, used only when no grid row carries a ticket
        ' yet.
        codmayor = "select max(TZTicket) as TZTicket from trazas "
        Dim CommandAengadir As New SqlCommand(codmayor, ConexionCalrirel)
        Dim DataAgridAengadir As New SqlDataAdapter(CommandAengadir)
        Dim Datasetempleadosmayor As New DataTable
        CommandAengadir.CommandTimeout = 100

        Try
            ' If this read fails, the sale stops before any row is written and the grid is left as
            ' it was.
            DataAgridAengadir.Fill(Datasetempleadosmayor)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        Dim tikmayor As Integer = 0

        ' Takes the Ticket of the last row that has a non-zero one, so a sale whose lines were
        ' saved earlier keeps that ticket.
        For Each row As DataGridViewRow In DataGridViewventa.Rows

            If row.Cells("Ticket").Value <> 0 Then
                tikmayor = row.Cells("Ticket").Value
            End If

        Next

        If tikmayor = 0 Then
            ' A new sale gets the highest stored number plus one; for example, 41 becomes 42.
            Tickettx = Convert.ToString(Datasetempleadosmayor.Rows(0).Item("TZTicket"))  'Cogemos el codigo mayor y le sumamos uno
            Tickettx = Tickettx + 1
        Else
            Tickettx = tikmayor
        End If

        HayComidab = 0

        cuantosvasos = 0
        cuantosvasos = 0

        For Each row As DataGridViewRow In DataGridViewventa.Rows

            Dim cantImp = "  1"
            Dim CantidadP = row.Cells("producto").Value
            ' Pads the product name to a fixed column: the trimmed length sets the count, and the
            ' loop appends lp + 1 spaces, so "Cafe" gets 17. A name of 21 or more characters gets
            ' none, because the loop then never runs.
            Dim lp As Integer = Len(Trim(row.Cells("Producto").Value))
            lp = 20 - lp
            For nuevub As Integer = 0 To lp
                CantidadP = CantidadP & " "
            Next nuevub
            Dim cantPrecio = row.Cells("precio").Value
            Dim l As Integer = Len(row.Cells("precio").Value)
            ' Left-pads the price with 5 - length spaces; for example, "1.5" gets 2 spaces and
            ' becomes "  1.5".
            l = 4 - l
            For nuev As Integer = 0 To l
                cantPrecio = " " & cantPrecio
            Next nuev
            Dim Cantotal = Format(row.Cells("total").Value, "0.00")
            Dim s As Integer = Len(Format(row.Cells("total").Value, "0.00"))
            ' Left-pads the two-decimal total with 9 - length spaces; for example, "12.50" gets 4
            ' and fills 9 characters.
            s = 8 - s
            For news As Integer = 0 To s
                Cantotal = " " & Cantotal
            Next news

            imptotal = imptotal + Cantotal 'total del ticket

            ' Receipt line: fixed quantity text, padded name, price and line total. It is rebuilt
            ' for each row.
            implinea = cantImp & CantidadP & cantPrecio & Cantotal

            CantidadP = ""

            Dim Cant = row.Cells("cant").Value
            Dim Catidpr = row.Cells("idproducto").Value
            Dim Catpre = row.Cells("precio").Value

            ' The dot is replaced by a comma before the conversion to Decimal, which parses with
            ' the current culture's decimal separator.
            Dim NewPre As Decimal = Replace(Catpre, ".", ",")

reinTentaNuevoAgreg:

            ' A Ticket of 0 means the line has never been stored, so it is inserted; otherwise its
            ' existing trazas row is updated.
            If row.Cells("Ticket").Value = 0 Then  'AQUI ENTRA SI ES LA PRIMERA VEZ QUE SE COBRA EL TICKET

                Dim Command As New SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,TZCobrado)
                            output inserted.TZID values (@fecha,@idtra,@cant,@idpr,@param1,@ticket,@pago,'S')", ConexionCalrirel)
                Dim DataAgrid As New SqlDataAdapter(Command)
                Dim Datasetempleados As New DataTable
                Command.CommandTimeout = 100

                Try
                    Command.Parameters.AddWithValue("@fecha", CStr(Date.Now))
                    Command.Parameters.AddWithValue("@idtra", Convert.ToString(accidtra))
                    Command.Parameters.AddWithValue("@cant", Convert.ToString(Cant))
                    Command.Parameters.AddWithValue("@idpr", Convert.ToString(Catidpr))
                    Command.Parameters.AddWithValue("@param1", NewPre)
                    Command.Parameters.AddWithValue("@ticket", Convert.ToString(Tickettx))
                    Command.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                    ' Fill runs the statement; the insert returns the new TZID, the update returns no rows.
                    DataAgrid.Fill(Datasetempleados)
                    ' The returned TZID and the ticket are written back into the row; the update
                    ' branch later uses TZID to find this trazas row.
                    row.Cells("TZID").Value = Datasetempleados.Rows(0).Item("TZID")
                    row.Cells("Ticket").Value = Tickettx
                Catch ex As Exception
                    Dim returnValuenuevoverificacion As MsgBoxResult = MsgBox("No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet", MsgBoxStyle.YesNo)

                    ' Yes jumps back and retries this same row's insert. No moves on to the next
                    ' row with this row's Ticket still 0.
                    If returnValuenuevoverificacion = vbYes Then
                        GoTo reinTentaNuevoAgreg
                    End If

                End Try

            Else            'AQUI ENTRA SI YA HABIA UNA VEZ UNA LINEA Y ES UNA MODIFICACIÓN

                Dim laTrazaid = row.Cells("TZID").Value

                ' Marks an already stored line as charged and records who charged it, when, how it
                ' was paid and its current quantity.
                Dim CommandAengadir2 As New SqlCommand("update trazas set TZCantidad = @cant,TZPago = @pago,TZIDTrabajadorCobro = @idtra,
                            TZFechaCobro = @fecha,TZCobrado = 'S'
                            where tzid = @tzid", ConexionCalrirel)
                CommandAengadir2.Parameters.AddWithValue("@cant", Convert.ToString(Cant))
                CommandAengadir2.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                CommandAengadir2.Parameters.AddWithValue("@idtra", Convert.ToString(accidtra))
                CommandAengadir2.Parameters.AddWithValue("@fecha", CStr(Date.Now))
                CommandAengadir2.Parameters.AddWithValue("@tzid", Convert.ToString(laTrazaid))
                Dim DataAgridAengadir2 As New SqlDataAdapter(CommandAengadir2)
                Dim Datasetempleadosx As New DataTable
                CommandAengadir2.CommandTimeout = 100

                Try
                    DataAgridAengadir2.Fill(Datasetempleadosx)
                Catch ex As Exception
                    MsgBox("No se ha podido actualizar el ticket", MsgBoxStyle.Critical)
                    ' Leaves the sub with later rows not processed and the form not reset, so the
                    ' grid still shows the sale.
                    Exit Sub
                End Try

            End If

            Catidpr = ""
            Cant = 0
            Catpre = 0
            imptotal = 0

        Next row

        imptotal = 0

        ' A receipt is printed only when ticket printing is on and the second checkbox is off.
        If CheckBoximptk.Checked = True And CheckBoxunoportk.Checked = False Then 'Cliente quiere ticket

            ' Pagotx is compared with text codes; Buttonefectivo_Click and Buttontarjeta_Click set
            ' only 0 and 1, so "2" has no setter in these handlers.
            If Pagotx = "0" Then   'Variable cobrado en texto   0 = efectivo     1 = tarjeta     2 = invitacion
                cobradoTexo = "Cobrado en efectivo"
            ElseIf Pagotx = "1" Then
                cobradoTexo = "Cobrado con tarjeta"
            ElseIf Pagotx = "2" Then
                cobradoTexo = "Invitación"
            End If

            Dim Prtipresc As New PrintDocument 'para imprimir sin foodtruck
            AddHandler Prtipresc.PrintPage, AddressOf Printsincomida_PrintPage

            ' Print raises PrintPage through Printsincomida_PrintPage before the reset below
            ' clears the grid.
            Prtipresc.Print()

            cuantosvasos = 0

        End If

        Dim Totali As Double = TextBoxtotal.Text
        ' The change comes from the delivered text box minus the total; for example, 20 delivered
        ' on 12.50 shows 7.50.
        TextBoxdev.Text = Format((TextBoxEntregado.Text.Trim - Totali), "0.00")

        MsgBox("Entregando: " & TextBoxEntregado.Text.Trim & vbLf & "Cambio: " & TextBoxdev.Text)

        Buttond1.Visible = False
        Buttond2.Visible = False
        Buttond3.Visible = False
        Buttond4.Visible = False
        Buttond5.Visible = False
        Buttond6.Visible = False
        Buttond7.Visible = False
        Buttond8.Visible = False
        Buttond9.Visible = False
        Buttond0.Visible = False
        Buttondcoma.Visible = False
        TextBoxdev.Visible = False
        Labeldev.Visible = False

        TextBoxent.Text = "0"
        TextBoxdev.Text = "0"
        TextBoxtotal.Text = "0"
        ' Clearing the grid and zeroing the totals and Entregado readies the form for the next
        ' sale; the keypad stays hidden until a payment button is pressed again.
        DataGridViewventa.Rows.Clear() 
        Entregado = 0
        cobradoTexo = "Pendiente de cobro"
        Buttonlimp.Visible = False
        TextBoxEntregado.Text = "0"
        TextBoxEntregado.Visible = False

    End Sub

End Class
