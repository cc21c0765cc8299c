' Records a drink or product order as an invitation and runs a stock-exit menu and a cash
' withdrawal entry, all from one sales form. The invitation handler asks who authorised it, works
' out one ticket number for the whole order, then goes through the grid rows. Rows with no ticket
' yet are inserted into trazas and rows that already have one are updated. It prints either one
' ticket per line or one summary ticket, then clears the grid and form totals. All the handlers
' share form-level fields such as ConexionCalrirel, accidtra, Tickettx, Pagotx, implinea, imptotal
' and cobradoTexo.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

#Region "PagoCobro"

    ''' <summary>
    ''' Records every row of DataGridViewventa as an invitation. CheckBoxunoportk chooses the
    ''' branch: with it checked, each row becomes a one-unit line and prints on its own ticket;
    ''' otherwise the grid quantity is stored and one summary ticket prints if CheckBoximptk is
    ''' checked. Both branches find the ticket number first, then go through the rows, and only then
    ''' reset the form.
    ''' </summary>
    Private Sub ButtonFact_Click(sender As Object, e As EventArgs) Handles ButtonFact.Click

        Dim reso As String
        ' The authoriser's name goes into the tzinvita column of every insert and update below. If
        ' it is empty, or the box is cancelled, nothing is written.
        reso = InputBox("Introduce quien autoriza la invitación", "")
        ' Pagotx is set before the name is checked, so the field stays at 2 even when the method
        ' returns without saving.
        Pagotx = 2
        If reso = "" Then
            MsgBox("Hay que poner quien autoriza la invitacion", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
        Else

            If CheckBoxunoportk.Checked = True Then


                ' ----------------------- Buscar el ultimo numero de ticket ------------------------------------

                Dim Comandoo As New SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionCalrirel)
                ' max(TZTicket) gives one row even when trazas is empty; the value is DBNull in
                ' that case, and the code below handles that.
                Dim AdaptadorSQLL As New SqlDataAdapter(Comandoo)
                Dim CuadroDatoss As New DataTable()

                ' CommandTimeout is in seconds, so a slow query gets 100 seconds before the catch
                ' shows the message and exits.
                Comandoo.CommandTimeout = 100

                Try
                    AdaptadorSQLL.Fill(CuadroDatoss)
                Catch ex As Exception
                    MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try
                Dim TZTMANUAL As Integer
                TZTMANUAL = 0

                ' If the order already holds rows saved under a ticket, that number is reused.
                ' When several rows differ, the last non-zero value wins: with tickets 0, 57, 0
                ' the order stays on ticket 57.
                For Each row As DataGridViewRow In DataGridViewventa.Rows
                    If row.Cells("Ticket").Value <> 0 Then
                        TZTMANUAL = row.Cells("Ticket").Value
                    End If
                Next

                If TZTMANUAL = 0 Then

                    ' An empty table (DBNull) or a max of 0 starts numbering at 1; otherwise it is
                    ' max plus one, so a max of 120 gives ticket 121.
                    If IsDBNull(CuadroDatoss.Rows(0)("TZTicket")) OrElse CuadroDatoss.Rows(0)("TZTicket") = 0 Then
                        Tickettx = 1
                    Else
                        Tickettx = Convert.ToString(CuadroDatoss.Rows(0)("TZTicket"))
                        Tickettx = Tickettx + 1
                    End If
                Else
                    Tickettx = TZTMANUAL

                End If


                ' Every row gets the same Tickettx, so a multi-line invitation shares one ticket
                ' number even though each line prints separately.
                For Each row As DataGridViewRow In DataGridViewventa.Rows

                    ' *********************** creamos la linea de impresion
                    Dim impunidad, implalimento, impprecio, impimporte

                    impunidad = "  1"
                    implalimento = row.Cells("producto").Value
                    Dim espaciosNombre As Integer
                    espaciosNombre = Len(Trim(row.Cells("Producto").Value))
                    ' The product name is padded towards a fixed column. The loop runs
                    ' espaciosNombre + 1 times: "Cafe" (4 characters) gives 16, so 17 spaces are
                    ' added. A name over 20 characters gives a negative count, the loop does not
                    ' run, and the name is not cut.
                    espaciosNombre = 20 - espaciosNombre
                    Dim xp As Integer
                    For xp = 0 To espaciosNombre
                        implalimento = implalimento & " "
                    Next

                    impprecio = row.Cells("precio").Value
                    Dim espaciosPrecio As Integer
                    espaciosPrecio = Len(row.Cells("precio").Value)
                    ' The price is padded on the left the same way: "1.5" has length 3, so 4 - 3 =
                    ' 1 and the loop adds 2 spaces.
                    espaciosPrecio = 4 - espaciosPrecio
                    Dim xp2 As Integer
                    For xp2 = 0 To espaciosPrecio
                        impprecio = " " & impprecio

                    Next

                    impimporte = Format(row.Cells("total").Value, "0.00")
                    Dim espaciosTotal As Integer
                    espaciosTotal = Len(Format(row.Cells("total").Value, "0.00"))
                    ' The total is formatted with two decimals before it is measured; a
                    ' 4-character result such as "2.50" gets 8 - 4 + 1 = 5 leading spaces.
                    espaciosTotal = 8 - espaciosTotal
                    Dim xp3 As Integer
                    For xp3 = 0 To espaciosTotal
                        impimporte = " " & impimporte
                    Next
                    imptotal = imptotal + impimporte
                    ' implinea is built before the database work and before Print(), so the print
                    ' handler runs while the form fields hold this row's values.
                    implinea = impunidad & implalimento & impprecio & impimporte

                    ' ------------------------- registramos el pago en base de datos de todo--------- ----

                    implalimento = ""
                    Dim catnume, precionume, idprodu

                    catnume = row.Cells("cant").Value
                    idprodu = row.Cells("idproducto").Value
                    precionume = row.Cells("precio").Value

                    Dim NUMPRECIO As Decimal
                    ' The price text has '.' replaced by ',' before the implicit Decimal
                    ' conversion, so "1.50" becomes "1,50". That reads as 1.5 only under a culture
                    ' that uses a comma as the decimal separator.
                    NUMPRECIO = Replace(precionume, ".", ",")


' The label comes before the SqlCommand is created, so each retry builds a new command with a
' fresh parameter set instead of adding the same parameters twice.
REPETIRLOTICKET:
                    ' A Ticket of 0 marks a row not yet saved; a non-zero Ticket means a trazas
                    ' row already exists and only needs updating by TZID.
                    If row.Cells("Ticket").Value = 0 Then


                        Dim ComandoTz1 As New SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,tzinvita)
                    output inserted.TZID values (@fecha,@trabajador,1,@producto,@param1,@ticket,@pago,@invita)", ConexionCalrirel)
                        Dim AdaptadorSQL3 As New SqlDataAdapter(ComandoTz1)
                        Dim CuadroDatos3 As New DataTable()

                        ComandoTz1.CommandTimeout = 100

                        Try

                            ComandoTz1.Parameters.AddWithValue("@param1", NUMPRECIO)
                            ComandoTz1.Parameters.AddWithValue("@fecha", Date.Now)
                            ComandoTz1.Parameters.AddWithValue("@trabajador", accidtra)
                            ComandoTz1.Parameters.AddWithValue("@producto", idprodu)
                            ComandoTz1.Parameters.AddWithValue("@ticket", Tickettx)
                            ComandoTz1.Parameters.AddWithValue("@pago", Pagotx)
                            ComandoTz1.Parameters.AddWithValue("@invita", reso)
                            ' Fill runs the insert, and the OUTPUT clause returns the new TZID as
                            ' a one-row table read just below.
                            AdaptadorSQL3.Fill(CuadroDatos3)
                        Catch ex As Exception
                            Dim respuesta As String
                            Dim menu As MsgBoxResult

                            respuesta = "No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"
                            ' Yes repeats the insert for this row. No skips to SIGUIENTE3 without
                            ' storing TZID or Ticket in the row, and the ticket still prints.
                            menu = MsgBox(respuesta, vbYesNo)
                            If menu = vbYes Then

                                GoTo REPETIRLOTICKET
                            Else

                                GoTo SIGUIENTE3
                            End If

                        End Try
                        ' Storing the new TZID and ticket number in the grid lets a later pass
                        ' over the same row take the update path instead of inserting a duplicate.
                        row.Cells("TZID").Value = CuadroDatos3.Rows(0)("TZID")
                        row.Cells("Ticket").Value = Tickettx

                    Else
                        'si ya tiene producto hay que actualizar

                        Dim idventa As Object = row.Cells("TZID").Value

                        ' Marks an existing line as settled: it sets the payment type, the
                        ' collecting worker, the collection time and TZCobrado 'S', and forces
                        ' quantity 1 to match the one-unit-per-ticket layout.
                        Dim ComandoTz12 As New SqlCommand("update trazas set TZPago = @pago,TZIDTrabajadorCobro = @trabajador,
                            TZFechaCobro = @fecha,TZCobrado = 'S', tzinvita = @invita,tzcantidad = 1
                            where tzid = @idventa", ConexionCalrirel)
                        Dim AdaptadorSQL12 As New SqlDataAdapter(ComandoTz12)
                        Dim CuadroDatos12 As New DataTable()

                        ComandoTz12.CommandTimeout = 100
                        ComandoTz12.Parameters.AddWithValue("@pago", Pagotx)
                        ComandoTz12.Parameters.AddWithValue("@trabajador", accidtra)
                        ComandoTz12.Parameters.AddWithValue("@fecha", Date.Now)
                        ComandoTz12.Parameters.AddWithValue("@invita", reso)
                        ComandoTz12.Parameters.AddWithValue("@idventa", idventa)
                        Try
                            AdaptadorSQL12.Fill(CuadroDatos12)
                        Catch ex As Exception

                            MsgBox("No se ha podido actualizar el ticket", MsgBoxStyle.Critical)
                            ' Leaving here stops the loop before the grid and form totals are
                            ' cleared, so rows not yet handled stay on screen.
                            Exit Sub
                        End Try


SIGUIENTE3:
                    End If


                    ' Per-row values are cleared after each row, so imptotal only ever holds the
                    ' current row's amount.
                    idprodu = ""
                    catnume = 0
                    precionume = 0
                    imptotal = 0

                    ' Pagotx is set to 2 at the start, so this picks the invitation text for the
                    ' printed ticket.
                    Select Case Pagotx
                        Case "0"
                            cobradoTexo = "Cobrado en efectivo"
                        Case "1"
                            cobradoTexo = "Cobrado con tarjeta"
                        Case "2"
                            cobradoTexo = "Invitación"

                    End Select

                    Dim printerdoc As New PrintDocument
                    AddHandler printerdoc.PrintPage, AddressOf imprimirCobradoUnoPorTicket_PrintPage
                    ' A new PrintDocument is created and printed for each row, giving one printed
                    ' ticket per grid line.
                    printerdoc.Print()

                Next


            Else

                ' ----------------------- Buscar el ultimo numero de ticket ------------------------------------

                Dim Comandoo As New SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionCalrirel)
                Dim AdaptadorSQLL As New SqlDataAdapter(Comandoo)
                Dim CuadroDatoss As New DataTable()

                Comandoo.CommandTimeout = 100

                Try
                    AdaptadorSQLL.Fill(CuadroDatoss)
                Catch ex As Exception
                    MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try
                Dim TZTMANUAL As Integer
                TZTMANUAL = 0

                For Each row As DataGridViewRow In DataGridViewventa.Rows
                    If row.Cells("Ticket").Value <> 0 Then
                        TZTMANUAL = row.Cells("Ticket").Value
                    End If
                Next

                If TZTMANUAL = 0 Then


                    ' Convert.ToString turns a DBNull max into an empty string, which is mapped to
                    ' "0" so numbering starts at 1, as in the other branch.
                    Tickettx = Convert.ToString(CuadroDatoss.Rows(0)("TZTicket"))
                    If Tickettx = "" Then Tickettx = "0"
                    Tickettx = Tickettx + 1
                Else
                    Tickettx = TZTMANUAL

                End If


                ' This loop builds and saves rows exactly like the one-per-ticket branch but
                ' prints nothing inside it; the only difference in storage is the quantity taken
                ' from the grid.
                For Each row As DataGridViewRow In DataGridViewventa.Rows

                    ' *********************** creamos la linea de impresion
                    Dim impunidad, implalimento, impprecio, impimporte

                    impunidad = "  1"
                    implalimento = row.Cells("producto").Value
                    Dim espaciosNombre As Integer
                    espaciosNombre = Len(Trim(row.Cells("Producto").Value))
                    espaciosNombre = 20 - espaciosNombre
                    Dim xp As Integer
                    For xp = 0 To espaciosNombre
                        implalimento = implalimento & " "
                    Next

                    impprecio = row.Cells("precio").Value
                    Dim espaciosPrecio As Integer
                    espaciosPrecio = Len(row.Cells("precio").Value)
                    espaciosPrecio = 4 - espaciosPrecio
                    Dim xp2 As Integer
                    For xp2 = 0 To espaciosPrecio
                        impprecio = " " & impprecio

                    Next

                    impimporte = Format(row.Cells("total").Value, "0.00")
                    Dim espaciosTotal As Integer
                    espaciosTotal = Len(Format(row.Cells("total").Value, "0.00"))
                    espaciosTotal = 8 - espaciosTotal
                    Dim xp3 As Integer
                    For xp3 = 0 To espaciosTotal
                        impimporte = " " & impimporte
                    Next
                    imptotal = imptotal + impimporte
                    implinea = impunidad & implalimento & impprecio & impimporte

                    ' ------------------------- registramos el pago en base de datos de todo--------- ----

                    implalimento = ""
                    Dim catnume, precionume, idprodu

                    catnume = row.Cells("cant").Value
                    idprodu = row.Cells("idproducto").Value
                    precionume = row.Cells("precio").Value

                    Dim NUMPRECIO As Decimal
                    NUMPRECIO = Replace(precionume, ".", ",")


REPETIRLOTICKET2:
                    If row.Cells("Ticket").Value = 0 Then

                        ' Summary mode stores the grid quantity and who authorised the invitation.
                        Dim ComandoTz1 As New SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,tzinvita)
                            output inserted.TZID values (@fecha,@trabajador,@cantidad,@producto,@param1,@ticket,@pago,@invita)", ConexionCalrirel)
                        Dim AdaptadorSQL3 As New SqlDataAdapter(ComandoTz1)
                        Dim CuadroDatos3 As New DataTable()

                        ComandoTz1.CommandTimeout = 100

                        Try

                            ComandoTz1.Parameters.AddWithValue("@param1", NUMPRECIO)
                            ComandoTz1.Parameters.AddWithValue("@fecha", Date.Now)
                            ComandoTz1.Parameters.AddWithValue("@trabajador", accidtra)
                            ComandoTz1.Parameters.AddWithValue("@cantidad", catnume)
                            ComandoTz1.Parameters.AddWithValue("@producto", idprodu)
                            ComandoTz1.Parameters.AddWithValue("@ticket", Tickettx)
                            ComandoTz1.Parameters.AddWithValue("@pago", Pagotx)
                            ComandoTz1.Parameters.AddWithValue("@invita", reso)
                            AdaptadorSQL3.Fill(CuadroDatos3)
                        Catch ex As Exception
                            Dim respuesta As String
                            Dim menu As MsgBoxResult

                            respuesta = "No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"
                            menu = MsgBox(respuesta, vbYesNo)
                            ' Yes rebuilds and repeats the insert; No jumps to SIGUIENTE4 and
                            ' leaves the row with Ticket 0.
                            If menu = vbYes Then

                                GoTo REPETIRLOTICKET2
                            Else

                                GoTo SIGUIENTE4
                            End If

                        End Try
                        ' The returned TZID and the ticket number are written back to the row, as
                        ' in the other branch.
                        row.Cells("TZID").Value = CuadroDatos3.Rows(0)("TZID")
                        row.Cells("Ticket").Value = Tickettx

                    Else
                        'si ya tiene producto hay que actualizar

                        Dim idventa As Object = row.Cells("TZID").Value

                        ' The update writes who authorised it and takes the quantity from the
                        ' grid.
                        Dim ComandoTz12 As New SqlCommand("update trazas set TZCantidad = @cantidad,TZPago = @pago,TZIDTrabajadorCobro = @trabajador,
                            TZFechaCobro = @fecha,TZCobrado = 'S', tzinvita = @invita
                            where tzid = @idventa", ConexionCalrirel)
                        Dim AdaptadorSQL12 As New SqlDataAdapter(ComandoTz12)
                        Dim CuadroDatos12 As New DataTable()

                        ComandoTz12.CommandTimeout = 100
                        ComandoTz12.Parameters.AddWithValue("@cantidad", catnume)
                        ComandoTz12.Parameters.AddWithValue("@invita", reso)
                        ComandoTz12.Parameters.AddWithValue("@pago", Pagotx)
                        ComandoTz12.Parameters.AddWithValue("@trabajador", accidtra)
                        ComandoTz12.Parameters.AddWithValue("@fecha", Date.Now)
                        ComandoTz12.Parameters.AddWithValue("@idventa", idventa)
                        Try
                            AdaptadorSQL12.Fill(CuadroDatos12)
                        Catch ex As Exception

                            MsgBox("No se ha podido actualizar el ticket", MsgBoxStyle.Critical)
                            ' A failed update ends the method before the reset below, so the grid
                            ' stays loaded.
                            Exit Sub
                        End Try


SIGUIENTE4:
                    End If


                    idprodu = ""
                    catnume = 0
                    precionume = 0
                    imptotal = 0

                Next


                ' The summary ticket prints once for the whole order, after every row has been
                ' saved or skipped, and only when CheckBoximptk is checked.
                If CheckBoximptk.Checked = True Then

                    Select Case Pagotx
                        Case "0"
                            cobradoTexo = "Cobrado en efectivo"
                        Case "1"
                            cobradoTexo = "Cobrado con tarjeta"
                        Case "2"
                            cobradoTexo = "Invitación"

                    End Select

                    Dim printerdoc As New PrintDocument
                    AddHandler printerdoc.PrintPage, AddressOf Imprimirsincobrartodo_PrintPage
                    printerdoc.Print()

                End If


            End If
            ' The reset runs only after both branches finish without an early exit. It hides the
            ' cash-entry controls and sets the amount boxes back to "0".
            Buttonlimp.Visible = False

            TextBoxent.Visible = False
            TextBoxdev.Visible = False
            Labeldev.Visible = False
            Labelent.Visible = False

            TextBoxent.Text = "0"
            TextBoxdev.Text = "0"
            TextBoxtotal.Text = "0"

            ' Clearing the grid drops the TZID and Ticket values written during the loop, so the
            ' next order starts with an empty grid.
            DataGridViewventa.Rows.Clear()
            Entregado = 0
            ' cobradoTexo goes back to its default text so the next sale does not carry the
            ' invitation label.
            cobradoTexo = "Pendiente de cobro"
        End If

    End Sub


    ''' <summary>
    ''' Fills the product panel with one button per catalogue entry in category 8, using the
    ''' in-memory array miArrayimagenes instead of querying the database.
    ''' </summary>
    Private Sub ButtonSalidaP_Click(sender As Object, e As EventArgs) Handles ButtonSalidaP.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Salida almacen"

        LaCateg = 8

        ' The upper bound is inclusive, so cuantasImagenes must be the last valid index of the
        ' array, not its count.
        For i = 0 To cuantasImagenes

            ' An entry is shown only when column 4 equals the category and column 5 is "1". The
            ' button takes its text from column 2, its name from column 0 and its tab order from
            ' column 3.
            If miArrayimagenes(i, 4) = LaCateg And miArrayimagenes(i, 5) = "1" Then
                Dim DI As New Button
                DI.TextAlign = ContentAlignment.MiddleCenter
                DI.Font = New Font("Comic Sans MS", 10)
                DI.ForeColor = Color.Black
                DI.Text = miArrayimagenes(i, 2)
                DI.Name = miArrayimagenes(i, 0)
                DI.BackColor = Color.Transparent
                DI.Size = New Size(95, 95)
                DI.FlatStyle = FlatStyle.Standard
                DI.BackgroundImageLayout = ImageLayout.Zoom
                ' elboton and elbotonCAT are overwritten on each match, so after the loop they
                ' hold the values of the last button created.
                elboton = miArrayimagenes(i, 0)
                elbotonCAT = miArrayimagenes(i, 4)
                DI.TabIndex = miArrayimagenes(i, 3)

                ' Every button shares ButtonPanelbebidas_Click, so that handler must tell products
                ' apart from the sender, for example by the Name set from column 0.
                AddHandler DI.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(DI)

            End If
        Next

    End Sub
#End Region


    ''' <summary>
    ''' Records a cash withdrawal or payment in Retiradas: it asks for an amount and a description,
    ''' then inserts them with the current time and the worker id in accidtra.
    ''' </summary>
    Private Sub ButtonRetirada_Click(sender As Object, e As EventArgs)

        Dim elpago As Double = 0
        Try
            ' '.' is replaced by ',' before converting to Double, so "12.5" is read as 12.5 under
            ' a comma-decimal culture. Text that does not convert, including an empty or cancelled
            ' input, throws, is ignored, and leaves elpago at 0.
            elpago = Replace(InputBox("¿Que cantidad se va a retirar o pagar?", ""), ".", ",")
        Catch ex As Exception

        End Try

        ' A zero amount, whether typed or left by a failed conversion, stops the method before
        ' anything is written.
        If elpago = 0 Then
            MsgBox("Escribe la candidad", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim reso As String
        ' An empty answer or a cancelled box stops the method, so every saved withdrawal has a
        ' description in RENombre.
        reso = InputBox("¿Quien va a hacer la retirirada o que vas a pagar?", "")

        If reso = "" Then
            MsgBox("Escribe quien los retira", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim pagodeci As Decimal
        ' The Double is turned back into text with '.' replaced by ',' and then converted to
        ' Decimal, so the value stored is the amount entered.
        pagodeci = Replace(elpago, ".", ",")
        '--------------------- Codigo para que grabe la retirada  ini --------------------------
        Dim ComandoiR As New SqlCommand("insert into Retiradas ([RECantidad],[RENombre],[REFecha],REUsuario ) 
        values (@param1,@nombre, @fecha, @usuario )", ConexionCalrirel)
        Dim AdaptadorSQLR As New SqlDataAdapter(ComandoiR)
        Dim CuadroDatosr As New DataTable()

        ComandoiR.CommandTimeout = 100
        ComandoiR.Parameters.AddWithValue("@param1", pagodeci)
        ComandoiR.Parameters.AddWithValue("@nombre", reso)
        ComandoiR.Parameters.AddWithValue("@fecha", Date.Now)
        ComandoiR.Parameters.AddWithValue("@usuario", accidtra)
        Try
            ' Fill runs the insert; it has no OUTPUT clause, so the table stays empty and only the
            ' exception matters.
            AdaptadorSQLR.Fill(CuadroDatosr)
        Catch ex As Exception

            ' A failed insert shows this message and exits, so the success message below appears
            ' only after the row is written.
            MsgBox("No se ha podido añadir la retirada o pago", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default

            Exit Sub
        End Try


        '--------------------- Codigo para que grabe la retirada  fin --------------------------

        MsgBox("Retirada o pago añadido con exito")

    End Sub

End Class
