' Prints the sale receipt, cancels a ticket and takes the cash handed over, for the Ventas2 form.
' Two PrintPage handlers read the rows of DataGridViewventa, pad each field with spaces into fixed
' Courier New columns, sum the rounded line totals and split that sum into base and 10 % IVA. One
' prints only rows whose CATID is 2 and the other prints all rows; both read the Tickettx and
' cobradoTexo fields at the moment the page is drawn. The cancel button finds the ticket number in
' the grid, asks for confirmation and a reason, and updates the trazas table through
' ConexionBetania. The touch keypad builds the amount in TextBoxEntregado, and its TextChanged
' handler works out the change against TextBoxtotal after every keystroke.
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

    ' PARA LOS TICKETS-------------------------------------------------

    ' para el ticket dentro de comida
    Private Sub Printcomida_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Printcomida.PrintPage

        ' Draws one receipt page for the rows of DataGridViewventa whose CATID cell is 2: the logo
        ' and header, one padded text line per row, then the total split into base and IVA, the
        ' collected-amount text, the print time and a footer. Each vertical step is a fixed
        ' increment of yposdetalle, and every text line is drawn at x = 1. The running sum
        ' totaldouble is local, so each page starts from zero.
        Dim xposcant As Single = 1
        Dim xposproducto As Single = 1
        Dim xposprecio As Single = 1
        Dim xposTotal As Single = 1
        Dim yposcant As Single = 1
        Dim Font As New Font("Arial", 8, FontStyle.Bold)
        Dim basestring, IVAstring, letratotal As String

        Dim yposdetalle As Single, tamatring As Integer
        Dim cantstring, productotexto, preciotexto As Object
        Dim Total As String
        Dim totaldouble As Double
        Dim Ticketnum As String


        ' Margen superior del ticket
        yposdetalle = 20
        ' The logo fills the band from 0 to 75. yposdetalle starts at 20 and the next step adds
        ' 55, so the first address line is drawn at 75, just below the image.
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)

        ' Datos del encabezado
        yposdetalle += 55.0F
        e.Graphics.DrawString("Calle Ejemplo 1", New System.Drawing.Font("courier new", 10, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("00000 Villa Ejemplo", New System.Drawing.Font("courier new", 10, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("Telef. 900000000", New System.Drawing.Font("courier new", 10, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)

        ' Número de ticket y linea de arranque
        yposdetalle += 30.0F
        ' The ticket number comes from the form's Tickettx field as it stands when the page is
        ' drawn. PadLeft fills it to ten characters, so 57 prints as BK-0000000057.
        Ticketnum = Convert.ToString(Tickettx)
        e.Graphics.DrawString("Factura simplificada BK-" + Ticketnum.PadLeft(10, "0"c), New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 20.0F
        ' The column headings. The row lines below reach their widths only through space padding,
        ' so the columns line up only while the font stays monospaced.
        e.Graphics.DrawString("Cant Producto            Precio     Total", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F

        ' Bucle para sacar los productos
        For Each Fila As DataGridViewRow In DataGridViewventa.Rows

            ' A row with any other CATID is skipped entirely: it is neither printed nor added to
            ' totaldouble.
            If Fila.Cells("CATID").Value = 2 Then


                ' The quantity is left-aligned. The loop appends (3 minus the trimmed length) plus
                ' 1 spaces, so a one-character quantity such as 2 becomes "2" followed by three
                ' spaces, four characters in all. At four or more characters the loop runs zero
                ' times and adds nothing.
                cantstring = Fila.Cells("cant").Value
                tamatring = Len(Trim(Fila.Cells("cant").Value))
                tamatring = 3 - tamatring
                For i = 0 To tamatring
                    cantstring = cantstring & " "
                Next i

                ' The product name is padded the same way, to 21 characters. Its length is
                ' measured after Trim, but the spaces are added to the untrimmed cell value. A
                ' name of 21 or more characters gets no padding and pushes the following columns
                ' to the right.
                productotexto = Fila.Cells("producto").Value
                tamatring = Len(Trim(Fila.Cells("Producto").Value))
                tamatring = 20 - tamatring
                For i = 0 To tamatring
                    productotexto = productotexto & " "
                Next i

                ' The price is right-aligned, with spaces added in front. When Len reports 3, 4 -
                ' 3 = 1 and the loop runs twice, giving a five-character field.
                preciotexto = Fila.Cells("precio").Value
                tamatring = Len(Fila.Cells("precio").Value)
                tamatring = 4 - tamatring

                For i = 0 To tamatring
                    preciotexto = " " & preciotexto
                Next i

                ' The line total is formatted to two decimals. This rounded, padded text is what
                ' gets added to totaldouble, so the printed TOTAL equals the sum of the printed
                ' line totals.
                Total = Format(Fila.Cells("total").Value, "0.00")

                ' Right-aligns the total to nine characters: 12.5 formats as 12.50 (length 5), 8 -
                ' 5 = 3, and the loop adds four spaces in front.
                tamatring = Len(Format(Fila.Cells("total").Value, "0.00"))
                tamatring = 8 - tamatring
                For i = 0 To tamatring
                    Total = " " + Total
                Next i


                ' Acumula la suma de los productos para saber el precio total 
                totaldouble += Total

                ' Joins the four padded fields into one string. For quantity 2, product Agua and
                ' total 3, the line starts with "2" and three spaces, then Agua and 17 spaces,
                ' then the price field, and ends with five spaces and 3.00.
                productotexto = cantstring & productotexto & preciotexto & Total

                e.Graphics.DrawString(productotexto, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
                productotexto = ""
                ' Each product line moves 15 units down, so a long sale makes the single page
                ' longer.
                yposdetalle += 15.0F

            End If

        Next


        ' Calculo total
        basestring = Format(totaldouble / 1.1, "0.00")
        ' IVA is the total minus the base already rounded to two decimals, so base plus IVA matches the
        ' total to the cent; e.g. total 10.00 gives base 9.09 (10 / 1.1 = 9.0909) and IVA 0.91.
        IVAstring = Format(totaldouble - basestring, "0.00")

        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F

        ' The total is printed again from the unpadded sum, in a larger 14-point font.
        e.Graphics.DrawString("TOTAL          " & Format(totaldouble, "0.00") & " €", New System.Drawing.Font("courier new", 14, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F

        ' The 10 in this label is fixed text. It matches the 1.1 divisor used for the base, so a
        ' different rate means changing both.
        e.Graphics.DrawString("Base " + basestring + "      %IVA 10       IVA " + IVAstring, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)

        yposdetalle += 15.0F
        ' cobradoTexo is a form field, printed on one line with whatever it holds when the page is
        ' drawn.
        e.Graphics.DrawString(cobradoTexo, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 30.0F
        ' DateTime.Now is turned into text using the current culture, so the stamp shows the
        ' moment the page is drawn.
        e.Graphics.DrawString(DateTime.Now, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)

        yposdetalle += 15.0F
        ' This fixed validity line appears only on this ticket; the other PrintPage handler has no
        ' such line.
        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)

        yposdetalle += 15.0F
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 30.0F
        e.Graphics.DrawString("        Casa Ejemplo", New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("          CIF: X0000000X", New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        ' Setting HasMorePages to False ends the job after this page, so nothing is carried over
        ' to a second page.
        e.HasMorePages = False

        totaldouble = 0
        basestring = 0
        IVAstring = 0

    End Sub

    ' para el ticket fuera de comida
    Private Sub Printsincomida_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Printsincomida.PrintPage

        ' Follows the same layout as Printcomida_PrintPage, except that every row of
        ' DataGridViewventa is printed and summed whatever its CATID, and the validity line is
        ' left out. Totals, base and IVA are worked out the same way from the rounded line totals.
        Dim xposcant As Single = 1
        Dim xposproducto As Single = 1
        Dim xposprecio As Single = 1
        Dim xposTotal As Single = 1
        Dim yposcant As Single = 1
        Dim Font As New Font("Arial", 8, FontStyle.Bold)
        Dim basestring, IVAstring, letratotal As String
        Dim yposdetalle As Single, tamatring As Integer
        Dim cantstring, productotexto, preciotexto As Object
        Dim Total As String
        Dim totaldouble As Double
        Dim Ticketnum As String

        yposdetalle = 20
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)

        yposdetalle += 55.0F
        e.Graphics.DrawString("Calle Ejemplo 1", New System.Drawing.Font("courier new", 10, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("00000 Villa Ejemplo", New System.Drawing.Font("courier new", 10, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("Telef. 900000000", New System.Drawing.Font("courier new", 10, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)

        yposdetalle += 30.0F
        Ticketnum = Convert.ToString(Tickettx)
        e.Graphics.DrawString("Factura simplificada BK-" + Ticketnum.PadLeft(10, "0"c), New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 20.0F
        e.Graphics.DrawString("Cant Producto            Precio     Total", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F

        ' Bucle para sacar los productos
        For Each Fila As DataGridViewRow In DataGridViewventa.Rows


            ' There is no category filter here, so every row the grid holds reaches this padding
            ' and summing code and needs usable cant, producto, precio and total cells.
            cantstring = Fila.Cells("cant").Value
            tamatring = Len(Trim(Fila.Cells("cant").Value))
            tamatring = 3 - tamatring
            For i = 0 To tamatring
                cantstring = cantstring & " "
            Next i

            productotexto = Fila.Cells("producto").Value
            tamatring = Len(Trim(Fila.Cells("Producto").Value))
            tamatring = 20 - tamatring
            For i = 0 To tamatring
                productotexto = productotexto & " "
            Next i

            preciotexto = Fila.Cells("precio").Value
            tamatring = Len(Fila.Cells("precio").Value)
            tamatring = 4 - tamatring

            For i = 0 To tamatring
                preciotexto = " " & preciotexto
            Next i

            Total = Format(Fila.Cells("total").Value, "0.00")

            tamatring = Len(Format(Fila.Cells("total").Value, "0.00"))
            tamatring = 8 - tamatring
            For i = 0 To tamatring
                Total = " " + Total
            Next i

            ' Acumula la suma de los productos para saber el precio total 
            totaldouble += Total

            ' Uses the same column layout as the other ticket: 4 + 21 + 5 + 9 characters when
            ' every field fits its width.
            productotexto = cantstring & productotexto & preciotexto & Total

            e.Graphics.DrawString(productotexto, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
            productotexto = ""
            yposdetalle += 15.0F

        Next

        ' Same split as the meal invoice: base is total / 1.1 and IVA is the total minus the rounded base.
        basestring = Format(totaldouble / 1.1, "0.00")
        IVAstring = Format(totaldouble - basestring, "0.00")

        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("TOTAL          " & Format(totaldouble, "0.00") & " €", New System.Drawing.Font("courier new", 14, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("Base " + basestring + "      %IVA 10       IVA " + IVAstring, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        ' As on the other ticket, the collected-amount line and the time stamp are read at the
        ' moment the page is drawn.
        e.Graphics.DrawString(cobradoTexo, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 30.0F
        e.Graphics.DrawString(DateTime.Now, New System.Drawing.Font("courier new", 7, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 30.0F
        e.Graphics.DrawString("        Casa Ejemplo", New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        e.Graphics.DrawString("          CIF: X0000000X", New System.Drawing.Font("courier new", 9, System.Drawing.FontStyle.Bold), New System.Drawing.SolidBrush(System.Drawing.Color.Black), xposcant, yposdetalle)
        yposdetalle += 15.0F
        ' The job ends after this one page, as in the other handler.
        e.HasMorePages = False

        totaldouble = 0
        basestring = 0
        IVAstring = 0

    End Sub

    ' BOTON PARA CANCELAR VENTAS----------------------------------------
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Scans the grid and keeps the Ticket value of the last row whose Ticket cell is nonzero.
        ' This local Tickettx starts as "0", so a grid with no such row leaves it at "0".
        Dim Tickettx As String = "0"
        Dim mensaje, donde, titulo As String
        Dim resultadomensaje As MsgBoxResult
        Dim Estadoder As Integer

        For Each Fila As DataGridViewRow In DataGridViewventa.Rows
            If Fila.Cells("Ticket").Value <> 0 Then
                Tickettx = Fila.Cells("Ticket").Value
            End If
        Next

        ' When no ticket is found, the handler stops before asking anything and resets the cursor
        ' to the default.
        If Tickettx = 0 Or Tickettx = "" Then
            MsgBox("No hay ticket para cancelar", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If

        mensaje = "¿Quieres cancelar el ticket: " + Tickettx + "?"
        ' Only a Yes answer goes on; No ends the handler with nothing changed.
        resultadomensaje = MsgBox(mensaje, vbYesNo)

        If resultadomensaje = vbYes Then
            ' InputBox returns an empty string both when nothing is typed and when Cancel is
            ' pressed, so either one stops the cancellation before the database is touched.
            Dim Motivo = InputBox("Escribe el motivo de la cancelación")
            If Motivo = "" Then
                MsgBox("No se ha escrito el motivo de la cancelación del ticket", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The reason and ticket number are passed as parameters. Every trazas row with that
            ' TZTicket gets TZEstado 1 and the same TZMotivo.
            Dim mycommand As New SqlCommand("update trazas set TZEstado = 1, TZMotivo = @Motivo where TZTicket = @Ticket", ConexionBetania)
            mycommand.Parameters.AddWithValue("@Motivo", Motivo)
            mycommand.Parameters.AddWithValue("@Ticket", Tickettx)
            Dim myadapter As New SqlDataAdapter(mycommand)
            Dim table As New DataTable

            ' The timeout is in seconds, so the update may take up to 100 seconds.
            mycommand.CommandTimeout = 100
            Try
                ' Fill runs the UPDATE through the adapter. No rows come back, so table stays
                ' empty, and the adapter opens and closes ConexionBetania itself if the connection
                ' is closed.
                myadapter.Fill(table)
            Catch ex As Exception
                ' Any exception, including a timeout, shows the same single message. On success no
                ' message is shown, and this handler does not reload the grid.
                MsgBox("No se ha podido cancelar el ticket", MsgBoxStyle.Critical)
                Exit Sub
            End Try

        End If

    End Sub

    'Boton para añade 1€ al entregado, sobre testo no uitilizado
    Private Sub Buttonm1_Click(sender As Object, e As EventArgs)
        ' This handler has no Handles clause, so it runs only if it is attached somewhere else.
        ' Each call adds one to the Entregado field and works out the change from TextBoxtotal:
        ' with Entregado at 19 and a total of 17.50, the boxes show 20 and 2.50 after the click.
        Entregado += 1
        TextBoxent.Text = Entregado

        Dim Total As Double
        Total = TextBoxtotal.Text
        TextBoxdev.Text = Format(Entregado - Total, "0.00")


    End Sub

    'Entregado cambio en texto
    Private Sub TextBoxEntregado_TextChanged(sender As Object, e As EventArgs) Handles TextBoxEntregado.TextChanged
        Dim Entregadodouble As Double
        Dim Total As Double

        ' Any conversion failure, such as a lone comma, two commas or a non-numeric total, is
        ' caught by the empty Catch, and TextBoxdev keeps its previous value.
        Try

            ' An empty box shows change 0 instead of minus the total.
            If TextBoxEntregado.Text = "" Then
                TextBoxdev.Text = "0"
                Exit Sub
            End If

            ' Any dot is turned into a comma before the text is converted to Double with the
            ' current culture, so 12.5 and 12,5 give the same value where the comma is the decimal
            ' separator. With a total of 17.50, 20 handed over shows 2.50 and 10 shows -7.50.
            Entregadodouble = Replace(TextBoxEntregado.Text, ".", ",")

            Total = TextBoxtotal.Text
            TextBoxdev.Text = Format(Entregadodouble - Total, "0.00")

        Catch ex As Exception

        End Try

    End Sub

    ' Pantalla tactil de teclado num vase calculadora

    Private Sub Buttond1_Click(sender As Object, e As EventArgs) Handles Buttond1.Click
        ' Each digit button replaces a text of just "0" before adding its digit, so pressing 5
        ' after 0 gives 5, not 05. Every change fires TextBoxEntregado_TextChanged, which updates
        ' the change box.
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "1"
    End Sub

    Private Sub Buttond2_Click(sender As Object, e As EventArgs) Handles Buttond2.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "2"
    End Sub

    Private Sub Buttond3_Click(sender As Object, e As EventArgs) Handles Buttond3.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "3"
    End Sub

    Private Sub Buttond4_Click(sender As Object, e As EventArgs) Handles Buttond4.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "4"
    End Sub

    Private Sub Buttond5_Click(sender As Object, e As EventArgs) Handles Buttond5.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "5"
    End Sub

    Private Sub Buttond6_Click(sender As Object, e As EventArgs) Handles Buttond6.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "6"
    End Sub

    Private Sub Buttond7_Click(sender As Object, e As EventArgs) Handles Buttond7.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "7"
    End Sub

    Private Sub Buttond8_Click(sender As Object, e As EventArgs) Handles Buttond8.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "8"
    End Sub

    Private Sub Buttond9_Click(sender As Object, e As EventArgs) Handles Buttond9.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "9"
    End Sub

    ''' <summary>
    ''' Pressing 0 when the box reads 0 clears it and adds 0 again, so the text stays "0".
    ''' </summary>
    Private Sub Buttond0_Click(sender As Object, e As EventArgs) Handles Buttond0.Click
        If TextBoxEntregado.Text.Trim = "0" Then
            TextBoxEntregado.Text = ""
        End If
        TextBoxEntregado.Text = TextBoxEntregado.Text + "0"
    End Sub

    Private Sub Buttondcoma_Click(sender As Object, e As EventArgs) Handles Buttondcoma.Click
        ' The comma is added without the "0" check, so 0 followed by a comma gives "0,", and a
        ' second comma is also accepted.
        TextBoxEntregado.Text = TextBoxEntregado.Text + ","
    End Sub

    ' Boton para abrir el cajon manval
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Builds a new PrintDocument on each click and sends it to the default printer, with
        ' Abrir_Cajon_PrintPage drawing the page. This job is separate from the two ticket
        ' documents.
        Dim pr As New PrintDocument
        AddHandler pr.PrintPage, AddressOf Abrir_Cajon_PrintPage
        pr.Print()
    End Sub


End Class
