' Prints the sale ticket from the rows of DataGridViewventa and runs the cash keypad that works
' out the change due on this form. Two PrintPage handlers draw the same one-page receipt in
' Courier New, with columns padded by hand to fixed widths. The first prints only rows whose CATID
' is 2, and the second prints every row. Both read the shared Tickettx and cobradoTexo fields, so
' those must be set before printing starts. The digit buttons append to TextBoxEntregado, whose
' TextChanged handler subtracts TextBoxtotal into TextBoxdev, while Button1 marks the grid's
' ticket as cancelled in the trazas table.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class Venta
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws the receipt for rows with CATID 2 only, so the TOTAL, base and VAT lines cover just
    ''' those rows and not the whole grid.
    ''' </summary>
    Private Sub Printcomida_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Printcomida.PrintPage

        Dim x_start As Single = 1
        Dim fuente As Font = New Font("Arial", 8, FontStyle.Bold)
        ' y_start is the running vertical position, and each drawn line adds a fixed step (15 for
        ' most, 20 or 30 before gaps), so a new line needs its own increment.
        Dim y_start As Single = 20

        Dim Producto
        Dim Precio
        Dim PrecioTx As String
        Dim Cant
        Dim suma As Double
        Dim TotalTx


        ' The logo spans y 0 to 75, and adding 55 to the starting 20 puts the first address line
        ' at 75, just below it.
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)

        y_start += 55
        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("00000 Localidad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 30


        ' The ticket number is padded with leading zeros to ten digits, so Tickettx 42 prints as
        ' BK-0000000042.
        Dim TicketNo As String = Convert.ToString(Tickettx)

        e.Graphics.DrawString("Factura simplificada BK-" & TicketNo.PadLeft(10, "0"c), New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)

        y_start += 20
        ' The header text lines up with the padded widths built per row below only because Courier
        ' New is monospaced.
        e.Graphics.DrawString("Cant Producto            Precio     Total", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)

        y_start += 15

        For Each r As DataGridViewRow In DataGridViewventa.Rows
            ' The CATID comparison relies on late-bound conversion of the cell value, and rows
            ' with any other category are neither printed nor added to suma.
            If r.Cells("CATID").Value = 2 Then

                Cant = r.Cells("cant").Value
                ' The loop runs from 0 to spacesCant inclusive, so it adds 4 minus the length
                ' spaces: a quantity of 2 becomes "2" plus three spaces, four characters wide, and
                ' a negative count adds none.
                Dim spacesCant As Integer = Len(Trim(r.Cells("cant").Value))
                spacesCant = 3 - spacesCant
                For x As Integer = 0 To spacesCant Step 1
                    Cant &= " "
                Next
                Producto = r.Cells("producto").Value
                ' The width is measured on the trimmed name but the untrimmed value is padded,
                ' giving 21 characters for names up to 20 long; for example, "Agua" (4) gets 17
                ' spaces.
                Dim spacesProd As Integer = Len(Trim(r.Cells("Producto").Value))
                spacesProd = 20 - spacesProd
                For x As Integer = 0 To spacesProd Step 1
                    Producto &= " "
                Next

                Precio = r.Cells("precio").Value
                ' The price is right-aligned in five characters by adding spaces in front, so "3"
                ' becomes four spaces and "3".
                Dim spacesPrecio As Integer = Len(r.Cells("precio").Value)
                spacesPrecio = 4 - spacesPrecio
                For x As Integer = 0 To spacesPrecio Step 1
                    Precio = " " & Precio
                Next
                PrecioTx = Format(r.Cells("total").Value, "0.00")
                ' The line total is formatted with two decimals and right-aligned in nine
                ' characters: 7.5 becomes "7.50" with five leading spaces.
                Dim spacesTotal As Integer = Len(Format(r.Cells("total").Value, "0.00"))
                spacesTotal = 8 - spacesTotal
                For x As Integer = 0 To spacesTotal Step 1
                    PrecioTx = " " & PrecioTx
                Next

                ' The padded text is converted back to a number using the current culture, so suma
                ' adds up each line's two-decimal rounded total rather than the raw cell value.
                suma = suma + PrecioTx

                ' Quantity, name, price and total are joined into a single string so that one
                ' DrawString call prints the whole row.
                Producto = Cant & Producto & Precio & PrecioTx

                ' The font and brush are disposed after each row because a new pair is created per
                ' row.
                Using fuenteLinea As New Font("courier new", 7, FontStyle.Bold), pincelLinea As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(Producto, fuenteLinea, pincelLinea, x_start, y_start)
                End Using
                Producto = ""

                y_start += 15
            End If
        Next
        ' The base assumes every amount includes the 10% VAT printed below: a suma of 7.50 gives
        ' 6.818…, shown as 6.82, and the VAT is then 0.68.
        Dim sumaSinIva As String = Format(suma / 1.1, "0.00")
        ' VAT is the total less the already rounded base text, so base plus VAT is the total.
        Dim IvaTx = Format(suma - sumaSinIva, "0.00")

        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("TOTAL          " & Format(suma, "0.00") & " €", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("Base " & sumaSinIva & "      %IVA 10       IVA " & IvaTx, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        ' cobradoTexo is drawn as it stands and must already hold its text when printing starts.
        e.Graphics.DrawString(cobradoTexo, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 30
        ' Date.Now is turned into a string in the current culture's date and time format.
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 30
        e.Graphics.DrawString("        Casa Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("          CIF: B00000000", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15

        ' The whole ticket goes on a single page, and the print job ends after this call.
        e.HasMorePages = False

        suma = 0
        sumaSinIva = 0
        IvaTx = 0
    End Sub

    ''' <summary>
    ''' Draws the same receipt layout as Printcomida_PrintPage, but for every grid row and without
    ''' the validity line.
    ''' </summary>
    Private Sub Printsincomida_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Printsincomida.PrintPage

        Dim x_start As Single = 1
        Dim fuente As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim y_start As Single = 20


        Dim Producto
        Dim Precio
        Dim PrecioTx As String
        Dim Cant
        Dim suma As Double
        Dim TotalTx

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)

        y_start += 55
        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("00000 Localidad Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 30

        Dim TicketNo As String = Convert.ToString(Tickettx)

        e.Graphics.DrawString("Factura simplificada BK-" & TicketNo.PadLeft(10, "0"c), New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)

        y_start += 20
        e.Graphics.DrawString("Cant Producto            Precio     Total", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)

        y_start += 15


        ' There is no category filter here, so every row is printed and counted in the total.
        For Each r As DataGridViewRow In DataGridViewventa.Rows

            Cant = r.Cells("cant").Value
            Dim spacesCant As Integer = Len(Trim(r.Cells("cant").Value))
            spacesCant = 3 - spacesCant
            For x As Integer = 0 To spacesCant Step 1
                Cant &= " "
            Next
            Producto = r.Cells("producto").Value
            Dim spacesProd As Integer = Len(Trim(r.Cells("Producto").Value))
            spacesProd = 20 - spacesProd
            For x As Integer = 0 To spacesProd Step 1
                Producto &= " "
            Next

            Precio = r.Cells("precio").Value
            Dim spacesPrecio As Integer = Len(r.Cells("precio").Value)
            spacesPrecio = 4 - spacesPrecio
            For x As Integer = 0 To spacesPrecio Step 1
                Precio = " " & Precio
            Next
            PrecioTx = Format(r.Cells("total").Value, "0.00")
            Dim spacesTotal As Integer = Len(Format(r.Cells("total").Value, "0.00"))
            spacesTotal = 8 - spacesTotal
            For x As Integer = 0 To spacesTotal Step 1
                PrecioTx = " " & PrecioTx
            Next

            suma = suma + PrecioTx

            Producto = Cant & Producto & Precio & PrecioTx

            e.Graphics.DrawString(Producto, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
            Producto = ""

            y_start += 15

        Next
        ' The base and VAT are split the same way as in Printcomida_PrintPage, dividing by 1.1 and
        ' taking the VAT as the rest.
        Dim sumaSinIva As String = Format(suma / 1.1, "0.00")
        Dim IvaTx = Format(suma - sumaSinIva, "0.00")

        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("TOTAL          " & Format(suma, "0.00") & " €", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("Base " & sumaSinIva & "      %IVA 10       IVA " & IvaTx, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString(cobradoTexo, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 30
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 30
        e.Graphics.DrawString("        Casa Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15
        e.Graphics.DrawString("          CIF: B00000000", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x_start, y_start)
        y_start += 15

        e.HasMorePages = False

        suma = 0
        sumaSinIva = 0
        IvaTx = 0
    End Sub

    ''' <summary>
    ''' Cancels the ticket shown in the grid by setting TZEstado to 1 and storing a reason on the
    ''' trazas rows of that ticket.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim TicketSelected = "0"

        'recogemos ticket
        For Each r As DataGridViewRow In DataGridViewventa.Rows
            ' Each row with a nonzero Ticket overwrites TicketSelected, so the last such row
            ' decides which ticket is cancelled.
            If r.Cells("Ticket").Value <> 0 Then
                TicketSelected = r.Cells("Ticket").Value
            End If
        Next

        ' With no matching row TicketSelected keeps "0", which compares equal to 0 and stops here;
        ' Or evaluates both sides.
        If TicketSelected = 0 Or TicketSelected = "" Then
            MsgBox("No hay ticket para cancelar", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim preguntaCancelar As String = "¿Quieres cancelar el ticket: " & TicketSelected & "?"
        Dim opcion As MsgBoxResult = MsgBox(preguntaCancelar, MsgBoxStyle.YesNo)

        If opcion = MsgBoxResult.Yes Then
            ' InputBox returns an empty string when Cancel is pressed, so cancelling the prompt is
            ' treated the same as leaving the reason blank.
            Dim motivo As String = InputBox("Escribe el motivo de la cancelación")
            If motivo = "" Then
                MsgBox("No se ha escrito el motivo de la cancelación del ticket", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' Parameters carry the reason and ticket number, so any text the user types is passed
            ' as a value and not as part of the SQL.
            Dim Comando As New SqlCommand("update trazas set TZEstado = 1, TZMotivo = @motivo where TZTicket = @ticket", ConexionBetania)
            Comando.Parameters.AddWithValue("@motivo", motivo)
            Comando.Parameters.AddWithValue("@ticket", TicketSelected)
            Dim BD As New SqlDataAdapter(Comando)
            Dim TABLA = New DataTable
            Comando.CommandTimeout = 100
            Try
                ' Fill runs the UPDATE and opens the connection if it is closed; no rows come
                ' back, so TABLA stays empty and nothing signals success.
                BD.Fill(TABLA)
            Catch ex As Exception
                MsgBox("No se ha podido cancelar el ticket", MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Adds one unit to Entregado, shows it and recalculates the change against TextBoxtotal, which
    ''' must hold text that converts to a number.
    ''' </summary>
    Private Sub Buttonm1_Click(sender As Object, e As EventArgs)
        Entregado = Entregado + 1
        TextBoxent.Text = Entregado
        Dim totalVenta As Double = TextBoxtotal.Text
        TextBoxdev.Text = Format(Entregado - totalVenta, "0.00")
    End Sub

    ''' <summary>
    ''' Recalculates the change each time the amount entered changes, whether it comes from typing
    ''' or from the keypad buttons below.
    ''' </summary>
    Private Sub TextBoxEntregado_TextChanged(sender As Object, e As EventArgs) Handles TextBoxEntregado.TextChanged
        Try
            If TextBoxEntregado.Text = "" Then
                TextBoxdev.Text = "0"
                Exit Sub
            End If
            ' Dots are turned into commas before the text is converted with the current culture,
            ' so "10.5" and "10,5" are read the same under a comma-decimal culture.
            Dim cambio As Double = Replace(TextBoxEntregado.Text, ".", ",")
            Dim totalVenta As Double = TextBoxtotal.Text
            TextBoxdev.Text = Format(cambio - totalVenta, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each digit button appends its digit, first removing a lone "0", so "0" followed by 5 gives
    ''' "5" rather than "05"; every append fires TextChanged.
    ''' </summary>
    Private Sub Buttond1_Click(sender As Object, e As EventArgs) Handles Buttond1.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "1"
    End Sub

    Private Sub Buttond2_Click(sender As Object, e As EventArgs) Handles Buttond2.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "2"
    End Sub

    Private Sub Buttond3_Click(sender As Object, e As EventArgs) Handles Buttond3.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "3"
    End Sub

    Private Sub Buttond4_Click(sender As Object, e As EventArgs) Handles Buttond4.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "4"
    End Sub

    Private Sub Buttond5_Click(sender As Object, e As EventArgs) Handles Buttond5.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "5"
    End Sub

    Private Sub Buttond6_Click(sender As Object, e As EventArgs) Handles Buttond6.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "6"
    End Sub

    Private Sub Buttond7_Click(sender As Object, e As EventArgs) Handles Buttond7.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "7"
    End Sub

    Private Sub Buttond8_Click(sender As Object, e As EventArgs) Handles Buttond8.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "8"
    End Sub

    Private Sub Buttond9_Click(sender As Object, e As EventArgs) Handles Buttond9.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "9"
    End Sub

    ''' <summary>
    ''' Pressing 0 when the box holds only "0" clears it and appends "0" again, so it stays "0".
    ''' </summary>
    Private Sub Buttond0_Click(sender As Object, e As EventArgs) Handles Buttond0.Click
        If TextBoxEntregado.Text.Trim() = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text &= "0"
    End Sub

    ''' <summary>
    ''' The comma is appended without clearing a leading zero, so "0" followed by a comma gives
    ''' "0,".
    ''' </summary>
    Private Sub Buttondcoma_Click(sender As Object, e As EventArgs) Handles Buttondcoma.Click
        TextBoxEntregado.Text &= ","
    End Sub

End Class
