' Handles the sale grid of the sales form: lowering a product's quantity, recording the charge in
' the trazas table, and drawing the printed ticket. Buttonmenos_Click reads the product chosen
' elsewhere (productotx, Preciotx, IDproductotx, elbotonCAT), changes its grid row and recomputes
' the total. Buttonlimp_Click takes a ticket number, inserts or updates one trazas record per grid
' row, can print, shows the change and resets the form. Tickettx, Pagotx, implinea and imptotal
' carry values from the charge routine to the page-drawing code. Pagotx must be set before
' charging.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class Venta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each command runs through SqlDataAdapter.Fill, which opens this connection when it is closed
    ''' and closes it again afterwards.
    ''' </summary>
    Private ConexionBetania As New SqlConnection(CadenaConexionBetania)
    ''' <summary>
    ''' These hold the currently selected product, which Buttonmenos_Click uses to find the matching
    ''' grid row.
    ''' </summary>
    Dim Entregado, productotx, IDproductotx, Preciotx As Object
    Dim elbotonCAT As Object
    ''' <summary>
    ''' Tickettx is set while charging and zero-padded on the ticket. Pagotx holds the payment code
    ''' that is stored in TZPago and mapped to text before printing.
    ''' </summary>
    Dim Tickettx, Pagotx As Object
    ''' <summary>
    ''' Overwritten for each row while charging, so after the loop it holds only the last row's
    ''' formatted line.
    ''' </summary>
    Dim implinea As Object

    ''' <summary>
    ''' Lowers by one the quantity of the row whose product and price match the current selection,
    ''' removes the row when it reaches zero, then resums the grid total.
    ''' </summary>
    Private Sub Buttonmenos_Click(sender As Object, e As EventArgs) Handles Buttonmenos.Click

        Dim Cont As Integer = -1
        Dim cont1 As Integer = -1
        Dim Cant As Double = 0
        Dim Q As Integer = 0
        ' Counting from -1 leaves Cont at the last row index, or at -1 for an empty grid.
        For Each RowG As DataGridViewRow In DataGridViewventa.Rows
            Cont = Cont + 1
        Next
        Cant = Cant + 1

        Dim ExisteCant As Integer = -1
        ' If several rows match, ExisteCant keeps the index of the last one, and that row is the
        ' one changed.
        For Each row As DataGridViewRow In DataGridViewventa.Rows
            cont1 = cont1 + 1
            If row.Cells("Producto").Value = productotx And row.Cells("Precio").Value = Preciotx Then
                Q = Q + 1
                ExisteCant = cont1
            End If

        Next

        ' A product that is not in the grid leaves the grid and the total untouched.
        If ExisteCant = -1 Then
            Exit Sub
        End If

        Dim neg As Integer
        Dim nega As Double
        If Q = 0 Then
            neg = DataGridViewventa.Rows.Add()
            DataGridViewventa.Rows(neg).Cells(0).Value = Cant
            DataGridViewventa.Rows(neg).Cells(1).Value = productotx
            DataGridViewventa.Rows(neg).Cells(2).Value = Preciotx
            DataGridViewventa.Rows(neg).Cells(3).Value = Preciotx * Cant
            DataGridViewventa.Rows(neg).Cells(4).Value = IDproductotx
            DataGridViewventa.Rows(Cont).Cells(5).Value = 0
            DataGridViewventa.Rows(Cont).Cells(6).Value = 0
            DataGridViewventa.Rows(neg).Cells(7).Value = elbotonCAT
        Else
            ' Cont is moved from the last row to the matched row, so the edits below land on the
            ' matched row.
            If Not Cont = ExisteCant Then
                Cont = ExisteCant
            End If
            nega = DataGridViewventa.Rows(Cont).Cells(0).Value
            DataGridViewventa.Rows(Cont).Cells(0).Value = nega - 1
            DataGridViewventa.Rows(Cont).Cells(1).Value = productotx
            DataGridViewventa.Rows(Cont).Cells(2).Value = Preciotx
            ' The line total is rebuilt from the new quantity. For example, a quantity of 3 at
            ' 1.50 becomes 2, giving a total of 3.00.
            DataGridViewventa.Rows(Cont).Cells(3).Value = Preciotx * DataGridViewventa.Rows(Cont).Cells(0).Value
            DataGridViewventa.Rows(Cont).Cells(4).Value = IDproductotx
            DataGridViewventa.Rows(Cont).Cells(5).Value = 0
            DataGridViewventa.Rows(Cont).Cells(6).Value = 0
            DataGridViewventa.Rows(Cont).Cells(7).Value = elbotonCAT
            ' Rows are removed only when the quantity lands exactly on 0.
            If DataGridViewventa.Rows(Cont).Cells(0).Value = 0 Then
                DataGridViewventa.Rows.Remove(DataGridViewventa.Rows(Cont))
            End If
        End If

        Dim tot As Double
        tot = 0
        ' The total is summed again from every remaining row, so the text box stays in step with
        ' the grid.
        For Each rw As DataGridViewRow In DataGridViewventa.Rows
            tot = tot + rw.Cells("total").Value
        Next
        TextBoxtotal.Text = Format(tot, "0.00")

    End Sub

    ''' <summary>
    ''' Charges the grid. It reuses the ticket of rows already stored or takes a new number, writes
    ''' each row to trazas, can print, shows the change and clears the form.
    ''' </summary>
    Private Sub Buttonlimp_Click(sender As Object, e As EventArgs) Handles Buttonlimp.Click

        Dim string_1, string_2, string_3, string_4 As Object
        ' The highest stored ticket number is the base for a new ticket. If this query fails,
        ' nothing is written.
        Dim comando As New SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionBetania)
        Dim adap As New SqlDataAdapter(comando)
        Dim ds As New DataTable
        comando.CommandTimeout = 100
        Try
            adap.Fill(ds)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        Dim hayticket As Integer
        hayticket = 0
        ' A nonzero Ticket cell marks a row already saved. The last such value becomes the ticket
        ' to reuse.
        For Each R As DataGridViewRow In DataGridViewventa.Rows
            If Not R.Cells("Ticket").Value = 0 Then
                hayticket = R.Cells("Ticket").Value
            End If
        Next
        ' With no saved rows, the new ticket is the maximum plus one. A maximum of 41 gives 42,
        ' and an empty table gives "" and then "0", which yields 1.
        If hayticket = 0 Then
            Tickettx = Convert.ToString(ds.Rows(0)("TZTicket"))
            If Tickettx = "" Then Tickettx = "0"
            Tickettx = Tickettx + 1
        Else
            Tickettx = hayticket
        End If

        HayComidab = 0
        cuantosvasos = 0
        cuantosvasos = 0
        For Each Row As DataGridViewRow In DataGridViewventa.Rows
            '19/03/22 COMO NO SE IMPRIME COMIDA, LA CANTIDAD PASA A 1
            string_2 = "  1"
            string_1 = Row.Cells("producto").Value

            Dim n, co As Object
            Dim long_nombre As Integer
            ' Padding runs from 0 to 20 minus the trimmed length, so a 4-letter name gets 17
            ' spaces and becomes 21 characters. Longer names get no padding and are not cut.
            long_nombre = Len(Trim(Row.Cells("Producto").Value))
            long_nombre = 20 - long_nombre
            For i As Integer = 0 To long_nombre
                string_1 = string_1 & " "
            Next
            Dim long_precio As Integer
            string_3 = Row.Cells("precio").Value
            long_precio = Len(Row.Cells("precio").Value)
            long_precio = 4 - long_precio
            ' Prices are padded on the left to 5 characters. "1.5" has length 3, so it gets 2
            ' spaces.
            For i As Integer = 0 To long_precio
                string_3 = " " & string_3
            Next
            Dim long_total As Integer
            string_4 = Format(Row.Cells("total").Value, "0.00")
            long_total = Len(Format(Row.Cells("total").Value, "0.00"))
            long_total = 8 - long_total
            ' Totals are formatted to two decimals and padded to 9 characters. "1.50" gets 5
            ' leading spaces.
            For i As Integer = 0 To long_total
                string_4 = " " & string_4
            Next

            imptotal = imptotal + string_4

            implinea = string_2 & string_1 & string_3 & string_4
            string_1 = ""

            n = Row.Cells("cant").Value
            Dim g = Row.Cells("idproducto").Value
            co = Row.Cells("precio").Value
            ' The dot becomes a comma before the conversion to Decimal, so "1.5" is read as 1,5
            ' under a culture that uses a comma for decimals.
            Dim t As Decimal = Replace(co, ".", ",")

            ' The loop repeats only when an insert fails and the user chooses Yes. Every other
            ' path leaves it.
            While True
                If Row.Cells("Ticket").Value = 0 Then
                    ' Rows with no ticket are inserted as new records that are already charged
                    ' (TZCobrado 'S').
                    Dim consulta As New SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,TZCobrado)
                            values (@fecha,@trabajador,@cantidad,@producto,@param1,@ticket,@pago,'S')", ConexionBetania)
                    consulta.Parameters.AddWithValue("@fecha", CStr(DateTime.Now))
                    consulta.Parameters.AddWithValue("@trabajador", Convert.ToString(accidtra))
                    consulta.Parameters.AddWithValue("@cantidad", Convert.ToString(n))
                    consulta.Parameters.AddWithValue("@producto", Convert.ToString(g))
                    consulta.Parameters.AddWithValue("@ticket", Convert.ToString(Tickettx))
                    consulta.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                    Dim adaptador As New SqlDataAdapter(consulta)
                    Dim ds2 As New DataTable
                    consulta.CommandTimeout = 100

                    Try
                        ' @param1 is added inside the Try. Each pass of the loop builds a fresh
                        ' command, so it is never added twice to the same command.
                        consulta.Parameters.AddWithValue("@param1", t)
                        adaptador.Fill(ds2)
                        ' Writing the ticket into the row marks it as saved, so the form treats it
                        ' as stored from here on.
                        Row.Cells("Ticket").Value = Tickettx
                        Exit While
                    Catch ex As Exception
                        Dim texto As String = "No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"
                        Dim resultado As MsgBoxResult = MsgBox(texto, MsgBoxStyle.YesNo)
                        ' Yes retries the insert. No skips this row, and the charge goes on with
                        ' the next row.
                        If resultado = MsgBoxResult.Yes Then
                        Else
                            Exit While
                        End If
                    End Try
                Else
                    ' Rows that already have a ticket are updated by TZID. The update marks them
                    ' charged and records the payment code, the charging worker and the charging
                    ' time.
                    Dim tzidtx As Object = Row.Cells("TZID").Value
                    Dim consulta As New SqlCommand("update trazas set TZCantidad = @cantidad,TZPago = @pago,TZIDTrabajadorCobro = @trabajador,
                            TZFechaCobro = @fecha,TZCobrado = 'S'
                            where tzid = @tzid", ConexionBetania)
                    consulta.Parameters.AddWithValue("@cantidad", Convert.ToString(n))
                    consulta.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                    consulta.Parameters.AddWithValue("@trabajador", Convert.ToString(accidtra))
                    consulta.Parameters.AddWithValue("@fecha", CStr(DateTime.Now))
                    consulta.Parameters.AddWithValue("@tzid", Convert.ToString(tzidtx))
                    Dim adaptador As New SqlDataAdapter(consulta)
                    Dim ds2 As New DataTable
                    consulta.CommandTimeout = 100
                    Try
                        adaptador.Fill(ds2)
                    Catch ex As Exception
                        MsgBox("No se ha podido actualizar el ticket", MsgBoxStyle.Critical)
                        ' A failed update leaves the whole routine, so the rest of the rows, the
                        ' change display and the reset are skipped.
                        Exit Sub
                    End Try
                    Exit While
                End If
            End While

            g = ""
            n = 0
            co = 0

            imptotal = 0
        Next


        imptotal = 0
        ' A ticket is printed only when ticket printing is on and the other checkbox is off.
        ' Payment codes other than "0", "1" and "2" keep the previous cobradoTexo.
        If CheckBoximptk.Checked = True And CheckBoxunoportk.Checked = False Then
            Select Case Pagotx
                Case "0"
                    cobradoTexo = "Cobrado en efectivo"
                Case "1"
                    cobradoTexo = "Cobrado con tarjeta"
                Case "2"
                    cobradoTexo = "Invitación"
            End Select
            Dim docu As New PrintDocument
            AddHandler docu.PrintPage, AddressOf Printsincomida_PrintPage
            docu.Print()
            cuantosvasos = 0
        End If
        ' The change is the amount handed over less the total. For example, 20 handed over on a
        ' total of 12.50 gives 7.50.
        Dim aenviar As Double = TextBoxtotal.Text
        TextBoxdev.Text = Format(((TextBoxEntregado.Text.Trim()) - aenviar), "0.00")
        MsgBox("Entregando: " & TextBoxEntregado.Text.Trim() + vbLf + "Cambio: " & TextBoxdev.Text)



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

        Buttonliment.Visible = False
        TextBoxent.Text = "0"
        TextBoxdev.Text = "0"
        TextBoxtotal.Text = "0"
        ' Clearing the grid drops every row's Ticket and TZID, so the next sale starts with a new
        ' ticket number.
        DataGridViewventa.Rows.Clear()
        Entregado = 0
        cobradoTexo = "Pendiente de cobro"

        Buttonlimp.Visible = False
        TextBoxEntregado.Text = "0"
        TextBoxEntregado.Visible = False


    End Sub

    ''' <summary>
    ''' Draws a single-page ticket: the logo, the header lines, the zero-padded ticket number, the
    ''' stored item line, the total with its VAT split, the current time and the footer. Y moves
    ''' down after each line.
    ''' </summary>
    Private Sub print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim X As Single
        X = 1
        Dim drawFont As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim Y As Single = 20

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        Y = Y + 55

        Dim par As New Font("courier new", 10, FontStyle.Bold)
        Dim pen As New SolidBrush(Color.Black)
        Dim par9 As New Font("courier new", 9, FontStyle.Bold)
        Dim par14 As New Font("courier new", 14, FontStyle.Bold)
        e.Graphics.DrawString("Calle Mayor, 1", par, pen, X, Y)
        Y = Y + 15
        e.Graphics.DrawString("28000 Villaejemplo", par, pen, X, Y)
        Y = Y + 15
        e.Graphics.DrawString("Telef. 910000000", par, pen, X, Y)
        Y = Y + 30

        Dim tx As String
        tx = Convert.ToString(Tickettx)
        ' The ticket number is padded to ten digits, so 42 prints as 0000000042.
        tx = tx.PadLeft(10, "0")
        e.Graphics.DrawString("Factura simplificada BK-" & tx, par9, pen, X, Y)
        Y = Y + 20

        Dim par1 As New Font("courier new", 7, FontStyle.Bold)
        Dim pen1 As New SolidBrush(Color.Black)
        e.Graphics.DrawString("Cant Producto            Precio     Total", par1, pen1, X, Y)
        Y = Y + 10
        e.Graphics.DrawString("------------------------------------------", par1, pen1, X, Y)
        Y = Y + 15
        ' Only the line held in implinea is drawn, so the body shows one item line.
        e.Graphics.DrawString(implinea, par1, pen1, X, Y)

        Dim implineabase As String
        ' Prices include 10% VAT, so the base is total / 1.1, rounded to 2 decimals, and the VAT
        ' is the total less that base. For a total of 12.50, the base is 11.36 and the VAT is
        ' 1.14.
        implineabase = Format(imptotal / 1.1, "0.00")
        Dim implineaiva As String
        ' 10/11/21 MODIFICACION CALCULO
        ' El IVA = TOTAL / 11
        ' El TOTAL sin IVA = Restar el IVA al TOTAL
        implineaiva = Format(imptotal - implineabase, "0.00")

        Y = Y + 15
        e.Graphics.DrawString("------------------------------------------", par1, pen1, X, Y)
        Y = Y + 15
        e.Graphics.DrawString("TOTAL          " & Format(imptotal, "0.00") & " €", par14, pen, X, Y)
        Y = Y + 10
        e.Graphics.DrawString("------------------------------------------", par1, pen1, X, Y)
        Y = Y + 15
        Dim linea As String = "Base " & implineabase & "      %IVA 10       " & "IVA " & implineaiva
        e.Graphics.DrawString(linea, par1, pen1, X, Y)
        Y = Y + 10
        e.Graphics.DrawString("------------------------------------------", par1, pen1, X, Y)
        Y = Y + 30
        e.Graphics.DrawString(DateTime.Now(), par1, pen1, X, Y)
        Y = Y + 15
        e.Graphics.DrawString("Valido solo 1,2 3 de julio del 2022 ", par1, pen1, X, Y)
        Y = Y + 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", par9, pen, X, Y)
        Y = Y + 30
        e.Graphics.DrawString("      Pelnovan AlleVik", par9, pen, X, Y)
        Y = Y + 15
        e.Graphics.DrawString("          CIF: R0000000X", par9, pen, X, Y)
        Y = Y + 15
        ' The ticket always fits on one page, so no further PrintPage call is requested.
        e.HasMorePages = False
        imptotal = 0
        ' The fonts and brushes are created on each call, so they are disposed here to release
        ' their GDI resources.
        drawFont.Dispose()
        par.Dispose()
        pen.Dispose()
        par9.Dispose()
        par14.Dispose()
        par1.Dispose()
        pen1.Dispose()

    End Sub
End Class
