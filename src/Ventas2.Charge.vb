Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finishes the sale in the grid: it picks one ticket number for every row, writes each unsaved
    ''' row to trazas under that number, prints, and then clears the screen for the next sale.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ''IMPRIMOR
        Dim haylinea As Integer = 0
        ' Only checks that the grid has at least one row, so an empty sale stops here before any
        ' database or printer work.
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            haylinea = 1
        Next

        If haylinea = 0 Then
            MsgBox("No hay nada que imprimir", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim ConsultaTicket As New SqlClient.SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionCalrirel)
        Dim AdaptadorTicket As New SqlClient.SqlDataAdapter(ConsultaTicket)
        Dim ultimoticket As New DataTable
        ConsultaTicket.CommandTimeout = 100
        Try
            ' If the ticket query fails, the method leaves before anything is saved or printed,
            ' and the grid keeps its rows.
            AdaptadorTicket.Fill(ultimoticket)

        Catch ex As Exception
            MsgBox("No se ha podido obtener el numero de ticket", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        Dim ptienenticket As Integer = 0
        For Each fila As DataGridViewRow In DataGridViewventa.Rows

            ' Rows already saved carry their ticket number, so the whole sale reuses it. If
            ' several rows have different numbers, the last one read wins.
            If fila.Cells("Ticket").Value <> 0 Then
                ptienenticket = fila.Cells("Ticket").Value
            End If
        Next

        If ptienenticket = 0 Then
            ' An empty trazas table gives NULL here, so numbering starts at 1. Otherwise it takes
            ' the highest stored ticket plus one; for example, a maximum of 41 gives ticket 42.
            If IsDBNull(ultimoticket.Rows(0).Item("TZTicket")) OrElse ultimoticket.Rows(0).Item("TZTicket") = 0 Then
                Tickettx = 1
            Else
                Tickettx = Convert.ToString(ultimoticket.Rows(0).Item("TZTicket"))
                Tickettx = Tickettx + 1
            End If
        Else
            Tickettx = ptienenticket

        End If
        ' For each row, first a fixed-width print line is built, then the row is saved to trazas.
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            ''impresora
            Dim implinea27 As Object
            Dim impnombre As Object
            Dim impprecio As Object
            Dim imptot As Object
            implinea27 = "  1"
            impnombre = fila.Cells("producto").Value
            ' The name is padded to roughly 21 characters. For "Cafe", lp = 20 - 4 = 16 and the
            ' loop runs 0 to 16, adding 17 spaces. A name longer than 20 gets no padding, because
            ' the loop does not run for a negative end.
            Dim lp As Integer = Len(Trim(fila.Cells("Producto").Value))
            lp = 20 - lp
            For ip As Integer = 0 To lp
                impnombre = impnombre & " "
            Next
            impprecio = fila.Cells("precio").Value
            ' The price is padded on the left. "1.5" has length 3, so pp = 1 and two spaces are
            ' added.
            Dim pp As Integer = Len(fila.Cells("precio").Value)
            pp = 4 - pp
            For ip As Integer = 0 To pp
                impprecio = " " & impprecio
            Next
            imptot = Format(fila.Cells("total").Value, "0.00")
            ' Each pass adds two spaces. A total of "1.50" gives tp = 4 and five passes, so ten
            ' spaces go before it.
            Dim tp As Integer = Len(Format(fila.Cells("total").Value, "0.00"))
            tp = 8 - tp
            For ip As Integer = 0 To tp
                imptot = "  " & imptot
            Next
            imptotal = imptotal + imptot

            ' The finished line goes into implinea, where the print handler can pick it up.
            implinea = implinea27 & impnombre & impprecio & imptot


            ''GUARDAR EN BBDD
            impnombre = ""
            Dim cantidad, idprod, preciopro As Object
            cantidad = fila.Cells("cant").Value
            idprod = fila.Cells("idproducto").Value
            preciopro = fila.Cells("precio").Value
            ' The dot becomes a comma before the Decimal conversion, which follows the current
            ' culture. With a comma decimal separator, "1.5" reads as 1.5.
            Dim preciopro2 As Decimal = Replace(preciopro, ".", ",")

            ' The condition itself never changes inside the loop. The loop only ends through Exit
            ' Do, after a successful insert or when the user answers No. Rows that already have a
            ' ticket are skipped, so they are not stored twice.
            Do While fila.Cells("Ticket").Value = 0
                Dim ConsultaTraza As New SqlClient.SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago)
                    values (@fecha,@trabajador,@cantidad,@idprod,@param1,@ticket,@pago)", ConexionCalrirel)

                Dim AdaptadorTraza As New SqlClient.SqlDataAdapter(ConsultaTraza)
                Dim tablaTraza As New DataTable
                ConsultaTraza.CommandTimeout = 100
                ' A new command is built on each retry, so the parameters are added fresh every
                ' time. Most values are sent as strings.
                ConsultaTraza.Parameters.AddWithValue("@fecha", CStr(Date.Now))
                ConsultaTraza.Parameters.AddWithValue("@trabajador", "" & accidtra)
                ConsultaTraza.Parameters.AddWithValue("@cantidad", "" & cantidad)
                ConsultaTraza.Parameters.AddWithValue("@idprod", "" & idprod)
                ConsultaTraza.Parameters.AddWithValue("@ticket", "" & Tickettx)
                ConsultaTraza.Parameters.AddWithValue("@pago", "" & Pagotx)
                Try
                    ConsultaTraza.Parameters.AddWithValue("@param1", preciopro2)
                    ' Fill is used here to execute the insert; the result table stays empty.
                    AdaptadorTraza.Fill(tablaTraza)
                    Exit Do
                Catch ex As Exception

                    Dim AccesodenegadoBBDD As String = "No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"

                    ' Yes repeats the insert. Any other answer leaves this row unsaved, and the
                    ' code moves on to the next row.
                    Select Case MsgBox(AccesodenegadoBBDD, MsgBoxStyle.YesNo)
                        Case MsgBoxResult.Yes
                        Case Else
                            Exit Do
                    End Select
                End Try
            Loop
            idprod = ""
            cantidad = 0
            preciopro = 0
            ' The per-row values are reset before the next row is read.
            imptotal = 0

        Next

        ' The page content comes from Imprimirsincobrartodo_PrintPage, which is attached just
        ' before Print.
        Dim pdPrintdocument As New PrintDocument()
        AddHandler pdPrintdocument.PrintPage, AddressOf Imprimirsincobrartodo_PrintPage
        pdPrintdocument.Print()
        ' After printing, the payment controls are hidden and the totals are set to zero. Clearing
        ' the grid means the next sale starts empty.
        Buttonlimp.Visible = False
        TextBoxent.Visible = False
        TextBoxdev.Visible = False
        Labeldev.Visible = False
        Labelent.Visible = False
        TextBoxent.Text = "0"
        TextBoxdev.Text = "0"
        TextBoxtotal.Text = "0"
        DataGridViewventa.Rows.Clear()
        Entregado = 0
    End Sub
    ''' <summary>
    ''' Records a cash withdrawal or payment in Retiradas, using an amount and a name asked from the
    ''' user.
    ''' </summary>
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles Button10.Click
        Dim cantra As Double = 0

        Try
            ' Cancelling, or typing text that is not a number, makes the conversion fail. The
            ' error is swallowed, cantra stays 0, and the check below rejects it.
            cantra = Replace(InputBox("¿Que cantidad se va a retirar o pagar?"), ".", ",")


        Catch ex As Exception

        End Try

        If cantra = 0 Then
            MsgBox("Escribe la candidad", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim nombrerat As String
        nombrerat = InputBox("¿Quien va a hacer la retirirada o que vas a pagar?")

        If nombrerat = "" Then
            MsgBox("Escribe quien los retira", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The amount is turned back into a string with a comma decimal, then converted to Decimal
        ' under the current culture.
        Dim cantra2 As Decimal = Replace(cantra, ".", ",")
        Dim ConsultaRhora As New SqlClient.SqlCommand("insert into Retiradas ([RECantidad],[RENombre],[REFecha],REUsuario ) 
        values (@param1,@param2, @param3, @param4 )", ConexionCalrirel)
        Dim AdaptadorRhora As New SqlClient.SqlDataAdapter(ConsultaRhora)
        Dim tablaRhora As New DataTable
        ConsultaRhora.CommandTimeout = 100
        ConsultaRhora.Parameters.AddWithValue("@param1", cantra2)
        ConsultaRhora.Parameters.AddWithValue("@param2", nombrerat)
        ConsultaRhora.Parameters.AddWithValue("@param3", CStr(Date.Now))
        ConsultaRhora.Parameters.AddWithValue("@param4", "" & accidtra)
        Try
            ' Fill executes the insert. On failure the user is told, and nothing else changes.
            AdaptadorRhora.Fill(tablaRhora)
        Catch ex As Exception
            MsgBox("No se ha podido añadir la retirada o pago", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        MsgBox("Retirada o pago añadido con exito")
    End Sub
    ''' <summary>
    ''' Takes one unit of productotx at price Preciotx off the sale grid, then recalculates the grid
    ''' total.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click ''Click en aceptar venta
        Dim cantidadproductos As Integer = -1 'producto que compra el cliente
        Dim contador As Integer = -1 'todos los productos que hay en el datagrid
        Dim elprecio As Double = 0
        Dim amarillays As Integer = 0
        ' After this loop, cantidadproductos holds the index of the last row, or -1 for an empty
        ' grid.
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            cantidadproductos = cantidadproductos + 1
        Next
        ' elprecio is used as a quantity of 1, not as a price.
        elprecio = elprecio + 1
        Dim localizafila As Integer = -1
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            contador = contador + 1
            ' A row matches only when both product and price agree. With duplicates, localizafila
            ' keeps the index of the last match.
            If fila.Cells("Producto").Value = productotx And fila.Cells("Precio").Value = Preciotx Then
                amarillays = amarillays + 1
                localizafila = contador
            End If
        Next

        ' A product that is not in the grid leaves the method with nothing changed.
        If localizafila = -1 Then Exit Sub
        If amarillays = 0 Then
            Dim idx As Integer = DataGridViewventa.Rows.Add
            DataGridViewventa.Rows(idx).Cells(0).Value = elprecio
            DataGridViewventa.Rows(idx).Cells(1).Value = productotx
            DataGridViewventa.Rows(idx).Cells(2).Value = Preciotx
            DataGridViewventa.Rows(idx).Cells(3).Value = Preciotx * elprecio
            DataGridViewventa.Rows(idx).Cells(4).Value = IDproductotx
            DataGridViewventa.Rows(cantidadproductos).Cells(5).Value = 0
            DataGridViewventa.Rows(cantidadproductos).Cells(6).Value = 0
            DataGridViewventa.Rows(idx).Cells(7).Value = elbotonCAT
        Else
            If cantidadproductos <> localizafila Then ''el producto ya existe crece SI NO existe decrece
                cantidadproductos = localizafila

            End If
            ' The quantity drops by one and the total becomes price × new quantity. For example, 3
            ' units at 1.5 become 2 units with a total of 3.0.
            Dim CantidaExiste As Double = DataGridViewventa.Rows(cantidadproductos).Cells(0).Value
            CantidaExiste = CantidaExiste - 1
            DataGridViewventa.Rows(cantidadproductos).Cells(0).Value = CantidaExiste
            DataGridViewventa.Rows(cantidadproductos).Cells(1).Value = productotx
            DataGridViewventa.Rows(cantidadproductos).Cells(2).Value = Preciotx
            DataGridViewventa.Rows(cantidadproductos).Cells(3).Value = Preciotx * DataGridViewventa.Rows(cantidadproductos).Cells(0).Value
            DataGridViewventa.Rows(cantidadproductos).Cells(4).Value = IDproductotx
            DataGridViewventa.Rows(cantidadproductos).Cells(5).Value = 0
            DataGridViewventa.Rows(cantidadproductos).Cells(6).Value = 0
            DataGridViewventa.Rows(cantidadproductos).Cells(7).Value = elbotonCAT
            ' A row that reaches 0 units is removed from the sale.
            If DataGridViewventa.Rows(cantidadproductos).Cells(0).Value = 0 Then
                DataGridViewventa.Rows.Remove(DataGridViewventa.Rows(cantidadproductos))
            End If
        End If

        ''TOTAL 
        Dim sumador2 As Double = 0
        ' The total box is rebuilt from every row's total column, shown with two decimals.
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            sumador2 = sumador2 + fila.Cells("total").Value
        Next
        TextBoxtotal.Text = Format(sumador2, "0.00")
    End Sub

    Private Sub Buttonlimp_Click_1(sender As Object, e As EventArgs) Handles Buttonlimp.Click
        Dim cobrotx As Decimal = TextBoxtotal.Text
        ' A zero total stops before the payment screen opens.
        If cobrotx = 0 Then
            MsgBox("No hay nada que cobrar", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' cantcobro carries the amount due to Cobro.
        cantcobro = cobrotx
        ' Opened modally, so this screen waits until the payment is closed; the next charge opens
        ' a new one.
        Cobro.ShowDialog()
        Cobro.Dispose()
    End Sub
End Class
