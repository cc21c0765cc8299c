' Reconciles a till at closing by summing the counted coins and notes per denomination, fetching
' the cash withdrawn but not yet accounted for from the Retiradas table, and comparing the till's
' cash and card totals with those recorded by the app. The totals button and the print page
' handler each run their own copy of the withdrawal query and of the cash and card differences,
' and write the results back into form text boxes, which the printed X report then reads. The cash
' count button and the print handler share the class-level TotalEfectivoCaja field, and each
' resets it before summing. Numbers move between text boxes and Decimal through implicit
' conversions, so text is parsed with the current culture; some boxes have dots replaced with
' commas before parsing, and a balanced cash difference is tested as "0,00".
Imports System.Drawing.Printing

Partial Public Class Cierre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the unaccounted withdrawals into TextBoxefretirado, then computes the cash difference
    ''' as till cash minus (app cash minus withdrawn) and the card difference as till card minus app
    ''' card, flagging each one that is not zero with a message and a salmon background, and finally
    ''' shows app card plus app cash in LabelTOTAL. A failed query or an unreadable cash box stops
    ''' the method before any comparison.
    ''' </summary>
    Private Sub ButtonTotalapp_Click(sender As Object, e As EventArgs) Handles ButtonTotalapp.Click
        Dim cmd3 As New SqlClient.SqlCommand
        Dim da3 As SqlClient.SqlDataAdapter
        Dim dt As DataTable
        Dim defretirado As String
        ' Without GROUP BY the SUM always returns one row, even when no withdrawal matches; that
        ' row then holds DBNull, which the If below turns into "0".
        cmd3 = New SqlClient.SqlCommand("SELECT sum(RECantidad) as RECantidad FROM Retiradas where REContabilizada = 0", ConexionBetania)
        da3 = New SqlClient.SqlDataAdapter(cmd3)
        dt = New DataTable
        ' The query gets 100 seconds before it fails into the Catch.
        cmd3.CommandTimeout = 100
        Try
            da3.Fill(dt)
            If dt.Rows(0).Item("RECantidad") IsNot DBNull.Value Then
                defretirado = Convert.ToString(dt.Rows(0).Item("RECantidad"))
                TextBoxefretirado.Text = defretirado
            Else
                defretirado = "0"
                TextBoxefretirado.Text = defretirado
            End If
        Catch ex As Exception
            ' On a database error the withdrawn box shows 0, but no difference is computed because
            ' the method exits.
            Cursor = Cursors.Default
            defretirado = "0"
            TextBoxefretirado.Text = defretirado
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Dim efectivocaja As Decimal
        Dim efectivoapp As Decimal
        Dim efectivoretirado As Decimal
        Dim cambio As Decimal
        Dim cambiod As Decimal
        Dim efectivoap As Decimal
        Dim tarjetacaja As Decimal
        Dim tarjetaapp As Decimal

        ' A dot typed as decimal separator becomes a comma before the box is parsed further down,
        ' so "12.50" is read as 12,50 under a culture whose decimal separator is a comma.
        TextBoxtotaltarjcaja.Text = Replace(TextBoxtotaltarjcaja.Text, ".", ",")

        Try
            ' Any box that cannot be read as a number, an empty one included, ends the check here
            ' with the "no sales" message. An empty next-day change box is skipped.
            efectivoapp = TextBoxtotalefectivoapp.Text
            efectivocaja = TextBoxtotalefectivocaja.Text
            efectivoretirado = TextBoxefretirado.Text
            ' The change boxes are read only when next-day change was entered.
            If TextBoxcambio.Text <> "" Then
                cambio = TextBoxCambant.Text
                cambiod = Replace(TextBoxcambio.Text, ".", ",")
                efectivoap = Format((cambiod - cambio), "#0.00,00")
            End If

            ' Example: till cash 150, app cash 200 and withdrawn 50 give 150 - (200 - 50) = 0,
            ' shown as "0,00"; till cash 140 gives "-10,00".
            TextBoxdescuadreefec.Text = Format(efectivocaja - (efectivoapp - efectivoretirado), "#0.00")

        Catch ex As Exception
            MsgBox("No se detectan ventas", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' Only the exact text "0,00" counts as balanced; any positive or negative difference shows
        ' the warning and turns the box salmon.
        If TextBoxdescuadreefec.Text = "0,00" Then
        Else
            MsgBox("No cuadra el efectivo total", MsgBoxStyle.Critical)
            TextBoxdescuadreefec.BackColor = Color.Salmon
        End If

        ' Blank card totals are treated as zero so the card conversions below do not throw.
        If TextBoxtotaltarjapp.Text = "" Then
            TextBoxtotaltarjapp.Text = "0"
        End If

        If TextBoxtotalefectivoapp.Text = "" Then
            TextBoxtotalefectivoapp.Text = "0"
        End If

        If TextBoxtotaltarjcaja.Text = "" Then
            TextBoxtotaltarjcaja.Text = "0"
        End If

        tarjetaapp = TextBoxtotaltarjapp.Text
        tarjetacaja = TextBoxtotaltarjcaja.Text

        ' The Decimal result is stored as text, so a till card total of 300,50 against an app
        ' total of 300 shows "0,50".
        TextBoxdescuadretarj.Text = tarjetacaja - tarjetaapp

        ' The box text is converted back to a number for this test, so "0" and "0,00" both count
        ' as balanced.
        If TextBoxdescuadretarj.Text = 0 Then
        Else
            MsgBox("No cuadra las tajetas en el total", MsgBoxStyle.Critical)
            TextBoxdescuadretarj.BackColor = Color.Salmon
        End If

        Dim tarjetaapptotal As Decimal
        Dim efapptotal As Decimal
        ' The app totals are read again after blanks were replaced, so LabelTOTAL is app card plus
        ' app cash; for example 300 + 200 shows 500.
        tarjetaapptotal = TextBoxtotaltarjapp.Text
        efapptotal = TextBoxtotalefectivoapp.Text

        LabelTOTAL.Text = tarjetaapptotal + efapptotal
    End Sub

    ''' <summary>
    ''' Brings the menu form back whenever this form closes; the close itself is not cancelled.
    ''' </summary>
    Private Sub Cierre_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        NuevoMenu.Show()
        Hide()

    End Sub

    ''' <summary>
    ''' Sums the cash counted in the till. Each count box is multiplied by its face value, from 0.01
    ''' up to 100, and the product goes into its own box and onto TotalEfectivoCaja. After each
    ''' denomination, TextBox14 and TextBoxtotalefectivocaja show the running sum. A count that
    ''' cannot be read as a number throws out of the handler, leaving the earlier boxes already
    ''' updated.
    ''' </summary>
    Private Sub Buttonvertotalefec_Click(sender As Object, e As EventArgs) Handles Buttonvertotalefec.Click

        ' Resetting the shared total keeps repeated clicks from adding onto a previous count; the
        ' print handler resets it the same way.
        TotalEfectivoCaja = Nothing
        TextBoxtotalefectivocaja.Text = 0

        Dim can01 As Decimal
        ' Unlike the print handler, empty boxes are read as 0 here without changing what they
        ' show.
        can01 = CantidadCaja(TextBox1c)
        TextBox37.Text = can01 * 0.01
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 0.01)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing

        can01 = CantidadCaja(TextBox2c)
        TextBox36.Text = can01 * 0.02
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 0.02)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox5c)
        TextBox35.Text = can01 * 0.05
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 0.05)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox10c)
        TextBox34.Text = can01 * 0.1
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 0.1)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja


        can01 = Nothing
        can01 = CantidadCaja(TextBox20c)
        TextBox33.Text = can01 * 0.2
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 0.2)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox50c)
        TextBox32.Text = can01 * 0.5
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 0.5)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox1e)
        TextBox31.Text = can01 * 1
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 1)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox2e)
        ' For example, a count of 4 in TextBox2e puts 8 in TextBox30 and adds 8 to the total.
        TextBox30.Text = can01 * 2
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 2)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox5e)
        TextBox29.Text = can01 * 5
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 5)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox10e)
        TextBox28.Text = can01 * 10
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 10)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox20e)
        TextBox27.Text = can01 * 20
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 20)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox50e)
        TextBox26.Text = can01 * 50
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 50)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

        can01 = Nothing
        can01 = CantidadCaja(TextBox100e)
        TextBox22.Text = can01 * 100
        TotalEfectivoCaja = TotalEfectivoCaja + (can01 * 100)
        TextBox14.Text = TotalEfectivoCaja
        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub

    ''' <summary>
    ''' Reads a count box as Decimal: empty text gives 0, and any other text goes through Visual
    ''' Basic's string-to-Decimal conversion, which uses the current culture and throws on text such
    ''' as "abc".
    ''' </summary>
    Private Function CantidadCaja(caja As TextBox) As Decimal
        If caja.Text = "" Then
            Return 0
        End If
        Return caja.Text
    End Function

    ''' <summary>
    ''' Shows the reason label and box and enables the next-day change box only while the check box
    ''' is ticked; unticking hides and disables them again but keeps their text.
    ''' </summary>
    Private Sub CheckBoxcambio_CheckedChanged(sender As Object, e As EventArgs)
        If CheckBoxcambio.Checked = True Then
            Label22.Visible = True
            TextBoxmotivocambio.Visible = True
            TextBoxcambio.Enabled = True
        Else
            Label22.Visible = False
            TextBoxmotivocambio.Visible = False
            TextBoxcambio.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Prints the X report on the default printer by building a PrintDocument, attaching
    ''' PrintX_PrintPage and starting the job; every figure is computed inside that page handler.
    ''' </summary>
    Private Sub ButtonimprimirX_Click(sender As Object, e As EventArgs) Handles ButtonimprimirX.Click

        ' The card total's separator is normalised here because the page handler parses and prints
        ' this box without doing so itself.
        TextBoxtotaltarjcaja.Text = Replace(TextBoxtotaltarjcaja.Text, ".", ",")


        Dim imprimiendoX As New PrintDocument()
        ' PrintX_PrintPage also handles the PrintX component's event, so the same page can be
        ' produced from that document too.
        AddHandler imprimiendoX.PrintPage, AddressOf PrintX_PrintPage
        imprimiendoX.Print()

    End Sub

    ''' <summary>
    ''' Draws the single-page X report. It refreshes the withdrawn amount, recomputes the cash total
    ''' from the count boxes, computes both differences, writes them back to the form and draws each
    ''' figure on its own line. A failed query cancels the job before anything is drawn.
    ''' </summary>
    Private Sub PrintX_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintX.PrintPage


        Dim cmd3 As New SqlClient.SqlCommand
        Dim da3 As SqlClient.SqlDataAdapter
        Dim dt As DataTable
        Dim defretirado As String
        cmd3 = New SqlClient.SqlCommand("SELECT sum(RECantidad) as RECantidad FROM Retiradas where REContabilizada = 0", ConexionBetania)
        da3 = New SqlClient.SqlDataAdapter(cmd3)
        dt = New DataTable
        cmd3.CommandTimeout = 100
        Try
            da3.Fill(dt)
            If dt.Rows(0).Item("RECantidad") IsNot DBNull.Value Then
                defretirado = Convert.ToString(dt.Rows(0).Item("RECantidad"))
            Else
                defretirado = "0"
            End If
            TextBoxefretirado.Text = defretirado
        Catch ex As Exception
            Cursor = Cursors.Default
            defretirado = "0"
            TextBoxefretirado.Text = defretirado
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Setting Cancel stops the print job, so no partial report is produced.
            e.Cancel = True
            Exit Sub
        End Try

        ' y is the horizontal position and stays at 1, while posicion is the vertical one and
        ' grows after each line: 40 under the title, 20 under the heading and 15 under most lines.
        Dim y As Single = 1
        Dim Arial8 As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim posicion As Single = 10

        e.Graphics.DrawString("Casa de Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 40
        e.Graphics.DrawString("Cierre X", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 20
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15

        TotalEfectivoCaja = Nothing

        Dim cant01 As Decimal

        'calculo easy del efectivo en caja

        If TextBox1c.Text = "" Then
            ' Empty counts are written back as "0" here, so after printing the form shows them
            ' filled in, unlike after the count button.
            TextBox1c.Text = "0"
        End If

        cant01 = TextBox1c.Text
        TextBox37.Text = cant01 * 0.01
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 0.01)

        If TextBox2c.Text = "" Then
            TextBox2c.Text = "0"
        End If

        cant01 = TextBox2c.Text
        TextBox36.Text = cant01 * 0.02
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 0.02)

        If TextBox5c.Text = "" Then
            TextBox5c.Text = "0"
        End If

        cant01 = TextBox5c.Text
        TextBox35.Text = cant01 * 0.05
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 0.05)

        If TextBox10c.Text = "" Then
            TextBox10c.Text = "0"
        End If

        cant01 = TextBox10c.Text
        TextBox34.Text = cant01 * 0.1
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 0.1)

        If TextBox20c.Text = "" Then
            TextBox20c.Text = "0"
        End If

        cant01 = TextBox20c.Text
        TextBox33.Text = cant01 * 0.2
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 0.2)

        If TextBox50c.Text = "" Then
            TextBox50c.Text = "0"
        End If

        cant01 = TextBox50c.Text
        TextBox32.Text = cant01 * 0.5
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 0.5)


        If TextBox1e.Text = "" Then
            TextBox1e.Text = "0"
        End If

        cant01 = TextBox1e.Text
        TextBox31.Text = cant01 * 1
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 1)

        If TextBox2e.Text = "" Then
            TextBox2e.Text = "0"
        End If

        cant01 = TextBox2e.Text
        TextBox30.Text = cant01 * 2
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 2)

        If TextBox5e.Text = "" Then
            TextBox5e.Text = "0"
        End If

        cant01 = TextBox5e.Text
        TextBox29.Text = cant01 * 5
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 5)

        If TextBox10e.Text = "" Then
            TextBox10e.Text = "0"
        End If

        cant01 = TextBox10e.Text
        TextBox28.Text = cant01 * 10
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 10)

        If TextBox20e.Text = "" Then
            TextBox20e.Text = "0"
        End If

        cant01 = TextBox20e.Text
        TextBox27.Text = cant01 * 20
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 20)

        If TextBox50e.Text = "" Then
            TextBox50e.Text = "0"
        End If

        cant01 = TextBox50e.Text
        TextBox26.Text = cant01 * 50
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 50)

        If TextBox100e.Text = "" Then
            TextBox100e.Text = "0"
        End If

        cant01 = TextBox100e.Text
        TextBox22.Text = cant01 * 100
        TotalEfectivoCaja = TotalEfectivoCaja + (cant01 * 100)

        If TextBoxtotaltarjapp.Text = "" Then
            ' Blank app totals become "0" so that the conversions below succeed and the printed
            ' lines show a number.
            TextBoxtotaltarjapp.Text = "0"
        End If

        If TextBoxtotalefectivoapp.Text = "" Then
            TextBoxtotalefectivoapp.Text = "0"
        End If

        Dim efectivoapp As Decimal
        Dim efectivocaja As Decimal
        Dim efectivoretirado As Decimal
        Dim cambiod As Decimal
        Dim cambio As Decimal

        efectivoapp = TextBoxtotalefectivoapp.Text
        ' The cash difference uses the total recomputed above, the same one the
        ' "Efectivo de caja" line prints.
        efectivocaja = TotalEfectivoCaja
        efectivoretirado = TextBoxefretirado.Text
        ' Neither change value enters the differences computed below.
        If TextBoxcambio.Text <> "" Then
            cambio = TextBoxCambant.Text
            cambiod = TextBoxcambio.Text
        End If

        ' Unlike the totals button, the app and withdrawn boxes get no dot-to-comma step here, and
        ' the result is neither checked against zero nor highlighted.
        TextBoxdescuadreefec.Text = Format(efectivocaja - (efectivoapp - efectivoretirado), "#0.00")

        Dim tarjetaapp As Decimal
        Dim tarjetacaja As Decimal
        tarjetaapp = TextBoxtotaltarjapp.Text
        tarjetacaja = TextBoxtotaltarjcaja.Text

        ' The card difference is printed as computed, with no zero check.
        TextBoxdescuadretarj.Text = tarjetacaja - tarjetaapp

        ' Each line joins a label to the value's text; the Decimal total is converted to text with
        ' the current culture.
        e.Graphics.DrawString("Efectivo de caja: " & TotalEfectivoCaja, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Efectivo de APP: " & TextBoxtotalefectivoapp.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Efectivo Retirado: " & TextBoxefretirado.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Cuadre efectivo: " & TextBoxdescuadreefec.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Tarjeta de caja: " & TextBoxtotaltarjcaja.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Tarjeta de APP: " & TextBoxtotaltarjapp.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Cuadre Tarjeta: " & TextBoxdescuadretarj.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Invitaciones: " & TextBoxinvita.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        ' The change, invitations, tickets and products lines print the boxes' text as typed, even
        ' when it is empty.
        e.Graphics.DrawString("Cambio dia siguiente: " & TextBoxcambio.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Tickes realizados: " & TextBoxtkemitidos.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("Productos vendidos: " & TextBoxprovendidos.Text, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 30

        ' accnomtra is printed as it stands below the second separator, followed by the current
        ' date and time in small type.
        e.Graphics.DrawString("Realizado por: " & accnomtra, New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), y, posicion)
        posicion += 15

        ' No further page is requested, so the report is always one page.
        e.HasMorePages = False

    End Sub

End Class
