' Closes the till for the day (the "Z"). The button handler refuses to run while the cash or card
' totals disagree. Otherwise it collects the float, the card total and a closing date, writes one
' cierre row with the per-denomination amounts and the totals, marks pending Trazas2 and Retiradas
' rows as counted, and prints a summary. The print handler recomputes the counted cash from the
' coin and note counts and writes each denomination's amount into the TextBox22–37 fields the
' button reads. It also recalculates both discrepancies and draws the report. Both methods share
' the form's text boxes and TotalEfectivoCaja, so what the print handler writes into them feeds
' the checks and values the button uses.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports TalvaTix.Module1

Partial Public Class Cierre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole Z in a fixed order: checks, typed input, closing date, confirmation, insert,
    ''' marking of open rows, printing, then a return to the menu. Any early Exit Sub leaves the
    ''' form open with nothing written.
    ''' </summary>
    Private Sub ButtonimprimirZ_Click(sender As Object, e As EventArgs) Handles ButtonimprimirZ.Click

        ' Turns a typed dot into a comma, so "12.50" passes IsNumeric and converts as 12,50 under
        ' a comma-decimal culture, both in the check below and in paramentcaja.
        TextBoxtotaltarjcaja.Text = Replace(TextBoxtotaltarjcaja.Text, ".", ",")


        ' Either difference stops the Z. The card difference is compared as a number, as "Ver
        ' cuadre" does, and the cash one as text, so the form PrintZ_PrintPage writes it in
        ' decides whether this check passes.
        If TextBoxdescuadretarj.Text <> 0 Or TextBoxdescuadreefec.Text <> "0,00" Then

            MsgBox("No se puede hacer Z si hay algun descuadre")



        Else

            ' The float and the till's card total are typed. Left empty or not a number, they
            ' stop the Z here rather than failing to convert below.
            If Not IsNumeric(TextBoxcambio.Text) Or Not IsNumeric(TextBoxtotaltarjcaja.Text) Then
                MsgBox("Hay que poner el cambio y el total de tarjeta de la caja")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Mid cuts the reply into day, month and year, so "01012022" becomes "01/01/2022". A
            ' shorter or empty reply still yields a string, with parts missing, and it is not
            ' validated.
            Dim datodia As String = InputBox("Introduce la fecha del cierre en formato ddmmaaaa (ejm. 01012022)")
            Dim fechacierre As String = Mid(datodia, 1, 2) & "/" & Mid(datodia, 3, 2) & "/" & Mid(datodia, 5, 4)

            Dim text = "¿Quieres hacer el cierre Z con fecha " & fechacierre & "?"

            Dim result As MsgBoxResult

            result = MsgBox(text, MsgBoxStyle.YesNo)
            ' Answering No ends the handler with nothing written or printed.
            If result = MsgBoxResult.Yes Then

                ' These amounts come from TextBox22–37 as PrintZ_PrintPage last filled them. They
                ' are not inside any Try, so an empty or non-numeric box raises an exception here.
                Dim param1c As Decimal = CDec(TextBox37.Text)
                Dim param2c As Decimal = CDec(TextBox36.Text)

                Dim param5c As Decimal = CDec(TextBox35.Text)
                Dim param10c As Decimal = CDec(TextBox34.Text)
                Dim param20c As Decimal = CDec(TextBox33.Text)
                Dim param50c As Decimal = CDec(TextBox32.Text)
                Dim param1e As Decimal = CDec(TextBox31.Text)
                Dim param2e As Decimal = CDec(TextBox30.Text)
                Dim param5e As Decimal = CDec(TextBox29.Text)
                Dim param10e As Decimal = CDec(TextBox28.Text)
                Dim param20e As Decimal = CDec(TextBox27.Text)
                Dim param50e As Decimal = CDec(TextBox26.Text)
                Dim param100e As Decimal = CDec(TextBox22.Text)


                param1c = Replace(param1c, ".", ",")
                param2c = Replace(param2c, ".", ",")
                param5c = Replace(param5c, ".", ",")
                param10c = Replace(param10c, ".", ",")
                param20c = Replace(param20c, ".", ",")
                param50c = Replace(param50c, ".", ",")
                param1e = Replace(param1e, ".", ",")
                param2e = Replace(param2e, ".", ",")
                param5e = Replace(param5e, ".", ",")
                param10e = Replace(param10e, ".", ",")
                param20e = Replace(param20e, ".", ",")
                param50e = Replace(param50e, ".", ",")
                param100e = Replace(param100e, ".", ",")

                Dim paramefec As Decimal = Replace(TextBoxtotalefectivocaja.Text, ".", ",")
                Dim paramefreti As Decimal = Replace(TextBoxefretirado.Text, ".", ",")

                ' The cash stored is what is in the till plus what was withdrawn during the
                ' period, e.g. 120 in the till and 30 withdrawn gives 150.
                Dim paramtefectivo As Decimal = paramefec + paramefreti

                Dim paramtarj As Decimal = Replace(TextBoxtotaltarjapp.Text, ".", ",")
                Dim paramcab As Decimal = Replace(TextBoxcambio.Text, ".", ",")
                Dim paramdife As Decimal = Replace(TextBoxdescuadreefec.Text, ".", ",")
                Dim paramdift As Decimal = Replace(TextBoxdescuadretarj.Text, ".", ",")
                Dim paramentcaja As Decimal = Replace(TextBoxtotaltarjcaja.Text, ".", ",")
                Dim paramenefapp As Decimal = Replace(TextBoxtotalefectivoapp.Text, ".", ",")
                Dim parameninv As Decimal = Replace(TextBoxinvita.Text, ".", ",")

                ' camcamhp is "1" only when the float was marked as changed and a reason was
                ' typed. A changed float with no reason stops the Z before anything is written.
                Dim camcamhp As String
                If CheckBoxcambio.Checked Then

                    If TextBoxmotivocambio.Text = "" Then
                        MsgBox("Hay que poner el motivo de camvio del cambio")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        camcamhp = "1"
                    End If


                Else
                    camcamhp = "0"
                End If
                Dim horacomp As String

                ' Takes five characters from position 12 of the current time as text, so
                ' "01/01/2022 14:35:07" gives "14:35". This depends on the culture's date format
                ' putting the time there.
                horacomp = Mid(Date.Now, 12, 5)
                ' Column and parameter names pair up by name, so the order of the AddWithValue
                ' calls below does not matter. The card total from the till goes to
                ' CRTajetaEntregado, and the app's card total goes to CRTarjeta.
                Dim comdz As New SqlCommand("insert into cierre ([CRFecha],[CRM1],[CRM2],[CRM5],[CRM10],[CRM20],[CRM50],[CRM1E],[CRM2E],[CRB5],[CRB10],[CRB20],[CRB50],[CRB100],[CRIDTrabajador],[CREfectivo],[CRTarjeta],[CRNTickets],[CRNPVendidos]
        ,[CRCambio],[CRDifEfectivo],[CRDifTarjeta],[CRCambioMofificado],[CRCausaCambModif],CRTajetaEntregado,CREfectivoAPP,CRInvita,crhora)
        values (@paramfecha,@param1c,@param2c,@param5c,@param10c,@param20c,@param50c,@param1e,@param2e,@param5e,@param10e,@param20e,@param50e,@param100e,@paramidtra,@paramefec,@paramtarj,
        @paramtickets,@paramvendidos,@paramcab,@paramdife,@paramdift,@paramcamcam,@parammotivo,@paramentt,@paramenefa,
        @parameneiv, @paramhora)", ConexionBetania)

                Dim dazdz As New SqlDataAdapter(comdz)
                Dim tdz As New DataTable

                comdz.CommandTimeout = 100
                Try
                    comdz.Parameters.AddWithValue("@param1c", param1c)
                    comdz.Parameters.AddWithValue("@param2c", param2c)
                    comdz.Parameters.AddWithValue("@param5c", param5c)
                    comdz.Parameters.AddWithValue("@param10c", param10c)
                    comdz.Parameters.AddWithValue("@param20c", param20c)
                    comdz.Parameters.AddWithValue("@param50c", param50c)
                    comdz.Parameters.AddWithValue("@param1e", param1e)
                    comdz.Parameters.AddWithValue("@param2e", param2e)
                    comdz.Parameters.AddWithValue("@param5e", param5e)
                    comdz.Parameters.AddWithValue("@param10e", param10e)
                    comdz.Parameters.AddWithValue("@param20e", param20e)
                    comdz.Parameters.AddWithValue("@param50e", param50e)
                    comdz.Parameters.AddWithValue("@param100e", param100e)
                    comdz.Parameters.AddWithValue("@paramefec", paramtefectivo)
                    comdz.Parameters.AddWithValue("@paramtarj", paramtarj)
                    comdz.Parameters.AddWithValue("@paramcab", paramcab)
                    comdz.Parameters.AddWithValue("@paramdife", paramdife)
                    comdz.Parameters.AddWithValue("@paramdift", paramdift)
                    comdz.Parameters.AddWithValue("@paramentt", paramentcaja)
                    comdz.Parameters.AddWithValue("@paramenefa", paramenefapp)
                    comdz.Parameters.AddWithValue("@parameneiv", parameninv)
                    comdz.Parameters.AddWithValue("@paramfecha", fechacierre)
                    ' The date, ticket and product counts, float flag, reason and time are passed
                    ' as strings. The server converts them to the column types.
                    comdz.Parameters.AddWithValue("@paramidtra", Convert.ToString(accidtra))
                    comdz.Parameters.AddWithValue("@paramtickets", TextBoxtkemitidos.Text)
                    comdz.Parameters.AddWithValue("@paramvendidos", TextBoxprovendidos.Text)
                    comdz.Parameters.AddWithValue("@paramcamcam", camcamhp)
                    comdz.Parameters.AddWithValue("@parammotivo", TextBoxmotivocambio.Text)
                    comdz.Parameters.AddWithValue("@paramhora", horacomp)

                    ' Fill runs the insert through the adapter. No rows come back, so tdz stays
                    ' empty.
                    dazdz.Fill(tdz)

                Catch ex As Exception

                    ' Leaving here, before the updates below, keeps the Trazas2 and Retiradas rows
                    ' unmarked, so a retried Z still picks them up.
                    MsgBox("No se ha podido hacer Z" & vbLf & ex.Message, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub


                End Try

                ' Marks every trace row still at 0 as closed, so the next period starts with none
                ' pending. It runs only after the cierre row was inserted.
                Dim comdz3 As New SqlCommand("update Trazas2 set tzz = 1  where TZZ = 0 ", ConexionBetania)

                Dim dazdz3 As New SqlDataAdapter(comdz3)
                Dim tdz3 As New DataTable

                comdz3.CommandTimeout = 100
                Try

                    dazdz3.Fill(tdz3)

                Catch ex As Exception

                    ' At this point the cierre row is already written, and leaving skips the
                    ' Retiradas update and the printout.
                    MsgBox("No se ha podido actualizar las Trazas2 del cierre Z" & vbLf & ex.Message, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub


                End Try

                ' Marks every withdrawal not yet counted, since its amount is now included in the
                ' cash stored above.
                Dim comdzz4 As New SqlCommand("update Retiradas set REContabilizada = 1 where REContabilizada = 0", ConexionBetania)

                Dim dazdzz4 As New SqlDataAdapter(comdzz4)
                Dim tdzz4 As New DataTable

                comdzz4.CommandTimeout = 100
                Try

                    dazdzz4.Fill(tdzz4)

                Catch ex As Exception

                    ' This failure is only reported. There is no Exit Sub, so printing and the
                    ' success message still follow.
                    MsgBox("No se ha podido actualizar el importe retirado", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default

                End Try

                ' The local PrintZ is a new document, so it reaches PrintZ_PrintPage through
                ' AddHandler, and Print() raises PrintPage for each page.
                Dim PrintZ As New PrintDocument

                AddHandler PrintZ.PrintPage, AddressOf PrintZ_PrintPage
                PrintZ.Print()

                MsgBox("Cierre Z realizado con exito")
                ' Disposing the form after the menu is shown ends this closing session.
                NuevoMenu.Show()
                ' Disposed, as SALIR does, so that "Cierre diario" opens on the new period.
                Me.Dispose()

            End If

        End If

    End Sub
    ''' <summary>
    ''' Draws the Z report and, while doing so, refreshes the form. It rewrites the per-denomination
    ''' amount boxes, TotalEfectivoCaja and both discrepancy boxes, and turns a box salmon when its
    ''' discrepancy is not zero.
    ''' </summary>
    Private Sub PrintZ_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintZ.PrintPage



        ' Text is drawn at a one-unit left margin, with top advancing by a fixed step after each
        ' line to stack them down the page.
        Dim tmargen As Single = 1
        Dim ArialFont As New Font("Arial", 8, FontStyle.Bold)
        Dim top As Single = 10


        e.Graphics.DrawString("Posada Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top = top + 40
        e.Graphics.DrawString("Cierre Z", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 20
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15


        ' TotalEfectivoCaja is reset because the sum below adds into it, and a second printout
        ' would otherwise count the till twice.
        TotalEfectivoCaja = 0


        ' Each count is multiplied by its face value, and the result goes both into its amount box
        ' and into the running total. For example, 3 coins of 50 cents put 1,5 in TextBox32 and
        ' add 1,5.
        Dim monedas As Decimal = CDec(TextBox1c.Text)
        TextBox37.Text = monedas * 0.01
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 0.01)

        monedas = CDec(TextBox2c.Text)
        TextBox36.Text = monedas * 0.02
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 0.02)

        monedas = CDec(TextBox5c.Text)
        TextBox35.Text = monedas * 0.05
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 0.05)

        monedas = CDec(TextBox10c.Text)
        TextBox34.Text = monedas * 0.1
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 0.1)


        monedas = CDec(TextBox20c.Text)
        TextBox33.Text = monedas * 0.2
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 0.2)


        monedas = CDec(TextBox50c.Text)
        TextBox32.Text = monedas * 0.5
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 0.5)


        monedas = CDec(TextBox1e.Text)
        TextBox31.Text = monedas * 1
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 1)


        monedas = CDec(TextBox2e.Text)
        TextBox30.Text = monedas * 2
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 2)


        monedas = CDec(TextBox5e.Text)
        TextBox29.Text = monedas * 5
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 5)


        monedas = CDec(TextBox10e.Text)
        TextBox28.Text = monedas * 10
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 10)

        monedas = CDec(TextBox20e.Text)
        TextBox27.Text = monedas * 20
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 20)


        monedas = CDec(TextBox50e.Text)
        TextBox26.Text = monedas * 50
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 50)

        monedas = CDec(TextBox100e.Text)
        TextBox22.Text = monedas * 100
        TotalEfectivoCaja = TotalEfectivoCaja + (monedas * 100)


        Dim totalefectot, totalrecupercc, totalrecupe As Decimal
        Try
            ' Any empty or non-numeric value among these five boxes makes CDec throw, and the
            ' catch ends the page.
            totalefectot = CDec(TextBoxtotalefectivoapp.Text)
            totalrecupercc = CDec(TextBoxtotalefectivocaja.Text)
            totalrecupe = CDec(TextBoxefretirado.Text)
            Dim cambioant As Decimal = CDec(TextBoxCambant.Text)
            Dim cabiodia As Decimal = CDec(TextBoxcambio.Text)

            Dim denuedia As Decimal = CDec(Format(cambioant - cabiodia, "#0.00,00"))
            ' Cash discrepancy is till cash minus (app cash minus withdrawn). For example, 120 -
            ' (150 - 30) = 0, formatted with the culture's decimal separator as "0,00".
            TextBoxdescuadreefec.Text = Format(totalrecupercc - (totalefectot - totalrecupe), "#0.00")
        Catch ex As Exception
            ' Leaving here prints only the header lines already drawn, and both discrepancy boxes
            ' keep their earlier values.
            MsgBox("No se detectan ventas", MsgBoxStyle.Critical)
            Exit Sub
        End Try


        ' The comparison is with the text "0,00", so it matches only when the culture's decimal
        ' separator is a comma.
        If TextBoxdescuadreefec.Text <> "0,00" Then

            MsgBox("No cuadra el efectivo total", MsgBoxStyle.Critical)
            TextBoxdescuadreefec.BackColor = Color.Salmon
        End If

        ' An empty app card or cash total becomes "0" both for the card calculation and for the
        ' lines printed below.
        If TextBoxtotaltarjapp.Text = "" Then
            TextBoxtotaltarjapp.Text = "0"
        End If
        If TextBoxtotalefectivoapp.Text = "" Then
            TextBoxtotalefectivoapp.Text = "0"
        End If

        Dim totaltarjt, totaltarjk As Decimal

        totaltarjt = CDec(TextBoxtotaltarjapp.Text)
        ' The till's card total is not defaulted, so an empty box makes this CDec throw outside
        ' any Try.
        totaltarjk = CDec(TextBoxtotaltarjcaja.Text)
        Dim difdiatarj As Decimal
        ' Card discrepancy is till card minus app card. For example, 200 - 195,50 = 4,50, which is
        ' flagged below.
        difdiatarj = totaltarjk - totaltarjt
        TextBoxdescuadretarj.Text = difdiatarj
        If TextBoxdescuadretarj.Text <> 0 Then
            MsgBox("No cuadra las tajetas en el total", MsgBoxStyle.Critical)
            TextBoxdescuadretarj.BackColor = Color.Salmon
        End If

        ' The counted cash is the freshly summed TotalEfectivoCaja, while the other figures are
        ' printed as the boxes hold them.
        e.Graphics.DrawString("Efectivo de caja: " & TotalEfectivoCaja, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Efectivo de APP: " & TextBoxtotalefectivoapp.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Efectivo Retirado: " & TextBoxefretirado.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15

        e.Graphics.DrawString("Cuadre efectivo: " & TextBoxdescuadreefec.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Tarjeta de caja: " & TextBoxtotaltarjcaja.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Tarjeta de APP: " & TextBoxtotaltarjapp.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Cuadre Tarjeta: " & TextBoxdescuadretarj.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Invitaciones: " & TextBoxinvita.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Cambio dia siguiente: " & TextBoxcambio.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Tickes realizados: " & TextBoxtkemitidos.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("Productos vendidos: " & TextBoxprovendidos.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 30


        e.Graphics.DrawString("Realizado por: " & accnomtra, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15

        ' The current date and time are printed in the culture's default format.
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)

        top += 15
        ' This line is drawn whatever the two checks above found.
        e.Graphics.DrawString("Caja cerrada correctamente ", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), tmargen, top)
        top += 15



        ' Zero converts to False, so the report is always a single page.
        e.HasMorePages = 0

    End Sub

End Class
