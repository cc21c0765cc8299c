' Handlers of the sale form that print a simplified receipt, load an existing ticket's lines into
' the sale grid, save new grid lines to the trazas table and print them, and type digits into the
' ticket search box. A ticket number is the largest TZTicket in trazas plus one, unless a grid row
' already carries a ticket number, in which case that number is reused. DataGridViewventa is the
' shared working set: ButtonRecuperar_Click merges database rows into it and ButtonImprimir_Click
' saves and then clears it. Form-level fields such as implinea, imptotal and Tickettx pass values
' from the click handlers to the print-page handlers.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Drawing
Partial Public Class Venta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one receipt page from implinea (line text), imptotal (total) and cobradoTexo (payment
    ''' text), which other code sets before printing. It works out its own ticket number from
    ''' trazas. A y position is moved down after each string, so content is laid out top to bottom.
    ''' </summary>
    Private Sub imprimirCobradoUnoPorTicket_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles imprimirCobradoUnoPorTicket.PrintPage
        Dim cmdHuecJuntos As New SqlClient.SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionBetania)
        Dim adaptadorJuntos As New SqlClient.SqlDataAdapter(cmdHuecJuntos)
        Dim dthuecJuntos As New DataTable
        cmdHuecJuntos.CommandTimeout = 100
        Try
            ' If the query fails, the handler returns before drawing anything, so the page comes
            ' out blank.
            adaptadorJuntos.Fill(dthuecJuntos)

        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        ' MAX over an empty table still returns one row holding DBNull, so Rows(0) exists and the
        ' null is read as 0.
        Dim numTicket As Integer = If(IsDBNull(dthuecJuntos.Rows(0).Item("TZTicket")), 0, dthuecJuntos.Rows(0).Item("TZTicket"))
        ' Example: a largest ticket of 41 gives 42; an empty table or a maximum of 0 gives 1.
        If numTicket = 0 Then
            Tickettx = 1
        Else
            Tickettx = Convert.ToString(dthuecJuntos.Rows(0).Item("TZTicket"))
            Tickettx = Tickettx + 1
        End If
        ' hh is the x position shared by every text line.
        Dim hh As Single = 1

        Dim lafuente As New Font("Arial", 8, FontStyle.Bold)
        ' laalturatxt is the y cursor: each string is drawn at its current value and the following
        ' line moves it down by 15, 20 or 30.
        Dim laalturatxt As Single = 20
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        ' The logo fills y 0 to 75, so moving the cursor from 20 to 75 puts the first address line
        ' just below it.
        laalturatxt = laalturatxt + 55
        e.Graphics.DrawString("Avenida Principal 1", New System.Drawing.Font("courier new", 10, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("28000 Villaejemplo", New System.Drawing.Font("courier new", 10, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("Telef. 900000000", New System.Drawing.Font("courier new", 10, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 30
        Dim txtnumero As String = Convert.ToString(Tickettx)
        ' The ticket number is zero-padded to ten digits, so 42 prints as BK-0000000042.
        e.Graphics.DrawString("Factura simplificada BK-" + txtnumero.PadLeft(10, "0"c), New System.Drawing.Font("courier new", 9, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 20
        e.Graphics.DrawString("Cant Producto            Precio     Total", New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        ' implinea is drawn as one string at a single y position.
        e.Graphics.DrawString(implinea, New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)

        ' The base takes the 10% IVA out of the total, and the IVA is the total less the rounded
        ' base. For example, a total of 11 gives a base of 10.00 and IVA of 1.00, so base + IVA
        ' is the total.
        Dim laBASE As String = Format(imptotal / 1.1, "0.00")
        Dim elIVA As String = Format(imptotal - CType(laBASE, Double), "0.00")
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        ' The total uses a 14-point font, larger than the other lines, with two decimals.
        e.Graphics.DrawString("TOTAL          " & Format(imptotal, "0.00") & " €", New System.Drawing.Font("courier new", 14, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("Base " + laBASE + "      %IVA 10       IVA " + elIVA, New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("------------------------------------------", New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString(cobradoTexo, New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)

        laalturatxt = laalturatxt + 30
        ' DateTime.Now is turned into text by VB's implicit conversion, so its format follows the
        ' current culture.
        e.Graphics.DrawString(DateTime.Now, New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022", New System.Drawing.Font("courier new", 7, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New System.Drawing.Font("courier new", 9, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15
        e.Graphics.DrawString("        Hostal Ejemplo", New System.Drawing.Font("courier new", 9, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 30
        e.Graphics.DrawString("          CIF: R0000000A", New System.Drawing.Font("courier new", 9, FontStyle.Bold), New System.Drawing.SolidBrush(Color.Black), hh, laalturatxt)
        laalturatxt = laalturatxt + 15

        ' Setting HasMorePages to False ends the job after this page.
        e.HasMorePages = False
        Dim miport As Double = 0
        ' laBASE and elIVA receive 0 as text. imptotal is zeroed so the next receipt's total
        ' starts from nothing.
        laBASE = 0
        elIVA = 0
        imptotal = 0
    End Sub
    ''' <summary>
    ''' The one-per-ticket checkbox can be used only while CheckBoximptk is ticked. Disabling it
    ''' leaves its Checked state as it was.
    ''' </summary>
    Private Sub CheckBoximptk_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoximptk.CheckedChanged
        If CheckBoximptk.Checked = True Then
            CheckBoxunoportk.Enabled = True
        Else
            CheckBoxunoportk.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This form is hidden, not closed, so its grid and fields keep their values while
    ''' TicketsPendientes is shown.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Buttonpend.Click
        TicketsPendientes.Show()
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Loads the lines of the ticket number typed in TextBoxtkbus into the sale grid. It merges
    ''' them with rows already there and then refreshes the total box.
    ''' </summary>
    Private Sub ButtonRecuperar_Click(sender As Object, e As EventArgs) Handles ButtonRecuperar.Click
        Dim soloPend As String = ""
        If CheckBoxSoloPend.Checked = True Then
            ' This fixed text is appended to the WHERE clause so that only rows still marked 'N'
            ' are returned.
            soloPend = " and tzcobrado = 'N'"
        End If
        If TextBoxtkbus.Text = "" Then
            MsgBox("Pon el nº de ticket que quieres añadir para cobrar", vbCritical)
            Exit Sub
        End If

        ' The total column is a '0' placeholder; the grid total is computed below as price times
        ' quantity. The ticket number goes in as a parameter, and only the fixed soloPend text is
        ' concatenated.
        Dim cmdbuscar As New SqlClient.SqlCommand("SELECT [TZCantidad] ,Nombre as Producto ,[TZPrecio] ,'0' as total,idProducto,[TZTicket]  , [TZID],tzcobrado
        FROM Trazas inner join Productos on TZIDProducto = IDProducto
        where TZTicket =  @tzticket " + soloPend + "", ConexionBetania)
        cmdbuscar.Parameters.AddWithValue("@tzticket", TextBoxtkbus.Text)
        Dim Adataxx As New SqlClient.SqlDataAdapter(cmdbuscar)
        Dim dtt As New DataTable
        cmdbuscar.CommandTimeout = 100

        Try
            Adataxx.Fill(dtt)
        Catch ex As Exception
            MsgBox("Error al buscar el ticket", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        If dtt.Rows.Count = 0 Then
            MsgBox("No se ha podido encontrar ningun ticket con ese número", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The status label reflects only the first returned row. With the pending-only filter on,
        ' every row is 'N'.
        Dim estadoticket As String = Convert.ToString(dtt.Rows(0).Item("tzcobrado"))
        If estadoticket = "S" Then
            Labelestadoticket.Text = "Ticket cobrado"
        Else
            Labelestadoticket.Text = "Ticket pendiente de cobro"
        End If

        ' Each database row is matched against the grid by product name and price. A matching row
        ' has its quantity increased; otherwise a new row is added.
        For a = 0 To dtt.Rows.Count - 1

            Dim nombre As String = Convert.ToString(dtt.Rows(a).Item("Producto"))
            Dim idProducto As String = Convert.ToString(dtt.Rows(a).Item("idProducto"))
            Dim tiketProducto As String = Convert.ToString(dtt.Rows(a).Item("TZTicket"))
            Dim precio As String = Convert.ToString(dtt.Rows(a).Item("TZPrecio"))
            Dim cant As String = Convert.ToString(dtt.Rows(a).Item("TZCantidad"))
            Dim id As String = Convert.ToString(dtt.Rows(a).Item("TZid"))

            Dim existe As Integer = -1
            Dim enqfila As Integer = -1
            Dim cantexis As Double = 0

            Dim contVeces As Integer = 0
            Dim vvez As Integer = 0

            ' enqfila tracks the current row index starting at 0. contVeces counts matching rows,
            ' and vvez keeps the index of the last one.
            For Each drOrder As DataGridViewRow In DataGridViewventa.Rows
                enqfila = enqfila + 1
                If drOrder.Cells("Producto").Value = nombre And drOrder.Cells("Precio").Value = precio Then
                    contVeces = contVeces + 1
                    vvez = enqfila

                End If
            Next

            If contVeces = 0 Then
                Dim noQueda As Integer = DataGridViewventa.Rows.Add()


                ' Cells 0 to 6 receive quantity, name, price, line total, product id, ticket
                ' number and trace id, in that order.
                DataGridViewventa.Rows(noQueda).Cells(0).Value = cant
                DataGridViewventa.Rows(noQueda).Cells(1).Value = nombre
                DataGridViewventa.Rows(noQueda).Cells(2).Value = precio
                DataGridViewventa.Rows(noQueda).Cells(3).Value = CType(precio, Double) * CType(cant, Double)

                DataGridViewventa.Rows(noQueda).Cells(4).Value = idProducto
                DataGridViewventa.Rows(noQueda).Cells(5).Value = tiketProducto
                DataGridViewventa.Rows(noQueda).Cells(6).Value = id
            Else
                ' Example: a grid row for a product at 1.50 with quantity 2, merged with a
                ' database row of quantity 3, becomes quantity 5 with a total of 7.50. The ticket
                ' and trace id cells are overwritten with the values from this database row.
                existe = vvez
                Dim zz As Double = DataGridViewventa.Rows(existe).Cells(0).Value


                DataGridViewventa.Rows(existe).Cells(0).Value = CType(cant, Double) + zz
                DataGridViewventa.Rows(existe).Cells(1).Value = nombre
                DataGridViewventa.Rows(existe).Cells(2).Value = precio
                DataGridViewventa.Rows(existe).Cells(3).Value = precio * DataGridViewventa.Rows(existe).Cells(0).Value
                DataGridViewventa.Rows(existe).Cells(4).Value = idProducto
                DataGridViewventa.Rows(existe).Cells(5).Value = tiketProducto
                DataGridViewventa.Rows(existe).Cells(6).Value = id
            End If
            ' The sum covers the whole grid and is recomputed after every merged row. The box
            ' therefore ends with the total of all rows, including those present before the
            ' lookup.
            Dim elaicaja As Double = 0
            For Each drOrder As DataGridViewRow In DataGridViewventa.Rows
                elaicaja = elaicaja + drOrder.Cells("total").Value
            Next
            TextBoxtotal.Text = Format(elaicaja, "0.00")
        Next

    End Sub
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles ButtonLimpGrid.Click
        DataGridViewventa.Rows.Clear()
        ' The grid and the total box are reset together so the displayed total matches an empty
        ' grid.
        TextBoxtotal.Text = "0"

    End Sub

    ''' <summary>
    ''' Rebuilds the drinks panel with one button for each image entry of category 6.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles ButtonPanelVaso.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)

        Labelpanel.Text = "Vasos"
        LaCateg = 6

        ' The loop runs from 0 to cuantasImagenes inclusive. It keeps only entries whose column 4
        ' equals LaCateg and whose column 5 is "1". Column 2 becomes the button text, column 0 its
        ' Name and column 3 its TabIndex.
        For i = 0 To cuantasImagenes
            If miArrayimagenes(i, 4) = LaCateg And miArrayimagenes(i, 5) = "1" Then
                Dim mibotonV As New Button 'With botones, nos sirve para genera botones dinamicos
                mibotonV.TextAlign = ContentAlignment.MiddleCenter
                mibotonV.Font = New Font("Comic Sans MS", 10)
                mibotonV.ForeColor = Color.Black
                mibotonV.Text = miArrayimagenes(i, 2)
                mibotonV.Name = miArrayimagenes(i, 0)
                mibotonV.BackColor = Color.Transparent
                mibotonV.Size = New Size(95, 95)
                mibotonV.FlatStyle = FlatStyle.Standard
                mibotonV.BackgroundImageLayout = ImageLayout.Zoom
                ' elboton and elbotonCAT are overwritten on each match, so after the loop they
                ' hold the last matching entry.
                elboton = miArrayimagenes(i, 0)
                elbotonCAT = miArrayimagenes(i, 4) 'categ para el botonm
                mibotonV.TabIndex = miArrayimagenes(i, 3)

                ' Every generated button shares the ButtonPanelbebidas_Click handler; only Name
                ' and Text differ between them.
                AddHandler mibotonV.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(mibotonV)



            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves each grid line that has no ticket number to trazas under a single ticket number. It
    ''' then prints through Imprimirsincobrartodo_PrintPage and resets the sale screen.
    ''' </summary>
    Private Sub ButtonImprimir_Click(sender As Object, e As EventArgs) Handles ButtonImprimir.Click
        Dim esvacio As Integer = 0
        ' esvacio becomes 1 as soon as the grid yields any row.
        For Each drOrder As DataGridViewRow In DataGridViewventa.Rows

            esvacio = 1
        Next
        If esvacio = 0 Then
            MsgBox("No hay nada que imprimir", vbCritical)
            Exit Sub
        End If

        Dim cantidad As Object
        Dim nombreProducto As Object
        Dim precio As Object
        Dim idProducto As Object
        Dim cmdHuec2 As New SqlClient.SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionBetania)
        Dim adaptador2 As New SqlClient.SqlDataAdapter(cmdHuec2)
        Dim dthuec2 As New DataTable

        cmdHuec2.CommandTimeout = 100

        Try
            adaptador2.Fill(dthuec2)

        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        ' elspr ends with the Ticket value of the last grid row whose Ticket cell is not 0. Rows
        ' with 0 there are treated as new.
        Dim elspr As Integer = 0
        For Each drOrder As DataGridViewRow In DataGridViewventa.Rows
            If drOrder.Cells("Ticket").Value <> 0 Then
                elspr = drOrder.Cells("Ticket").Value
            End If
        Next

        ' With no numbered row, the next number is the largest in trazas plus one. Otherwise the
        ' existing number is reused, so new lines join that ticket.
        If elspr = 0 Then
            If IsDBNull(dthuec2.Rows(0).Item("TZTicket")) OrElse dthuec2.Rows(0).Item("TZTicket") = 0 Then
                Tickettx = 1
            Else
                Tickettx = Convert.ToString(dthuec2.Rows(0).Item("TZTicket"))
                Tickettx = Tickettx + 1
            End If
        Else
            Tickettx = elspr
        End If


        For Each drOrder As DataGridViewRow In DataGridViewventa.Rows
            ' The printed line always starts with the text "  1". The quantity saved to the
            ' database is read later from the cant cell.
            cantidad = "  1"
            nombreProducto = drOrder.Cells("producto").Value
            ' Name padding: the loop runs from 0 to espaciosNombre inclusive, so it adds 21 - length spaces.
            ' For example, "Agua" (4 characters) gets 17 spaces, making a 21-character column.
            Dim espaciosNombre As Integer = Len(Trim(drOrder.Cells("Producto").Value))
            espaciosNombre = 20 - espaciosNombre
            For n = 0 To espaciosNombre
                nombreProducto = nombreProducto & " "
            Next
            precio = drOrder.Cells("precio").Value
            Dim espaciosPrecio As Integer = Len((drOrder.Cells("precio").Value))
            ' The loop runs from 0 to 4 minus the length, so it prepends length-dependent spaces.
            ' "1.5" gets two spaces and becomes "  1.5", while a price of five or more characters
            ' gets none.
            espaciosPrecio = 4 - espaciosPrecio
            For CV = 0 To espaciosPrecio
                precio = " " & precio
            Next

            Dim imptotaltotal As Object = Format(drOrder.Cells("total").Value, "0.00")

            Dim espaciosTotal As Integer = Len(Format(drOrder.Cells("total").Value, "0.00"))
            ' Each pass prepends two spaces, and there are 9 minus the length passes. "3.00" gets
            ' five passes, or ten spaces.
            espaciosTotal = 8 - espaciosTotal
            For paso = 0 To espaciosTotal
                imptotaltotal = "  " & imptotaltotal
            Next
            ' imptotal is added to the padded text; VB converts that text to a number for the
            ' addition.
            imptotal = imptotal + imptotaltotal
            ' implinea is overwritten for each row.
            implinea = cantidad & nombreProducto & precio & imptotaltotal
            nombreProducto = ""
            cantidad = drOrder.Cells("cant").Value
            idProducto = drOrder.Cells("idproducto").Value
            precio = drOrder.Cells("precio").Value
            Dim precioDecimal As Decimal
            ' The dot is replaced by a comma before the implicit conversion to Decimal, so the
            ' result depends on the current culture's decimal separator.
            precioDecimal = Replace(precio, ".", ",")

Reintentar:
            ' Only rows whose Ticket cell is 0 are inserted. Rows loaded by ButtonRecuperar_Click
            ' carry their ticket number and are skipped.
            If drOrder.Cells("Ticket").Value = 0 Then
                ' The command is created after the Reintentar label, so each retry builds a new
                ' command whose parameter collection starts empty.
                Dim cmd As New SqlClient.SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago)
                    values (@fecha,@trabajador,@cantidad,@producto,@param1,@ticket,@pago)", ConexionBetania)
                ' Fill is used to run the INSERT, and dt stays empty.
                Dim Adatax As New SqlClient.SqlDataAdapter(cmd)
                Dim dt As New DataTable
                cmd.CommandTimeout = 100
                Do
                    Try
                        cmd.Parameters.AddWithValue("@fecha", Date.Now)
                        ' If(x, "") sends an empty string where the field is Nothing.
                        cmd.Parameters.AddWithValue("@trabajador", If(accidtra, ""))
                        cmd.Parameters.AddWithValue("@cantidad", If(cantidad, ""))
                        cmd.Parameters.AddWithValue("@producto", If(idProducto, ""))
                        cmd.Parameters.AddWithValue("@param1", precioDecimal)
                        cmd.Parameters.AddWithValue("@ticket", If(Tickettx, ""))
                        cmd.Parameters.AddWithValue("@pago", If(Pagotx, ""))
                        Adatax.Fill(dt)
                        Exit Do
                    Catch ex As Exception
                        Dim aa As String = "No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"
                        Dim result As MsgBoxResult
                        result = MsgBox(aa, vbYesNo)
                        ' Yes jumps back to Reintentar to rebuild and resend the insert. No leaves
                        ' this line unsaved and moves on to the next grid row.
                        If result = vbYes Then
                            ' User chose Yes.
                            GoTo Reintentar
                        Else
                            ' User chose No.
                            Exit Do
                        End If

                    End Try
                Loop
            End If

            ' Per-row values are cleared before the next grid row, and imptotal is zeroed here
            ' too.
            idProducto = ""
            cantidad = 0
            precio = 0
            imptotal = 0
        Next


        ' The document is created for this single print. Print runs the job before the reset
        ' below.
        Dim myPrintDocument As New PrintDocument


        AddHandler myPrintDocument.PrintPage, AddressOf Imprimirsincobrartodo_PrintPage

        myPrintDocument.Print()
        ' After printing, the cash-given and change controls are hidden and zeroed, and the grid
        ' and Entregado are cleared for the next sale.
        Buttonlimp.Visible = False
        TextBoxent.Visible = False
        TextBoxdev.Visible = False

        Labeldev.Visible = False
        Labelent.Visible = False

        Buttonliment.Visible = False
        TextBoxent.Text = "0"
        TextBoxdev.Text = "0"
        TextBoxtotal.Text = "0"
        DataGridViewventa.Rows.Clear()
        Entregado = 0

    End Sub
    ''' <summary>
    ''' Each keypad button appends one digit to the trimmed search text; for example, "12" followed
    ''' by this button gives "121".
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Buttonel1.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 1
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Buttonel2.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 2
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Buttonel3.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 3
    End Sub
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Buttonel4.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 4
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Buttonel5.Click
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 5
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Buttonel6.Click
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
        ' Zero is appended like the other digits, so a leading zero remains in the text sent as
        ' the ticket parameter.
        TextBoxtkbus.Text = Trim(TextBoxtkbus.Text) & 0
    End Sub
End Class
