' Records a warehouse exit for the rows of the sale grid DataGridViewventa, prints a slip for it,
' and prints a separate one-page cup-return voucher. The worker panel loads workers with visible =
' 0 from Trabajadores as buttons. Clicking one stores the worker's name and ID in accnomtra and
' accidtra, which the exit later writes to the trazas table. ButtonImpSalida_Click first sets the
' ticket number Tickettx, then inserts grid rows that have no ticket yet and updates those that
' do, then prints the slip. The slip's page handler reads Tickettx and the grid rows, so the grid
' is cleared only after printing.
Imports System.CodeDom.Compiler
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Media

Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the worker buttons on every press. The panel is cleared first so that repeated
    ''' clicks do not stack duplicate buttons.
    ''' </summary>
    Private Sub ButtonPaneltraClick(sendert As Object, e As EventArgs) Handles ButtonPaneltra.Click

        FlowLayouttrabajadores.Controls.Clear()
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim dt As DataTable

        ' Only workers with visible = 0 are listed, sorted by name.
        cmd = New SqlCommand("select Trabajador,IDTrabajador from Trabajadores where visible = 0
         order by Trabajador", ConexionBetania)
        da = New SqlDataAdapter(cmd)
        dt = New DataTable

        cmd.CommandTimeout = 100

        Try
            da.Fill(dt)
        Catch ex As Exception
            ' On a failed query the panel stays empty, because it was cleared before the query
            ' ran.
            MsgBox("No se ha podido obtener los trabajadores disponibles", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End Try
        For i = 0 To dt.Rows.Count - 1
            Dim boton As New Button
            boton.TextAlign = ContentAlignment.MiddleCenter
            boton.Font = New Font("Segoe UI", 18)
            boton.ForeColor = Color.Black
            ' Each button shows the worker name and carries the worker ID in its Name, which is
            ' how ButtonPaneltra_Click recovers the ID without another query.
            boton.Text = Convert.ToString(dt.Rows(i).Item("Trabajador"))
            boton.Name = Convert.ToString(dt.Rows(i).Item("IDTrabajador"))
            boton.BackColor = Color.Transparent
            boton.Size = New Size(120, 45)
            boton.FlatStyle = FlatStyle.Standard
            boton.BackgroundImageLayout = ImageLayout.Zoom
            ' elboton is overwritten on every pass, so after the loop it holds the ID of the last
            ' listed worker, or keeps its earlier value if no rows came back.
            elboton = Convert.ToString(dt.Rows(i).Item("IDTrabajador"))
            ' Every button shares one handler, and the clicked button arrives as sendert.
            AddHandler boton.Click, AddressOf ButtonPaneltra_Click
            FlowLayouttrabajadores.Controls.Add(boton)

        Next
    End Sub

    ''' <summary>
    ''' Text and Name are read late-bound from the clicked button. accidtra is the ID later written
    ''' as TZIDTrabajador on inserts and as TZIDTrabajadorCobro on updates.
    ''' </summary>
    Private Sub ButtonPaneltra_Click(sendert As Object, e As EventArgs)


        accnomtra = sendert.text
        accidtra = sendert.name
        Labeltra.Text = sendert.text
    End Sub

    ''' <summary>
    ''' The slip shows Tickettx, the ticket its lines were saved under just before printing.
    ''' </summary>
    Private Sub PrintSalidaAlmacen_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintSalidaAlmacen.PrintPage
        'Imprimir el Ticket a Almacen

        Dim x As Single = 1
        Dim fntArticulo As New Font("Arial", 8, FontStyle.Bold)

        Dim y As Single = 20

        ' The logo covers 0 to 75 down the page. y starts at 20 and adds 55, so the address text
        ' begins at 75, just below the logo.
        e.Graphics.DrawImage(My.Resources.Logo, 5, 00, 150, 75)
        y = y + 55

        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("28000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 30

        e.Graphics.DrawString("Salida de Almacen " & Tickettx, New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 20
        ' The body uses monospaced Courier New, so columns line up by padding each field with
        ' spaces rather than by measuring text.
        e.Graphics.DrawString("Cant Producto            ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        'Funcion que escribe cada línea

        Dim suma As Double
        'Funcion que escribe cada línea
        For Each row As DataGridViewRow In DataGridViewventa.Rows
            Dim cantidad = row.Cells.Item("cant").Value
            Dim contc As Integer
            ' Quantity padding: contc is 3 minus the trimmed length, and the loop runs contc + 1
            ' times. So "2" gets 3 spaces and becomes 4 characters wide, while 4 or more
            ' characters make contc negative and add no spaces.
            contc = Len(Trim(CStr(row.Cells.Item("cant").Value)))
            contc = 3 - contc
            For i = 0 To contc
                cantidad = cantidad & " "
            Next
            Dim bien = row.Cells.Item("producto").Value
            Dim pro As Integer
            ' The product is padded the same way to 21 characters: a 15-character name gets 6
            ' spaces. The length is measured trimmed, but the spaces go onto the untrimmed value.
            pro = Len(Trim(CStr(row.Cells.Item("Producto").Value)))
            pro = 20 - pro
            For i = 0 To pro
                bien = bien & " "
            Next
            Dim precio = row.Cells.Item("precio").Value
            Dim cont As Integer
            ' Price is left-padded to 5 characters and the total, formatted with two decimals, to
            ' 9. A total formatted as four characters gets five spaces in front.
            cont = Len(row.Cells.Item("precio").Value)
            cont = 4 - cont
            For i = 0 To cont
                precio = " " & precio
            Next
            Dim tot = Format(row.Cells.Item("total").Value, "0.00")
            Dim cont1 As Integer
            cont1 = Len(Format(row.Cells.Item("total").Value, "0.00"))
            cont1 = 8 - cont1
            For i = 0 To cont1
                tot = " " & tot
            Next
            ' suma adds the padded total text, which converts back to a number. The printed line
            ' holds only quantity and product.
            suma = suma + tot
            'importe total del Ticket


            bien = cantidad & bien
            ' Each grid row prints as one line, 15 units below the previous one.
            e.Graphics.DrawString(bien, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
            bien = ""
            y = y + 15
        Next

        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("    ¡ Entregar en el almacen !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("        Casa de Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 30
        e.Graphics.DrawString("          CIF: X0000000X", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15

        ' The slip is always a single page, whatever the row count.
        e.HasMorePages = False

        suma = 0
        'Cierre de procedimiento de impresión
    End Sub

    ''' <summary>
    ''' The order of steps matters here. Tickettx must be set before the inserts and before
    ''' printing, and the print handler reads the grid, so the grid is cleared last.
    ''' </summary>
    Private Sub ButtonImpSalida_Click(sender As Object, e As EventArgs)


        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim da1 As SqlDataAdapter
        Dim dt As DataTable
        ' MAX over trazas returns one row even on an empty table, holding a null, so dt.Rows(0)
        ' below exists whenever Fill succeeds.
        cmd = New SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionBetania)
        da = New SqlDataAdapter(cmd)
        dt = New DataTable

        cmd.CommandTimeout = 100


        'anota el numero de ticket de la tabla trazas ++1. El maximo tzticket E induido en trazas.

        Try
            da.Fill(dt)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End Try
        Dim tk = 0
        ' If any grid row already carries a ticket, the last such non-zero value is reused, so new
        ' rows join that ticket instead of starting another.
        For Each row As DataGridViewRow In DataGridViewventa.Rows
            If row.Cells.Item("Ticket").Value <> 0 Then
                tk = CInt(row.Cells.Item("Ticket").Value)
            End If
        Next
        If tk = 0 Then
            ' A fresh ticket is one past the highest stored ticket: a max of 41 gives 42, and a
            ' null or zero max gives 1.
            If IsDBNull(dt.Rows(0).Item("TZTicket")) OrElse dt.Rows(0).Item("TZTicket") = 0 Then
                Tickettx = 1
            Else
                Tickettx = Convert.ToString(dt.Rows(0).Item("TZTicket"))
                Tickettx = Tickettx + 1
            End If
        Else
            Tickettx = tk
        End If

        'Grabar los productos en la tabla trazas


        For Each row As DataGridViewRow In DataGridViewventa.Rows
            ' The display line implinea is built with the slip's widths: quantity fixed at "  1",
            ' product 21, price 5 and total 9 characters.
            Dim pedido = "  1" 'es la cantidad por defecto 1
            Dim nombreProducto = row.Cells.Item("producto").Value
            Dim tot As Integer
            tot = Len(Trim(CStr(row.Cells.Item("Producto").Value)))
            tot = 20 - tot
            For i = 0 To tot
                nombreProducto = nombreProducto & " "
            Next
            Dim precio = row.Cells.Item("precio").Value
            Dim con As Integer
            con = Len(row.Cells.Item("precio").Value)
            con = 4 - con

            For i = 0 To con
                precio = " " & precio
            Next
            Dim total = Format(row.Cells.Item("total").Value, "0.00")
            Dim tota As Integer
            tota = Len(Format(row.Cells.Item("total").Value, "0.00"))
            tota = 8 - tota

            For i = 0 To tota
                total = " " & total
            Next
            ' Nothing in this method resets imptotal, so it accumulates across calls.
            imptotal = imptotal + total
            implinea = pedido & nombreProducto & precio & total

            'Aquí comienza la escritura para el tiket de salida
            nombreProducto = ""
            Dim ptprecio
            Dim ptcant
            Dim idproducto
            ptcant = row.Cells.Item("cant").Value
            idproducto = row.Cells.Item("idproducto").Value
            ptprecio = row.Cells.Item("precio").Value
            Dim precio1 As Decimal

            ' The price becomes a Decimal after dots are swapped for commas. So "1.50" reads as
            ' 1.5 only under a culture whose decimal separator is the comma.
            precio1 = Replace(ptprecio, ".", ",")


' A Ticket of 0 marks a row never saved to trazas, which is inserted with quantity 1, TZPago 9 and
' tzsalida 1. The label lets the retry prompt jump back here.
GURA:       If row.Cells.Item("Ticket").Value = 0 Then 'es una linea libre que nunca se ha guardado a traza

                Dim sql As String = "insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,tzsalida)
                    values (@fecha,@idtra,1,@idproducto,@param1,@ticket,9,1)"
                Dim cmd1 As New SqlCommand(sql, ConexionBetania)
                da1 = New SqlDataAdapter(cmd1)
                Dim dt1 As New DataTable

                cmd1.CommandTimeout = 100

                Try
                    cmd1.Parameters.AddWithValue("@fecha", Date.Now)
                    cmd1.Parameters.AddWithValue("@idtra", If(accidtra, ""))
                    cmd1.Parameters.AddWithValue("@idproducto", If(idproducto, ""))
                    cmd1.Parameters.AddWithValue("@param1", precio1)
                    cmd1.Parameters.AddWithValue("@ticket", Tickettx)
                    ' Fill runs the insert. Only on success is the row stamped with Tickettx, so a
                    ' later press updates the row instead of inserting it again.
                    da1.Fill(dt1)
                    row.Cells("Ticket").Value = Tickettx
                Catch ex As Exception
                    Dim mensaje As String
                    mensaje = "No se ha podido guardar la Salida, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"
                    ' Yes jumps back to GURA, builds a new command and retries the same row, as
                    ' often as the user answers Yes. No leaves Ticket at 0 and moves on, so the
                    ' row still prints on the slip but is not stored in trazas.
                    Dim result = MsgBox(mensaje, MsgBoxStyle.YesNo)


                    If result = MsgBoxResult.Yes Then
                        GoTo GURA
                    Else
                        Exit Try
                    End If

                End Try
            Else
                'Modificación de la cantidad y cobro
                Dim idtz = row.Cells.Item("TZID").Value
                ' Rows already saved are updated by TZID: quantity comes from the grid, and the
                ' row is marked charged ('S') by the selected worker at the current time and
                ' flagged as an exit.
                Dim cmd2 As New SqlCommand("update trazas set TZCantidad = @cant,TZPago = 9,TZIDTrabajadorCobro = @idtra,
                            TZFechaCobro = @fecha,TZCobrado = 'S', tzsalida = 1
                            where tzid = @idtz", ConexionBetania)
                ' If(x, "") passes an empty string when the value is Nothing.
                cmd2.Parameters.AddWithValue("@cant", If(ptcant, ""))
                cmd2.Parameters.AddWithValue("@idtra", If(accidtra, ""))
                cmd2.Parameters.AddWithValue("@fecha", Date.Now)
                cmd2.Parameters.AddWithValue("@idtz", If(idtz, ""))
                da1 = New SqlDataAdapter(cmd2)
                Dim dt2 As New DataTable

                cmd2.CommandTimeout = 100

                Try
                    da1.Fill(dt2)
                Catch ex As Exception
                    MsgBox("No se ha podido actualizar el ticket", MsgBoxStyle.Critical)
                    ' A failed update, unlike a failed insert, ends the whole method: later rows
                    ' are not saved, nothing prints and the grid keeps its rows.
                    Exit Sub
                End Try

            End If

            idproducto = ""
            ptcant = 0
            ptprecio = 0
        Next

        Dim pdSalidaAlmacen As New PrintDocument()
        AddHandler pdSalidaAlmacen.PrintPage, AddressOf PrintSalidaAlmacen_PrintPage 'saca las lineas del ticket a almacen
        ' Print runs the page handler, which reads Tickettx and the grid before the next line
        ' empties the grid.
        pdSalidaAlmacen.Print()

        DataGridViewventa.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Draws the voucher for returning a cup. It uses the same header as the exit slip, a fixed
    ''' single item line, the return instructions, cobradoTexo and a validity line.
    ''' </summary>
    Private Sub PrintValeVaso_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintValeVaso.PrintPage
        Dim x As Single = 1
        Dim fntArticulo As New Font("Arial", 8, FontStyle.Bold)

        Dim y As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 00, 150, 75)
        y = y + 55

        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("28000 Ciudad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 30

        Dim num As String
        num = Convert.ToString(Tickettx)
        ' The ticket number is zero-padded to 10 digits, so 42 prints as BK-0000000042.
        num = num.PadLeft(10, "0"c)
        e.Graphics.DrawString("Ticket devolución BK-" & num, New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)

        y = y + 20
        e.Graphics.DrawString("Cant Producto                             ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("1 Vaso reciclable 50cc          1 Euro          ", New Font("courier new", 8, FontStyle.Bold), New SolidBrush(Color.Black), x, y)

        y = y + 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("Para la devolución del vaso hay que ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("Presentar este ticket + vaso ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        ' cobradoTexo is printed as given, on one line under the return instructions.
        e.Graphics.DrawString(cobradoTexo, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)

        y = y + 30
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15
        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, y)

        y = y + 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)

        y = y + 15
        e.Graphics.DrawString("        Casa de Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 30
        e.Graphics.DrawString("          CIF: X0000000X", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, y)
        y = y + 15

        ' The voucher is always one page.
        e.HasMorePages = False
        'Cierra el procedimiento
    End Sub

End Class
