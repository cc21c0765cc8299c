' Prints simplified-invoice receipts and reloads an earlier ticket's lines into the sale grid so
' it can be collected. Both PrintPage handlers draw the same receipt from shared form state:
' Tickettx gives the number, implinea gives the pre-formatted item lines and imptotal gives the
' amount. The second handler also picks the next ticket number from the trazas table and prints
' cobradoTexo. Both handlers zero imptotal once they have drawn, so the total and item lines must
' be set before every print. Recovery looks up a ticket's lines in trazas joined to Productos,
' merges them into DataGridViewventa by product name and price, and recomputes TextBoxtotal, while
' keypad buttons type the ticket number into TextBoxtkbus.
Imports System.Data.SqlClient
Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws a one-page receipt for the number already held in Tickettx. yTitulos is a running
    ''' vertical cursor that is advanced after each drawn line, so a new line needs its own
    ''' increment placed after it.
    ''' </summary>
    Private Sub print_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim xmargins As Single = 1.0!
        Dim smallfont As New Font("Arial", 8, FontStyle.Bold)
        Dim yTitulos As Single = 20.0!

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        ' The logo is drawn 75 units high from y 0, and moving the cursor from 20 to 75 starts the
        ' address just below it.
        yTitulos = yTitulos + 55

        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15
        e.Graphics.DrawString("28000 Villa Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15
        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 30


        Dim tickettx2 As String

        tickettx2 = Convert.ToString(Tickettx)


        ' PadLeft fills the number to ten digits, so ticket 42 prints as BK-0000000042.
        e.Graphics.DrawString("Factura simplificada BK-" & tickettx2.PadLeft(10, "0"), New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 20


        e.Graphics.DrawString("Cant Producto            Precio     Total", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 10


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)


        yTitulos = yTitulos + 15

        ' implinea is drawn as one string at a single position, so any line breaks inside it
        ' decide how many rows the items take.
        e.Graphics.DrawString(implinea, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        Dim ivaimp As String
        ' The base treats imptotal as a price that already includes 10% VAT and rounds it to two
        ' decimals. For example, 12.35 / 1.1 = 11.2272… prints as 11.23, and the VAT line then
        ' shows 12.35 − 11.23 = 1.12.
        ivaimp = Format(imptotal / 1.1, "0.00")

        Dim ivaimp2 As String
        ' The VAT is the total less the base after it has been rounded to two decimals.
        ivaimp2 = Format(imptotal - ivaimp, "0.00")
        yTitulos = yTitulos + 15

        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15



        e.Graphics.DrawString("TOTAL          " & Format(imptotal, "0.00") & " €", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 10
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 15

        e.Graphics.DrawString("Base " & ivaimp & "      %IVA 10       IVA " & ivaimp2, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)


        yTitulos = yTitulos + 10

        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 30

        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 15

        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022 ", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 30
        e.Graphics.DrawString("      Pelnovan Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)


        yTitulos = yTitulos + 15
        e.Graphics.DrawString("          CIF: B00000000", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15


        e.HasMorePages = False

        ' Clears the shared total after drawing, so printing again without setting imptotal shows
        ' 0.00 and a base of 0.00.
        imptotal = 0
    End Sub

    ''' <summary>
    ''' Prints a receipt for a collected sale. It first reads the highest TZTicket in trazas to
    ''' choose this receipt's number, then draws the same layout as print_PrintPage with the
    ''' cobradoTexo line added before the date.
    ''' </summary>
    Private Sub imprimirCobradoUnoPorTicket_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles imprimirCobradoUnoPorTicket.PrintPage
        Dim operacionNumeroTicket = New SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionBetania)
        Dim da = New SqlDataAdapter(operacionNumeroTicket)
        Dim dt = New DataTable()

        operacionNumeroTicket.CommandTimeout = 100
        Try
            ' If the query fails, the handler returns before drawing and before Tickettx is
            ' changed.
            da.Fill(dt)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End Try

        ' A MAX aggregate with no GROUP BY returns exactly one row even when trazas is empty, so
        ' Rows(0) exists, and its DBNull in that case is mapped to 0.
        Dim numerodeTicket = If(IsDBNull(dt.Rows(0)("TZTicket")), 0, CInt(dt.Rows(0)("TZTicket")))

        ' A maximum of zero, or none while trazas is empty, starts the numbering at 1.
        If numerodeTicket = 0 Then
            Tickettx = 1
        Else

            ' With a stored maximum of 41, Tickettx becomes 42. Tickettx is the form-level field
            ' that print_PrintPage also reads, so afterwards it holds the number just printed.
            Tickettx = Convert.ToString(dt.Rows(0)("TZTicket"))
            Tickettx = Tickettx + 1
        End If
        Dim tickettx2 As String

        Dim xmargins As Single = 1.0!
        Dim smallfont As New Font("Arial", 8, FontStyle.Bold)
        Dim yTitulos As Single = 20.0!

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        yTitulos = yTitulos + 55

        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15
        e.Graphics.DrawString("28000 Villa Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15
        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 30


        tickettx2 = Convert.ToString(Tickettx)


        e.Graphics.DrawString("Factura simplificada BK-" & tickettx2.PadLeft(10, "0"), New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 20


        e.Graphics.DrawString("Cant Producto            Precio     Total", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15

        e.Graphics.DrawString(implinea, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        Dim ivaimp As String
        ' Same base and VAT split as print_PrintPage: the VAT is the total minus the base already
        ' rounded to two decimals.
        ivaimp = Format(imptotal / 1.1, "0.00")

        Dim ivaimp2 As String
        ivaimp2 = Format(imptotal - ivaimp, "0.00")
        yTitulos = yTitulos + 15


        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15

        e.Graphics.DrawString("TOTAL          " & Format(imptotal, "0.00") & " €", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15

        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 15
        e.Graphics.DrawString("Base " & ivaimp & "      %IVA 10       IVA " & ivaimp2, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)

        yTitulos = yTitulos + 15

        ' cobradoTexo is drawn as a single string under the tax summary, and the cursor then moves
        ' 30 to leave a gap before the date.
        e.Graphics.DrawString(cobradoTexo, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 30
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15

        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15
        e.Graphics.DrawString("        Comunidad Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 30
        e.Graphics.DrawString("          CIF: B00000000", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), xmargins, yTitulos)
        yTitulos = yTitulos + 15


        e.HasMorePages = False

        Dim fette As Double = 0
        ivaimp = 0
        ivaimp2 = 0
        ' Clears the shared total as print_PrintPage does, so the next sale starts from zero.
        imptotal = 0

    End Sub
    ''' <summary>
    ''' The one-per-ticket option can be changed only while ticket printing is checked. Disabling it
    ''' does not clear its Checked state.
    ''' </summary>
    Private Sub CheckBoximptk_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoximptk.CheckedChanged

        If CheckBoximptk.Checked = True Then
            CheckBoxunoportk.Enabled = True
        Else
            CheckBoxunoportk.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the pending-tickets form and hides this one instead of closing it, so the grid and
    ''' text boxes keep their contents.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Buttonpend.Click
        TicketsPendientes.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Loads every line of the typed ticket from trazas into the sale grid, merging it with rows
    ''' that are already there, and then updates the total.
    ''' </summary>
    Private Sub ButtonRecuperar_Click(sender As Object, e As EventArgs) Handles ButtonRecuperar.Click
        ' An empty box stops the lookup before any query runs.
        If TextBoxtkbus.Text = "" Then
            MsgBox("Pon el nº de ticket que quieres añadir para cobrar", MsgBoxStyle.Critical)
            Return
        End If

        Dim dondecobrado = ""
        ' With only-pending checked, the query adds tzcobrado = 'N', so a fully collected ticket
        ' returns no rows and is reported as not found.
        If CheckBoxSoloPend.Checked = True Then
            dondecobrado = " and tzcobrado = 'N'"
        Else
        End If

        Dim operacionbuscarTicket = New SqlCommand("SELECT [TZCantidad] ,Nombre as Producto ,[TZPrecio] ,'0' as total,idProducto,[TZTicket]  , [TZID],tzcobrado
        FROM Trazas inner join Productos on TZIDProducto = IDProducto
        where TZTicket =  @ticket " & dondecobrado & "", ConexionBetania)
        ' The ticket number goes in as a parameter, and only the fixed filter text is concatenated
        ' into the SQL.
        operacionbuscarTicket.Parameters.AddWithValue("@ticket", TextBoxtkbus.Text)
        Dim da = New SqlDataAdapter(operacionbuscarTicket)
        Dim dtbuscarTicket = New DataTable()

        operacionbuscarTicket.CommandTimeout = 100
        Try
            da.Fill(dtbuscarTicket)
        Catch ex As Exception
            MsgBox("Error al buscar el ticket", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End Try

        If dtbuscarTicket.Rows.Count = 0 Then
            MsgBox("No se ha podido encontrar ningun ticket con ese número", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim cobrado As String

        ' The status label comes from the first returned line alone, and any value other than "S"
        ' is shown as pending.
        cobrado = Convert.ToString(dtbuscarTicket.Rows(0)("tzcobrado"))
        If cobrado = "S" Then
            Labelestadoticket.Text = "Ticket cobrado"
        Else
            Labelestadoticket.Text = "Ticket pendiente de cobro"
        End If

        For rec = 0 To dtbuscarTicket.Rows.Count - 1 Step 1

            Dim nombreProducto As String
            Dim idProducto As String
            Dim Ticket As String
            Dim preciorec As String
            Dim cantidad As String
            Dim tzid As String

            nombreProducto = Convert.ToString(dtbuscarTicket.Rows(rec)("Producto"))
            idProducto = Convert.ToString(dtbuscarTicket.Rows(rec)("idProducto"))
            Ticket = Convert.ToString(dtbuscarTicket.Rows(rec)("TZTicket"))
            preciorec = Convert.ToString(dtbuscarTicket.Rows(rec)("TZPrecio"))
            cantidad = Convert.ToString(dtbuscarTicket.Rows(rec)("TZCantidad"))
            tzid = Convert.ToString(dtbuscarTicket.Rows(rec)("TZid"))

            Dim current As Integer = -1
            Dim Current2 As Integer = -1
            Dim sumatotal As Double = 0
            Dim yaexiste As Integer = 0
            Dim indicecurrent As Integer = 0

            ' Scans the grid for rows with the same product name and price. When several rows
            ' match, indicecurrent keeps the last one.
            For Each row As DataGridViewRow In Me.DataGridViewventa.Rows
                Current2 = Current2 + 1
                If row.Cells("Producto").Value = nombreProducto And row.Cells("Precio").Value = preciorec Then
                    yaexiste = yaexiste + 1
                    indicecurrent = Current2

                End If
            Next

            ' A new row gets its columns in this order: quantity, name, price, line total, product
            ' id, ticket, TZID.
            If yaexiste = 0 Then
                Dim agregarproducto = DataGridViewventa.Rows.Add
                DataGridViewventa.Rows(agregarproducto).Cells(0).Value = cantidad
                DataGridViewventa.Rows(agregarproducto).Cells(1).Value = nombreProducto
                DataGridViewventa.Rows(agregarproducto).Cells(2).Value = preciorec
                DataGridViewventa.Rows(agregarproducto).Cells(3).Value = preciorec * cantidad
                DataGridViewventa.Rows(agregarproducto).Cells(4).Value = idProducto
                DataGridViewventa.Rows(agregarproducto).Cells(5).Value = Ticket
                DataGridViewventa.Rows(agregarproducto).Cells(6).Value = tzid
            Else

                current = indicecurrent

                Dim saldocantidad As Double = 0

                ' Quantities are added: if the grid holds 2 and this line has 3, the row shows 5
                ' and a line total of price × 5. Cells 4 to 6 are overwritten with this line's
                ' values, so a merged row keeps the TZID of the last line merged into it.
                saldocantidad = DataGridViewventa.Rows(current).Cells(0).Value
                DataGridViewventa.Rows(current).Cells(0).Value = cantidad + saldocantidad

                DataGridViewventa.Rows(current).Cells(1).Value = nombreProducto
                DataGridViewventa.Rows(current).Cells(2).Value = preciorec

                DataGridViewventa.Rows(current).Cells(3).Value = preciorec * DataGridViewventa.Rows(current).Cells(0).Value
                DataGridViewventa.Rows(current).Cells(4).Value = idProducto
                DataGridViewventa.Rows(current).Cells(5).Value = Ticket
                DataGridViewventa.Rows(current).Cells(6).Value = tzid

            End If

            ' The total is summed again over every grid row after each line, so rows that were in
            ' the grid before the recovery are included.
            Dim totaldecobrar2 As Double = 0
            For Each row As DataGridViewRow In Me.DataGridViewventa.Rows

                totaldecobrar2 = totaldecobrar2 + row.Cells("total").Value

            Next

            Me.TextBoxtotal.Text = Format(totaldecobrar2, "0.00")



        Next

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles ButtonLimpGrid.Click
        ' Empties the sale grid and resets the displayed total to "0", without touching the ticket
        ' number box or the status label.
        DataGridViewventa.Rows.Clear()
        TextBoxtotal.Text = "0"

    End Sub

    ''' <summary>
    ''' Rebuilds the drinks panel with one button for each miArrayimagenes entry whose column 4
    ''' equals category 6 and whose column 5 is "1". Column 0 becomes the button name, column 2 its
    ''' caption and column 3 its tab index.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs)
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Vasos"
        LaCateg = 6

        ' The loop bound is inclusive, so cuantasImagenes is treated as the last valid index of
        ' the array's first dimension.
        For index = 0 To cuantasImagenes Step 1

            If miArrayimagenes(index, 4) = LaCateg And miArrayimagenes(index, 5) = "1" Then
                Dim ninelo As New Button
                ninelo.TextAlign = ContentAlignment.MiddleCenter
                ninelo.Font = New Font("Comic Sans MS", 10)
                ninelo.ForeColor = Color.Black

                ninelo.Text = miArrayimagenes(index, 2)
                ninelo.Name = miArrayimagenes(index, 0)
                ninelo.BackColor = Color.Transparent

                ninelo.Size = New System.Drawing.Size(95, 95)
                ninelo.FlatStyle = FlatStyle.Standard
                ninelo.BackgroundImageLayout = ImageLayout.Zoom

                ' elboton and elbotonCAT are overwritten on each match, so after the loop they
                ' hold the values of the last button added. Every button's click is routed to
                ' ButtonPanelbebidas_Click.
                elboton = miArrayimagenes(index, 0)
                elbotonCAT = miArrayimagenes(index, 4)
                ninelo.TabIndex = miArrayimagenes(index, 3)
                AddHandler ninelo.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(ninelo)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Keypad for the ticket number: each button trims the box and appends its digit. The digits do
    ''' not follow the button numbers (Button17 types 4, Button15 types 6, Button18 types 9), so
    ''' check the handler bodies before rewiring them.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 1
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 2
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 3
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 4
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 5
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 6
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 7
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 8
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 9
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 0
    End Sub

    ''' <summary>
    ''' Clears the typed ticket number so a new one can be entered from the keypad.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles ButtonLimpTk.Click
        TextBoxtkbus.Text = ""
    End Sub


End Class
