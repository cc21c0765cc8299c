' Handles two buttons of the sales form. The first writes every row of the sale grid to the trazas
' table as an invitation (payment code 2), tagged with whoever authorized it. The second fills the
' product panel with buttons for a single category. The invitation path asks for the authorizer,
' picks one ticket number for the whole grid, inserts new rows or updates rows that already carry
' a ticket, prints, and then resets the form. Its two branches differ on the one-per-ticket
' checkbox: checked gives quantity 1 and one print per row, unchecked gives the grid quantity and
' at most one print at the end. Ticket number, payment code, receipt line and printed status live
' in form-level variables (Tickettx, Pagotx, implinea, cobradoTexo) that are set before each print
' starts.
Imports System.Data.SqlClient


Partial Public Class Venta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to column 0 of each matching array row in ButtonSalidaP_Click, so after the loop it
    ''' holds the value from the last button created.
    ''' </summary>
    Dim elboton As Object
    ''' <summary>
    ''' Category filter for building the panel; ButtonSalidaP_Click sets it to 8 and compares it
    ''' with column 4 of miArrayimagenes.
    ''' </summary>
    Dim LaCateg As Object


    ''' <summary>
    ''' Saves the grid as an invitation. Nothing is written unless a non-empty authorizer is
    ''' entered, and cancelling the input box also returns an empty string, so it aborts too.
    ''' </summary>
    Private Sub ButtonFact_Click(sender As Object, e As EventArgs) Handles ButtonFact.Click

        Dim cantidadTexto As Object 'Cuando vale los palines
        Dim nombreProducto As Object
        Dim precioLinea As Object
        Dim totalLinea As Object
        Dim invita As String

        ''''Aqui Quiero que te asegures de que quien autoriza la invitación esta puesto
        invita = InputBox("Introduce quien autoriza la invitación", , )
        ' Set before the authorizer check, so Pagotx stays 2 even when the user aborts; every
        ' insert, every update and the printed status below use this value.
        Pagotx = 2
        If invita = "" Then
            MsgBox("Hay que poner quien autoriza la invitacion", vbCritical)
            Cursor = Cursors.Default
            Exit Sub
        Else
            ' Checked: every row is stored with quantity 1 and gets its own print job inside the
            ' loop. Unchecked: the grid's cant value is stored and at most one print job runs
            ' after all rows.
            If CheckBoxunoportk.Checked = True Then
                ' Reads the highest ticket number so far, because a new ticket takes the next
                ' number; on failure the method stops before anything is written.
                Dim Cmd As New SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionCalrirel)
                Dim Da As New SqlDataAdapter(Cmd)
                Dim Dt As New DataTable
                Cmd.CommandTimeout = 100
                Try
                    Da.Fill(Dt)
                Catch ex As Exception
                    MsgBox("No se ha podido obtener el numero de ticket", vbCritical)
                    Cursor = Cursors.Default
                    Exit Sub
                End Try

                'Aqui obtengo el ticket
                Dim elticket As Integer
                elticket = 0
                ' If any row was already saved under a ticket, that ticket is reused instead of
                ' opening a new one; with several such rows the last non-zero one wins.
                For Each fila As DataGridViewRow In DataGridViewventa.Rows
                    If fila.Cells("Ticket").Value <> 0 Then
                        elticket = fila.Cells("Ticket").Value
                    End If
                Next


                If elticket = 0 Then
                    ' An empty table or a max of 0 starts numbering at 1; otherwise a max of 57
                    ' gives ticket 58.
                    If IsDBNull(Dt.Rows(0)("TZTicket")) OrElse Dt.Rows(0)("TZTicket") = 0 Then
                        Tickettx = 1
                    Else
                        Tickettx = Convert.ToString(Dt.Rows(0)("TZTicket"))
                        Tickettx = Tickettx + 1
                    End If
                Else
                    Tickettx = elticket
                End If

                For Each fila As DataGridViewRow In DataGridViewventa.Rows
                    cantidadTexto = "  1"
                    nombreProducto = fila.Cells("producto").Value
                    Dim einulpro As Integer
                    ' Pads the name to a fixed column: the loop runs (20 minus trimmed length)
                    ' plus one times, so "Cafe" (4 chars) gets 17 spaces and becomes 21 chars.
                    ' Trimmed names of 21 chars or more get no padding, since For 0 To -1 never
                    ' runs.
                    einulpro = Len(Trim(fila.Cells("Producto").Value))
                    einulpro = 20 - einulpro
                    For i = 0 To einulpro
                        nombreProducto = nombreProducto & " "
                    Next
                    precioLinea = fila.Cells("precio").Value
                    Dim einul As Integer
                    ' Right-aligns the price the same way: "1.5" is 3 chars, 4 - 3 = 1, so the
                    ' loop adds two leading spaces and the width is 5.
                    einul = Len(fila.Cells("precio").Value)
                    einul = 4 - einul
                    For i = 0 To einul
                        precioLinea = " " & precioLinea
                    Next
                    totalLinea = Format(fila.Cells("total").Value, "0.00")
                    Dim einul2 As Integer
                    ' The total is formatted with two decimals and right-aligned to 9 chars:
                    ' "1.50" is 4 chars, so 5 spaces are prepended.
                    einul2 = Len(Format(fila.Cells("total").Value, "0.00"))
                    einul2 = 8 - einul2
                    For i = 0 To einul2
                        totalLinea = " " & totalLinea
                    Next
                    imptotal = imptotal + totalLinea
                    ' Fixed-width receipt line for this row, made of quantity, name, price and
                    ' total, and set before the print job starts.
                    implinea = cantidadTexto & nombreProducto & precioLinea & totalLinea

                    nombreProducto = ""
                    Dim precioTexto As Object
                    Dim idProducto As Object
                    Dim cantidad As Object
                    Dim precioDecimal As Decimal
                    cantidad = fila.Cells("cant").Value
                    idProducto = fila.Cells("idproducto").Value
                    precioTexto = fila.Cells("precio").Value
                    ' Swaps a dot for a comma before the implicit conversion to Decimal, which
                    ' follows the current culture; for example, "1.5" becomes "1,5".
                    precioDecimal = Replace(precioTexto, ".", ",")

                    ' A Ticket of 0 means the row has no trazas record yet, so it is inserted;
                    ' otherwise its existing TZID record is updated.
                    If fila.Cells("Ticket").Value = 0 Then
                        Dim fallo2 As Integer
                        fallo2 = 0
                        ' Retries the insert until it succeeds or the user answers No. Answering
                        ' No leaves this row unsaved and moves on to the next row, and the grid is
                        ' still cleared at the end.
                        While fallo2 = 0
                            ' Quantity is written as the literal 1 in this branch, whatever the
                            ' grid's cant value is.
                            Dim Cmd3 As New SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,tzinvita)
                    values (@fecha,@idtra,1,@idproducto,@param1,@ticket,@pago,@invita)", ConexionCalrirel)
                            Cmd3.Parameters.AddWithValue("@fecha", CStr(Now()))
                            Cmd3.Parameters.AddWithValue("@idtra", Convert.ToString(accidtra))
                            Cmd3.Parameters.AddWithValue("@idproducto", Convert.ToString(idProducto))
                            Cmd3.Parameters.AddWithValue("@ticket", Convert.ToString(Tickettx))
                            Cmd3.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                            Cmd3.Parameters.AddWithValue("@invita", invita)
                            Dim Da3 As New SqlDataAdapter(Cmd3)
                            Dim Dt3 As New DataTable
                            Cmd3.CommandTimeout = 100
                            Try
                                ' Added inside the Try on each new command, so every retry builds
                                ' a full parameter set.
                                Cmd3.Parameters.AddWithValue("@param1", precioDecimal)
                                ' Fill is used here only to run the insert; no rows come back.
                                Da3.Fill(Dt3)
                                fallo2 = 1
                                ' Records that the row is now saved under this ticket.
                                fila.Cells("Ticket").Value = Tickettx
                            Catch ex As Exception
                                Dim lamsgbox As String
                                lamsgbox = "No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"

                                If MsgBox(lamsgbox, vbYesNo) = vbYes Then
                                Else
                                    Exit While
                                End If
                            End Try
                        End While
                    Else
                        ' Existing record: it is marked as collected ('S') with the cashier, the
                        ' time, the payment code and the authorizer, and its quantity is reset to
                        ' 1.
                        Dim idTraza = fila.Cells("TZID").Value
                        Dim Cmd2 As New SqlCommand("update trazas set TZPago = @pago,TZIDTrabajadorCobro = @idtra,
                            TZFechaCobro = @fecha,TZCobrado = 'S', tzinvita = @invita,tzcantidad = 1
                            where tzid = @tzid", ConexionCalrirel)
                        Cmd2.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                        Cmd2.Parameters.AddWithValue("@idtra", Convert.ToString(accidtra))
                        Cmd2.Parameters.AddWithValue("@fecha", CStr(Now()))
                        Cmd2.Parameters.AddWithValue("@invita", invita)
                        Cmd2.Parameters.AddWithValue("@tzid", Convert.ToString(idTraza))
                        Dim Da2 As New SqlDataAdapter(Cmd2)
                        Dim Dt2 As New DataTable
                        Cmd2.CommandTimeout = 100
                        Try
                            Da2.Fill(Dt2)
                        Catch ex As Exception
                            MsgBox("No se ha podido actualizar el ticket", vbCritical)
                            ' Stops the whole method. Rows already written stay written, and the
                            ' grid and form are not reset.
                            Exit Sub
                        End Try
                    End If


                    idProducto = ""
                    cantidad = 0
                    precioTexto = 0
                    ' imptotal is zeroed after every row, so it never accumulates across rows.
                    imptotal = 0


                    ' Pagotx was set to 2 at the start, so this picks the invitation text.
                    Select Case Pagotx
                        Case "0"
                            cobradoTexo = "Cobrado en efectivo"
                        Case "1"
                            cobradoTexo = "Cobrado con tarjeta"
                        Case "2"
                            cobradoTexo = "Invitación"
                    End Select

                    ' One print job per row, started while implinea and cobradoTexo hold this
                    ' row's values.
                    Dim Printdocument2 As New Printing.PrintDocument
                    AddHandler Printdocument2.PrintPage, AddressOf imprimirCobradoUnoPorTicket_PrintPage
                    Printdocument2.Print()
                Next
            Else
                ' Same ticket lookup as the other branch; a failure aborts before any write.
                Dim Cmd As New SqlCommand("select max(TZTicket) as TZTicket from trazas ", ConexionCalrirel)
                Dim Da As New SqlDataAdapter(Cmd)
                Dim Dt As New DataTable
                Cmd.CommandTimeout = 100
                Try
                    Da.Fill(Dt)
                Catch ex As Exception
                    MsgBox("No se ha podido obtener el numero de ticket", vbCritical)
                    Cursor = Cursors.Default
                    Exit Sub
                End Try

                'Aqui obtengo el ticket
                Dim elticket As Integer
                elticket = 0
                For Each fila As DataGridViewRow In DataGridViewventa.Rows
                    If fila.Cells("Ticket").Value <> 0 Then
                        elticket = fila.Cells("Ticket").Value
                    End If
                Next


                If elticket = 0 Then
                    ' A NULL max converts to an empty string, which is treated as "0", so the
                    ' first ticket is 1; a max of 57 gives 58.
                    Tickettx = Convert.ToString(Dt.Rows(0)("TZTicket"))
                    If Tickettx = "" Then Tickettx = "0"
                    Tickettx = Tickettx + 1
                Else
                    Tickettx = elticket
                End If

                For Each fila As DataGridViewRow In DataGridViewventa.Rows
                    cantidadTexto = "  1"
                    nombreProducto = fila.Cells("producto").Value
                    Dim einulpro As Integer
                    einulpro = Len(Trim(fila.Cells("Producto").Value))
                    einulpro = 20 - einulpro
                    For i = 0 To einulpro
                        nombreProducto = nombreProducto & " "
                    Next
                    precioLinea = fila.Cells("precio").Value
                    Dim einul As Integer
                    einul = Len(fila.Cells("precio").Value)
                    einul = 4 - einul
                    For i = 0 To einul
                        precioLinea = " " & precioLinea
                    Next
                    totalLinea = Format(fila.Cells("total").Value, "0.00")
                    Dim einul2 As Integer
                    einul2 = Len(Format(fila.Cells("total").Value, "0.00"))
                    einul2 = 8 - einul2
                    For i = 0 To einul2
                        totalLinea = " " & totalLinea
                    Next
                    imptotal = imptotal + totalLinea
                    implinea = cantidadTexto & nombreProducto & precioLinea & totalLinea

                    nombreProducto = ""
                    Dim precioTexto As Object
                    Dim idProducto As Object
                    Dim cantidad As Object
                    Dim precioDecimal As Decimal
                    cantidad = fila.Cells("cant").Value
                    idProducto = fila.Cells("idproducto").Value
                    precioTexto = fila.Cells("precio").Value
                    precioDecimal = Replace(precioTexto, ".", ",")

                    If fila.Cells("Ticket").Value = 0 Then
                        Dim fallo2 As Integer
                        fallo2 = 0
                        While fallo2 = 0
                            ' This branch stores the grid's cant value instead of a fixed 1.
                            Dim Cmd3 As New SqlCommand("insert into trazas (TZFecha,TZIDTrabajador,TZCantidad,TZIDProducto,TZPrecio,TZTicket,TZPago,tzinvita)
                            values (@fecha,@idtra,@cantidad,@idproducto,@param1,@ticket,@pago,@invita)", ConexionCalrirel)
                            Cmd3.Parameters.AddWithValue("@fecha", CStr(Now()))
                            Cmd3.Parameters.AddWithValue("@idtra", Convert.ToString(accidtra))
                            Cmd3.Parameters.AddWithValue("@cantidad", Convert.ToString(cantidad))
                            Cmd3.Parameters.AddWithValue("@idproducto", Convert.ToString(idProducto))
                            Cmd3.Parameters.AddWithValue("@ticket", Convert.ToString(Tickettx))
                            Cmd3.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                            Cmd3.Parameters.AddWithValue("@invita", invita)
                            Dim Da3 As New SqlDataAdapter(Cmd3)
                            Dim Dt3 As New DataTable
                            Cmd3.CommandTimeout = 100
                            Try
                                Cmd3.Parameters.AddWithValue("@param1", precioDecimal)
                                Da3.Fill(Dt3)
                                fallo2 = 1
                                fila.Cells("Ticket").Value = Tickettx
                            Catch ex As Exception
                                Dim lamsgbox As String
                                lamsgbox = "No se ha podido guardar la venta, revisa la conexión a internet y dale SI después. Si el error persiste apuntalo en un papel y dale NO. Mételo nuevo cuando tengas conexión a internet"

                                If MsgBox(lamsgbox, vbYesNo) = vbYes Then
                                Else
                                    Exit While
                                End If
                            End Try
                        End While
                    Else
                        Dim idTraza = fila.Cells("TZID").Value
                        ' Unlike the other branch, the update stores the grid quantity instead of
                        ' forcing 1.
                        Dim Cmd2 As New SqlCommand("update trazas set TZCantidad = @cantidad,TZPago = @pago,TZIDTrabajadorCobro = @idtra,
                            TZFechaCobro = @fecha,TZCobrado = 'S', tzinvita = @invita
                            where tzid = @tzid", ConexionCalrirel)
                        Cmd2.Parameters.AddWithValue("@cantidad", Convert.ToString(cantidad))
                        Cmd2.Parameters.AddWithValue("@invita", invita)
                        Cmd2.Parameters.AddWithValue("@pago", Convert.ToString(Pagotx))
                        Cmd2.Parameters.AddWithValue("@idtra", Convert.ToString(accidtra))
                        Cmd2.Parameters.AddWithValue("@fecha", CStr(Now()))
                        Cmd2.Parameters.AddWithValue("@tzid", Convert.ToString(idTraza))
                        Dim Da2 As New SqlDataAdapter(Cmd2)
                        Dim Dt2 As New DataTable
                        Cmd2.CommandTimeout = 100
                        Try
                            Da2.Fill(Dt2)
                        Catch ex As Exception
                            MsgBox("No se ha podido actualizar el ticket", vbCritical)
                            Exit Sub
                        End Try
                    End If


                    idProducto = ""
                    cantidad = 0
                    precioTexto = 0
                    imptotal = 0

                Next

                ' A single print job for the whole ticket, only when the print checkbox is ticked;
                ' it runs after every row has been processed.
                If CheckBoximptk.Checked = True Then

                    Select Case Pagotx
                        Case "0"
                            cobradoTexo = "Cobrado en efectivo"
                        Case "1"
                            cobradoTexo = "Cobrado con tarjeta"
                        Case "2"
                            cobradoTexo = "Invitación"
                    End Select

                    Dim Printdocument2 As New Printing.PrintDocument
                    AddHandler Printdocument2.PrintPage, AddressOf Imprimirsincobrartodo_PrintPage
                    Printdocument2.Print()
                End If

            End If

            ' Resets the payment controls and empties the grid for the next sale. This also runs
            ' when some inserts were skipped with No.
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
            ' Restores the pending status text after the invitation text was used for printing.
            cobradoTexo = "Pendiente de cobro"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the panel with one button for each array row whose column 4 equals 8 and whose
    ''' column 5 is "1".
    ''' </summary>
    Private Sub ButtonSalidaP_Click(sender As Object, e As EventArgs) Handles ButtonSalidaP.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Salida almacen"
        LaCateg = 8
        Dim t As Object
        ' The upper bound is inclusive, so miArrayimagenes must have at least cuantasImagenes + 1
        ' rows.
        For t = 0 To cuantasImagenes
            If miArrayimagenes(t, 4) = LaCateg And miArrayimagenes(t, 5) = "1" Then

                Dim ButtonPaneles As Button = New Button

                'aqui meto las características

                ButtonPaneles.TextAlign = ContentAlignment.MiddleCenter
                ButtonPaneles.Font = New Font("Comic Sans MS", 10)
                ButtonPaneles.ForeColor = Color.Black
                ' Caption comes from column 2, Name from column 0 and tab order from column 3 of
                ' the same array row.
                ButtonPaneles.Text = miArrayimagenes(t, 2)
                ButtonPaneles.Name = miArrayimagenes(t, 0)
                ButtonPaneles.BackColor = Color.Transparent
                ButtonPaneles.Size = New System.Drawing.Size(95, 95)
                ButtonPaneles.FlatStyle = FlatStyle.Standard
                ButtonPaneles.BackgroundImageLayout = ImageLayout.Zoom
                ' Overwritten for each match, so after the loop both hold the values of the last
                ' button created.
                elboton = miArrayimagenes(t, 0)
                elbotonCAT = miArrayimagenes(t, 4)
                ButtonPaneles.TabIndex = miArrayimagenes(t, 3)
                ' Every button created here shares this one click handler.
                AddHandler ButtonPaneles.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(ButtonPaneles)


            End If

        Next

    End Sub

End Class
