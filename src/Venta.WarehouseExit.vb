' Handles the sales form's cash withdrawals, worker selection and warehouse-exit slips, all
' through SQL commands on the shared connection ConexionCalrirel. Clicking a worker button built
' by ButtonPaneltraClick stores that worker's ID in accidtra, and the withdrawal insert and the
' exit-slip inserts and updates record whichever worker was picked last. ButtonImpSalida_Click
' puts every grid line under one ticket in Tickettx, saves or updates each line as a trazas row,
' prints the lines through PrintSalidaAlmacen_PrintPage and then empties the grid.
' PrintValeVaso_PrintPage draws a fixed cup-deposit voucher that carries Tickettx and cobradoTexo.
Imports System.Data.SqlClient

Partial Public Class Venta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records a cash withdrawal or payment in Retiradas after asking for the amount and for who
    ''' takes it, stopping with a message if either answer is missing.
    ''' </summary>
    Private Sub ButtonRetirada_Click(sender As Object, e As EventArgs) Handles ButtonRetirada.Click

        Dim cantidad As Double = 0
        Dim person As String
        Dim canttotal As Decimal

        Try
            ' The dot is turned into a comma before the text is converted to Double. Text that
            ' fails to convert is swallowed by the empty Catch, so cantidad stays 0 and the check
            ' below rejects it the same way as an empty answer or a real zero.
            cantidad = Replace(InputBox("¿Que cantidad se va a retirar o pagar?"), ".", ",")
        Catch ex As Exception

        End Try

        If cantidad = 0 Then
            MsgBox("Escribe la candidad", MsgBoxStyle.Critical, Title:=Nothing)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        person = InputBox("¿Quien va a hacer la retirirada o que vas a pagar?")

        If person = "" Then
            MsgBox("Escribe quien los retira", MsgBoxStyle.Critical, Title:=Nothing)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The Double goes back through text, with the same dot-to-comma swap, to get the Decimal
        ' that is stored.
        canttotal = Replace(cantidad, ".", ",")

        ' The timestamp is written into the SQL as text from Date.Now, while the amount, the name
        ' and the selected worker's ID (accidtra) go in as parameters.
        Dim CMD As New SqlClient.SqlCommand("insert into Retiradas ([RECantidad],[RENombre],[REFecha],REUsuario ) 
        values (@param1,@param2, '" & Date.Now & "', @param3 )", ConexionCalrirel)

        Dim DA As New SqlClient.SqlDataAdapter(CMD)
        Dim dt As New DataTable
        CMD.CommandTimeout = 100
        CMD.Parameters.AddWithValue("@param1", canttotal)
        CMD.Parameters.AddWithValue("@param2", person)
        CMD.Parameters.AddWithValue("@param3", Convert.ToString(accidtra))

        Try
            ' Fill is used only to run the insert; dt stays empty.
            DA.Fill(dt)
        Catch ex As Exception
            MsgBox("No se ha podido añadir la retirada o pago", MsgBoxStyle.Critical, Title:=Nothing)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        MsgBox("Retirada o pago añadido con exito", MsgBoxStyle.OkOnly, Title:=Nothing)

    End Sub

    Private Sub ButtonPaneltraClick(sendert As Object, e As EventArgs) Handles ButtonPaneltra.Click

        ' Clearing first keeps repeated clicks from stacking a second set of worker buttons in the
        ' panel.
        FlowLayouttrabajadores.Controls.Clear()

        ' Lists only workers whose visible column is 0, sorted by name, so the buttons appear
        ' alphabetically.
        Dim CMD As New SqlClient.SqlCommand("select Trabajador,IDTrabajador from Trabajadores where visible = 0
         order by Trabajador", ConexionCalrirel)

        Dim DA As New SqlClient.SqlDataAdapter(CMD)
        Dim dt As New DataTable
        CMD.CommandTimeout = 100
        Try
            DA.Fill(dt)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los trabajadores disponibles", MsgBoxStyle.Critical, Title:=Nothing)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        'aqui cargamos los botones de los trabajadores
        For i = 0 To dt.Rows.Count - 1

            Dim BOTON As New Button
            BOTON.TextAlign = ContentAlignment.MiddleCenter
            BOTON.Font = New Font("Segoe UI", 18)
            BOTON.ForeColor = Color.Black
            BOTON.Text = Convert.ToString(dt.Rows(i)("Trabajador"))
            ' The button's Name carries the worker ID, and ButtonPaneltra_Click reads it back from
            ' there.
            BOTON.Name = Convert.ToString(dt.Rows(i)("IDTrabajador"))
            BOTON.BackColor = Color.Transparent
            BOTON.Size = New Size(120, 45)
            BOTON.FlatStyle = FlatStyle.Standard
            BOTON.BackgroundImageLayout = ImageLayout.Zoom
            ' Overwritten on each pass, so after the loop elboton holds the ID of the last worker
            ' listed, and it is left unchanged when no rows come back.
            elboton = Convert.ToString(dt.Rows(i)("IDTrabajador"))
            AddHandler BOTON.Click, AddressOf ButtonPaneltra_Click
            FlowLayouttrabajadores.Controls.Add(BOTON)

        Next
    End Sub

    ''' <summary>
    ''' Late-bound text and name reads on the clicked button set the current worker's name and ID,
    ''' and show the name in Labeltra.
    ''' </summary>
    Private Sub ButtonPaneltra_Click(sendert As Object, e As EventArgs)

        accnomtra = sendert.text
        accidtra = sendert.name
        Labeltra.Text = sendert.text

    End Sub

    ''' <summary>
    ''' The slip shows Tickettx, the ticket its lines were saved under just before printing.
    ''' </summary>
    Private Sub PrintSalidaAlmacen_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintSalidaAlmacen.PrintPage
        ' Draws one page at fixed coordinates: yy moves down by a set step after each line,
        ' starting below the logo drawn at the top.
        Dim xx As Single
        Dim yy As Single
        Dim total As String
        Dim imptotal As Double
        Dim precio, cantidad, productoTexto As Object

        xx = 1.0
        Dim fuente As New Font("Arial", 8, FontStyle.Bold)
        yy = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)

        yy = yy + 55
        e.Graphics.DrawString("Paseo del Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("00000 Villaejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 30

        e.Graphics.DrawString("Salida de Almacen " & Tickettx, New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 20
        e.Graphics.DrawString("Cant Producto            ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        ' Reads the grid rows directly, so the grid must still be filled while this page is
        ' printed.
        For Each row As DataGridViewRow In DataGridViewventa.Rows

            cantidad = row.Cells("cant").Value

            ' Pads the quantity to a fixed column with Courier New's equal-width characters. The
            ' loop adds canti + 1 spaces: for "2", canti is 3 - 1 = 2, so three spaces give "2
            ' ", four characters wide. A value of four or more characters gets no padding because
            ' the loop range is empty.
            Dim canti As Integer = Len(Trim(row.Cells("cant").Value))
            canti = 3 - canti
            For x = 0 To canti
                cantidad = cantidad & " "
            Next
            productoTexto = row.Cells("producto").Value
            Dim prod As Integer
            ' Same padding for the product, to 21 characters: a 10-character name gets 20 - 10 + 1
            ' = 11 spaces.
            prod = Len(Trim(row.Cells("Producto").Value))
            prod = 20 - prod
            For x = 0 To prod
                productoTexto = productoTexto & " "
            Next
            precio = row.Cells("precio").Value

            Dim prec As Integer
            prec = Len(row.Cells("precio").Value)
            prec = 4 - prec
            For x = 0 To prec
                precio = " " & precio
            Next

            total = Format(row.Cells("total").Value, "0.00")

            Dim imp As Integer
            imp = Len(Format(row.Cells("total").Value, "0.00"))
            imp = 8 - imp
            For x = 0 To imp
                total = " " & total
            Next
            imptotal = imptotal + CDbl(total)

            ' The printed line has only the quantity and product columns.
            productoTexto = cantidad & productoTexto
            e.Graphics.DrawString(productoTexto, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)

            productoTexto = ""

            yy = yy + 15
        Next
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("    ¡ Entregar en el almacen !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("        Abadia AlleVik", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)

        yy = yy + 30
        e.Graphics.DrawString("          CIF: A00000000", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.HasMorePages = False
        imptotal = 0
    End Sub

    Private Sub ButtonImpSalida_Click(sender As Object, e As EventArgs) Handles ButtonImpSalida.Click

        ' The highest ticket already in trazas is the base for numbering a new exit slip.
        Dim CMD As New SqlClient.SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionCalrirel)
        Dim DA As New SqlClient.SqlDataAdapter(CMD)
        Dim dt As New DataTable
        CMD.CommandTimeout = 100
        Try
            DA.Fill(dt)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical, Title:=Nothing)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        Dim salidass As Integer
        salidass = 0

        ' A nonzero Ticket cell means the line was already saved, so the slip reuses that ticket,
        ' taking the last such value found.
        For Each row As DataGridViewRow In DataGridViewventa.Rows
            If row.Cells("Ticket").Value <> 0 Then
                salidass = row.Cells("Ticket").Value
            End If
        Next

        If salidass = 0 Then
            ' IsDBNull is tested first, through OrElse, because max over an empty table returns
            ' NULL. For a stored maximum of 41 the new ticket is 42, and an empty table starts at
            ' 1.
            If IsDBNull(dt.Rows(0)("TZTicket")) OrElse dt.Rows(0)("TZTicket") = 0 Then
                Tickettx = 1
            Else
                Tickettx = Convert.ToString(dt.Rows(0)("TZTicket"))
                Tickettx = Tickettx + 1
            End If
        Else
            Tickettx = salidass
        End If

        Dim imppro, imptot, productoTexto, precio, idprod, cantidad As Object
        Dim canttotal As Decimal

        For Each row As DataGridViewRow In DataGridViewventa.Rows

            ' The quantity column is fixed at one unit, matching the TZCantidad of 1 that the
            ' insert below stores.
            imppro = "  1"

            productoTexto = row.Cells("producto").Value
            Dim prod As Integer
            prod = Len(Trim(row.Cells("Producto").Value))
            prod = 20 - prod
            For x = 0 To prod
                productoTexto = productoTexto & " "
            Next

            precio = row.Cells("precio").Value
            Dim prec As Integer
            prec = Len(row.Cells("precio").Value)
            prec = 4 - prec
            For x = 0 To prec
                precio = " " & precio
            Next

            imptot = Format(row.Cells("total").Value, "0.00")
            Dim imp As Integer
            imp = Len(Format(row.Cells("total").Value, "0.00"))
            imp = 8 - imp
            For x = 0 To imp
                imptot = " " & imptot
            Next

            imptotal = imptotal + imptot

            ' Builds the formatted receipt line in implinea from the padded quantity, product,
            ' price and total.
            implinea = imppro & productoTexto & precio & imptot
            productoTexto = ""

            cantidad = row.Cells("cant").Value
            idprod = row.Cells("idproducto").Value
            precio = row.Cells("precio").Value
            ' The price goes through text with a dot-to-comma swap to become the Decimal stored as
            ' TZPrecio.
            canttotal = Replace(precio, ".", ",")

' Retrying jumps back here, which rebuilds the command, so parameters are never added twice to one
' command.
Reintentar:
            ' Unsaved lines are inserted as new trazas rows. Saved lines (nonzero Ticket) are
            ' updated by their TZID instead.
            If row.Cells("Ticket").Value = 0 Then

                Dim CMD2 As New SqlClient.SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,tzsalida)
                    values ('" & Date.Now & "',@param2,1,@param3,@param1,@param4,9,1)", ConexionCalrirel)
                Dim DA2 As New SqlClient.SqlDataAdapter(CMD2)
                Dim dt2 As New DataTable
                CMD2.CommandTimeout = 100
                Try
                    CMD2.Parameters.AddWithValue("@param1", canttotal)
                    CMD2.Parameters.AddWithValue("@param2", Convert.ToString(accidtra))
                    CMD2.Parameters.AddWithValue("@param3", Convert.ToString(idprod))
                    CMD2.Parameters.AddWithValue("@param4", Convert.ToString(Tickettx))

                    DA2.Fill(dt2)
                    ' Marking the row with the ticket right after a successful insert means a
                    ' retry or a later print updates the row instead of inserting it again.
                    row.Cells("Ticket").Value = Tickettx
                Catch ex As Exception
                    Dim mensaje As String = "No se ha podido guardar la Salida, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"
                    Dim result As MsgBoxResult = MsgBox(mensaje, MsgBoxStyle.YesNo)
                    ' Yes goes back and tries the insert again. No moves on to the next line and
                    ' leaves this one with Ticket 0, unsaved.
                    If result = MsgBoxResult.Yes Then
                        GoTo Reintentar
                    End If
                End Try

            Else
                Dim trazaid As Object = row.Cells("TZID").Value

                ' Sets the line's stored quantity from the grid and marks it as collected by the
                ' current worker, with payment code 9 and the exit flag set.
                Dim CMD3 As New SqlClient.SqlCommand("update trazas set TZCantidad = @param1,TZPago = 9,TZIDTrabajadorCobro = @param2,
                            TZFechaCobro = '" & Date.Now & "',TZCobrado = 'S', tzsalida = 1
                            where tzid = @param3", ConexionCalrirel)

                Dim DA3 As New SqlClient.SqlDataAdapter(CMD3)

                Dim dt3 As New DataTable
                CMD3.CommandTimeout = 100
                CMD3.Parameters.AddWithValue("@param1", Convert.ToString(cantidad))
                CMD3.Parameters.AddWithValue("@param2", Convert.ToString(accidtra))
                CMD3.Parameters.AddWithValue("@param3", Convert.ToString(trazaid))
                Try

                    DA3.Fill(dt3)
                Catch ex As Exception
                    MsgBox("No se ha podido actualizar el ticket", MsgBoxStyle.Critical, Title:=Nothing)
                    ' Leaving here skips the remaining lines, the printing and the grid clear, so
                    ' the grid keeps what it had.
                    Exit Sub
                End Try
            End If

            idprod = ""
            cantidad = 0
            precio = 0

        Next

        ' Printing comes after the loop so that every saved line already carries Tickettx for the
        ' page handler.
        Dim salida As New Printing.PrintDocument
        AddHandler salida.PrintPage, AddressOf PrintSalidaAlmacen_PrintPage
        salida.Print()

        ' Cleared only after Print, because the page handler reads the grid rows.
        DataGridViewventa.Rows.Clear()

    End Sub

    Private Sub PrintValeVaso_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintValeVaso.PrintPage

        Dim xx As Single
        Dim yy As Single
        xx = 1.0
        Dim fuente As New Font("Arial", 8, FontStyle.Bold)
        yy = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)

        yy = yy + 55
        e.Graphics.DrawString("Paseo del Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("00000 Villaejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 30

        Dim Tickettxt As String
        Tickettxt = Convert.ToString(Tickettx)
        ' The ticket is zero-padded to ten digits: ticket 42 prints as BK-0000000042.
        e.Graphics.DrawString("Ticket devolución BK-" & Tickettxt.PadLeft(10, "0"), New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 20
        e.Graphics.DrawString("Cant Producto                             ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        ' The voucher always shows one fixed cup line, whatever is in the grid.
        e.Graphics.DrawString("1 Vaso reciclable 50cc          1 Euro          ", New Font("courier new", 8, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("Para la devolución del vaso hay que ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15
        e.Graphics.DrawString("Presentar este ticket + vaso ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        ' cobradoTexo must be set before printing, because the voucher shows whatever text it
        ' holds at that moment.
        e.Graphics.DrawString(cobradoTexo, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 30

        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15
        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.Graphics.DrawString("        Abadia AlleVik", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)

        yy = yy + 30
        e.Graphics.DrawString("          CIF: A00000000", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xx, yy)
        yy = yy + 15

        e.HasMorePages = False

    End Sub

End Class
