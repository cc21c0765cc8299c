' Lists closing records from the Cierre table for a date range and shows the details of one chosen
' closing. The guardar button queries closings between the two date pickers, joined to worker
' names and the day's withdrawal total, and binds them to the grid with column headers set by
' position. Clicking a row header reads the previous closing's change into cambioant1, sums that
' date's withdrawals, and fills the detail text boxes with derived differences. The two pickers'
' ValueChanged handlers keep the start date no later than the end date. Both the back button and
' closing the form show NuevoMenu and hide this form.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Linq.Expressions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Public Class ControlCaja
    ''' <summary>
    ''' One connection is shared by every query on the form; SqlDataAdapter.Fill opens and closes it
    ''' itself when it is closed.
    ''' </summary>
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    ''' <summary>
    ''' Change amount of the closing whose id is one less than the selected row's id, or 0 when no
    ''' such row exists; it is refreshed on each row header click.
    ''' </summary>
    Private cambioant1 As Double
    Private Sub Buttonguardar_Click(sender As Object, e As EventArgs) Handles Buttonguardar.Click
        Dim day11 As String
        Dim day22 As String
        ' Mid converts the picker's Date to a culture-formatted string, and the first 10
        ' characters keep only the date part, as the pickers' handlers also assume.
        day11 = Mid(DateTimePickerccd.Value, 1, 10)
        day22 = Mid(DateTimePickerccd2.Value, 1, 10)

        ' Clears the detail boxes so they do not keep showing a closing from the previous search.
        TextBoxefd.Text = "0"
        TextBoxefh.Text = "0"
        TextBoxdesef.Text = "0"
        TextBoxtjd.Text = "0"
        TextBoxtjh.Text = "0"
        TextBoxtjdes.Text = "0"
        TextBoxcamb.Text = "0"
        TextBoxingre.Text = "0"
        TextBoxtot.Text = "0"
        TextBoxtk.Text = "0"
        TextBoxpro.Text = "0"
        TextBoxtinv.Text = "0"
        TextBoxcambioant.Text = "0"


        ' CREfectivo here is the sum of the denomination columns, while the stored CREfectivo is
        ' returned as ingreso; Pagos is 0 when no withdrawal has exactly crfecha; the grid code
        ' below depends on this column order, indexes 0 to 18.
        Dim s As New SqlCommand("SELECT crfecha ,Trabajador,
        [CRM1]+[CRM2]+[CRM5]+[CRM10]+[CRM20]+[CRM50]+[CRM1E]+[CRM2E]+[CRB5]+[CRB10]+[CRB20]+[CRB50]+[CRB100] as CREfectivo,CREfectivoAPP,CRTarjeta,
        CRTajetaEntregado,CRCambio,CRNTickets,CRNPVendidos,CRDifEfectivo,
        CRDifTarjeta,CRCambioMofificado,CRCausaCambModif,crid
        ,CREfectivo as ingreso, CREfectivoAPP + CRTarjeta  as total,crinvita,crhora
        ,isnull((select sum(RECantidad) from Retiradas where REFecha = crfecha),0) as Pagos
        FROM Cierre inner join Trabajadores on CRIDTrabajador = IDTrabajador 
        where crfecha >= @desde and crfecha <= @hasta", ConexionCalrirel)
        ' The bounds are sent as strings, so the server converts them to dates under its own date
        ' settings.
        s.Parameters.AddWithValue("@desde", day11)
        s.Parameters.AddWithValue("@hasta", day22)


        Dim da As New SqlDataAdapter(s)
        Dim dt As New DataTable
        s.CommandTimeout = 100
        Try
            da.Fill(dt)
            ' Removing the old columns lets the new binding regenerate them in the SELECT order
            ' the index-based formatting expects.
            DataGridViewCaja.Columns.Clear()
            DataGridViewCaja.DataSource = dt
            DataGridViewCaja.Columns(0).HeaderText = "Fecha y hora"
            DataGridViewCaja.Columns(0).Width = 100
            DataGridViewCaja.Columns(1).HeaderText = "Trabajador"
            DataGridViewCaja.Columns(1).Width = 100
            DataGridViewCaja.Columns(2).HeaderText = "Efectivo"
            DataGridViewCaja.Columns(2).Width = 80

            DataGridViewCaja.Columns(3).HeaderText = "Efectivo APP"
            DataGridViewCaja.Columns(3).Width = 80
            DataGridViewCaja.Columns(4).HeaderText = "Tarjeta"
            DataGridViewCaja.Columns(4).Width = 80
            DataGridViewCaja.Columns(5).HeaderText = "Tarjeta APP"
            DataGridViewCaja.Columns(5).Width = 80
            DataGridViewCaja.Columns(6).HeaderText = "Cambio"
            DataGridViewCaja.Columns(6).Width = 80
            ' Columns 7 to 13 are hidden but stay in the row, where the row click handler reads
            ' them by name.
            DataGridViewCaja.Columns(7).Visible = False
            DataGridViewCaja.Columns(8).Visible = False
            DataGridViewCaja.Columns(9).Visible = False
            DataGridViewCaja.Columns(10).Visible = False
            DataGridViewCaja.Columns(11).Visible = False
            DataGridViewCaja.Columns(12).Visible = False
            DataGridViewCaja.Columns(13).Visible = False
            DataGridViewCaja.Columns(14).HeaderText = "Ingreso"
            DataGridViewCaja.Columns(14).Width = 80
            DataGridViewCaja.Columns(15).HeaderText = "Total"
            DataGridViewCaja.Columns(15).Width = 80
            DataGridViewCaja.Columns(16).HeaderText = "Invitacion"
            DataGridViewCaja.Columns(16).Width = 80
            DataGridViewCaja.Columns(17).HeaderText = "Hora"
            DataGridViewCaja.Columns(17).Width = 80
            DataGridViewCaja.Columns(18).HeaderText = "Pagos"
            DataGridViewCaja.Columns(18).Width = 80
        Catch ex As Exception
            ' On failure the grid keeps whatever it showed before.
            MsgBox("No se ha podido obtener los cierres")
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the grid and pickers keep their state when the form is shown
    ''' again.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        NuevoMenu.Show()
        Me.Hide()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerccd.ValueChanged
        Dim dia1 As String
        Dim dia2 As String
        Dim mes1 As String
        Dim mes2 As String
        Dim ano1 As String
        Dim ano2 As String
        Dim fe1 As String
        Dim fe2 As String

        ' Positions 1, 4 and 7 take day, month and year from a dd/MM/yyyy string; rebuilding them
        ' as yyyyMMdd makes string comparison chronological, e.g. 31 January gives ...0131, which
        ' is less than ...0201 for 1 February.
        dia1 = Mid(DateTimePickerccd.Value, 1, 2)
        dia2 = Mid(DateTimePickerccd2.Value, 1, 2)
        mes1 = Mid(DateTimePickerccd.Value, 4, 2)
        mes2 = Mid(DateTimePickerccd2.Value, 4, 2)
        ano1 = Mid(DateTimePickerccd.Value, 7, 4)
        ano2 = Mid(DateTimePickerccd2.Value, 7, 4)

        fe1 = ano1 + mes1 + dia1
        fe2 = ano2 + mes2 + dia2

        If fe1 > fe2 Then
            fe1 = dia1 + "/" + mes1 + "/" + ano1
            ' Setting the end picker raises its own ValueChanged, which finds the dates equal and
            ' changes nothing more.
            DateTimePickerccd2.Value = fe1
        End If
    End Sub

    Private Sub DateTimePickerccd2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerccd2.ValueChanged
        Dim dia1 As String
        Dim dia2 As String
        Dim mes1 As String
        Dim mes2 As String
        Dim ano1 As String
        Dim ano2 As String
        Dim fe1 As String
        Dim fe2 As String

        dia1 = Mid(DateTimePickerccd.Value, 1, 2)
        dia2 = Mid(DateTimePickerccd2.Value, 1, 2)
        mes1 = Mid(DateTimePickerccd.Value, 4, 2)
        mes2 = Mid(DateTimePickerccd2.Value, 4, 2)
        ano1 = Mid(DateTimePickerccd.Value, 7, 4)
        ano2 = Mid(DateTimePickerccd2.Value, 7, 4)

        fe1 = ano1 + mes1 + dia1
        fe2 = ano2 + mes2 + dia2

        ' Mirror of the start picker's rule: an end date before the start pulls the start back to
        ' it.
        If fe2 < fe1 Then
            fe2 = dia2 + "/" + mes2 + "/" + ano2
            DateTimePickerccd.Value = fe2
        End If
    End Sub
    Private Sub DataGridViewCaja_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewCaja.RowHeaderMouseClick
        Dim dt As DataGridViewRow
        Dim crcambio As Double
        dt = DataGridViewCaja.CurrentRow
        If DataGridViewCaja.CurrentRow.Selected = True Then

            ' The previous closing is taken as the row with id minus one; if that id does not
            ' exist, cambioant1 falls back to 0.
            crcambio = DataGridViewCaja.CurrentRow.Cells("CRid").Value - 1
            Dim s As New SqlCommand("SELECT CRCambio
        FROM Cierre where crid = @crid", ConexionCalrirel)
            s.Parameters.AddWithValue("@crid", CStr(crcambio))
            Dim da As New SqlDataAdapter(s)
            Dim dt2 As New DataTable
            s.CommandTimeout = 100
            Try
                da.Fill(dt2)
                If dt2.Rows.Count > 0 Then
                    cambioant1 = Convert.ToString(dt2.Rows(0)("CRCambio"))
                Else
                    cambioant1 = 0
                End If
            Catch ex As Exception
                MsgBox("No se ha podido obtener el cambio anterior")
                Cursor = Cursors.Default
                Return
            End Try


            Dim fecha As String = DataGridViewCaja.CurrentRow.Cells("CRfecha").Value & ""
            ' Withdrawals are matched by comparing REFecha, formatted as dd/MM/yyyy in es-ES, with
            ' the grid date's string form.
            Dim s2 As New SqlCommand("SELECT sum(RECantidad) as RECantidad FROM Retiradas 
            where FORMAT(REFecha, 'dd/MM/yyyy', 'es-ES') = @fecha ", ConexionCalrirel)
            s2.Parameters.AddWithValue("@fecha", fecha)
            Dim da2 As New SqlDataAdapter(s2)
            Dim dt3 As New DataTable
            s2.CommandTimeout = 100
            Try
                da2.Fill(dt3)
                ' SUM without GROUP BY always returns one row, holding NULL when there are no
                ' withdrawals, so Rows(0) is read safely and NULL becomes 0.
                If dt3.Rows(0)("RECantidad") IsNot DBNull.Value Then
                    Dim el1 As Decimal = Convert.ToString(dt3.Rows(0)("RECantidad"))
                    TextBoxpagos.Text = el1
                Else
                    TextBoxpagos.Text = 0
                End If

            Catch ex As Exception
                MsgBox("No se ha podido obtener el cambio anterior")
                Cursor = Cursors.Default
                Return
            End Try
            Dim retirada As Double = DataGridViewCaja.CurrentRow.Cells("CRCambio").Value - cambioant1
            Dim ingre As Double = DataGridViewCaja.CurrentRow.Cells("CREfectivo").Value
            Dim ingre1 As Double = DataGridViewCaja.CurrentRow.Cells("CREfectivo").Value

            TextBoxcambioant.Text = cambioant1
            TextBoxefd.Text = DataGridViewCaja.CurrentRow.Cells("CREfectivoapp").Value
            TextBoxefh.Text = DataGridViewCaja.CurrentRow.Cells("CREfectivo").Value
            ' Cash difference is counted cash plus payouts minus app cash, e.g. 150 + 20 - 165
            ' gives 5.00. The text of TextBoxpagos is converted implicitly for the addition.
            TextBoxdesef.Text = Format(DataGridViewCaja.CurrentRow.Cells("CREfectivo").Value +
                 TextBoxpagos.Text - DataGridViewCaja.CurrentRow.Cells("CREfectivoapp").Value, "0.00")
            TextBoxtjd.Text = DataGridViewCaja.CurrentRow.Cells("CRTarjeta").Value
            TextBoxtjh.Text = DataGridViewCaja.CurrentRow.Cells("CRTajetaEntregado").Value
            ' Card difference is delivered minus recorded, e.g. 98 - 100 gives -2.
            TextBoxtjdes.Text = DataGridViewCaja.CurrentRow.Cells("CRTajetaEntregado").Value - DataGridViewCaja.CurrentRow.Cells("CRTarjeta").Value
            TextBoxcamb.Text = DataGridViewCaja.CurrentRow.Cells("CRCambio").Value
            TextBoxingre.Text = ingre
            ' Matches the query's total column: app cash plus card.
            TextBoxtot.Text = DataGridViewCaja.CurrentRow.Cells("CREfectivoapp").Value + DataGridViewCaja.CurrentRow.Cells("CRTarjeta").Value
            TextBoxtk.Text = DataGridViewCaja.CurrentRow.Cells("CRNTickets").Value
            TextBoxpro.Text = DataGridViewCaja.CurrentRow.Cells("CRNPVendidos").Value
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the back button: shows the menu and hides this form.
    ''' </summary>
    Private Sub ControlCaja_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        NuevoMenu.Show()
        Me.Hide()
    End Sub
End Class
