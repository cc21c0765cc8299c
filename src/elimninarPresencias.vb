' Lists the unpaid rows of the trazas table for the day picked in DateTimePicker1, shows their
' summed total, and lets the user delete the selected rows. The search button and the delete
' button run the same query and grid formatting, so a change to the selected columns must be made
' in both places. Releasing the mouse over the grid adds up the selected cells into a second
' label.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class elimninarPresencias

    'establecemos conexion a base
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)

    'datatable para cargar datos

    Dim dtLimpia3 As New DataTable


    Private Sub Buttoncuabuscar_Click(sender As Object, e As EventArgs) Handles Buttoncuabuscar.Click
        Dim total As Decimal = 0
        ' Mid keeps the first 10 characters of the date's string form, the dd/MM/yyyy part when
        ' the machine culture writes dates that way, so it can match the FORMAT expression in the
        ' query.
        Dim fecha As String = Mid(DateTimePicker1.Value, 1, 10)

        ' Only rows with tzpago = 0 are listed; total is quantity times price, e.g. 3 × 2.50 =
        ' 7.50.
        Dim consulta_ppala As New SqlCommand(" SELECT  [TZID] ,TZFecha ,[TZCantidad] ,[TZPrecio] ,([TZCantidad] * [TZPrecio]) as total ,tzestado
        from trazas
        where FORMAT(TZFecha, 'dd/MM/yyyy', 'es-ES') = @fecha and tzpago = 0 ", ConexionCalrirel)
        consulta_ppala.Parameters.AddWithValue("@fecha", fecha)
        Dim ds As New SqlDataAdapter(consulta_ppala)
        Dim dt As New DataTable
        consulta_ppala.CommandTimeout = 100
        ds.Fill(dt)
        DataGridViewconvel.DataSource = dt


        'Formato al datagrid
        DataGridViewconvel.Columns(0).HeaderText = "ID"
        DataGridViewconvel.Columns(0).Width = 40
        DataGridViewconvel.Columns(1).HeaderText = "Fecha"
        DataGridViewconvel.Columns(1).Width = 120
        DataGridViewconvel.Columns(2).HeaderText = "Cant"
        DataGridViewconvel.Columns(2).Width = 40
        DataGridViewconvel.Columns(3).HeaderText = "Precio"
        DataGridViewconvel.Columns(3).Width = 50
        DataGridViewconvel.Columns(4).HeaderText = "Total"
        DataGridViewconvel.Columns(4).Width = 80
        DataGridViewconvel.Columns(5).HeaderText = "Est"
        DataGridViewconvel.Columns(5).Width = 40

        ' Sums the computed total column over the grid rows, e.g. 7.50 + 4.00 gives 11.50 in
        ' Labeltoteli.
        For Each R As DataGridViewRow In DataGridViewconvel.Rows
            total += R.Cells("total").Value
        Next
        Labeltoteli.Text = total
    End Sub

    Private Sub DataGridViewconvel_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridViewconvel.MouseUp
        'esto es para cuando selecciona una columna para sumar lo que marco
        Dim totalw As Double
        Try
            ' The selection may span several columns, e.g. a Cant cell of 3 and a Total cell of
            ' 7.50 add up to 10.5.
            For Each cell As DataGridViewCell In DataGridViewconvel.SelectedCells


                ' Empty cells are skipped. Selecting a non-numeric cell such as the date makes
                ' Convert throw, and the Catch clears the label so no sum is shown.
                If cell.Value IsNot DBNull.Value Then
                    totalw += Convert.ToDouble(cell.Value)
                End If

            Next
            ' El resultado de la suma se pasa al label o textbox
            Label6totalessub.Text = totalw.ToString
        Catch ex As Exception
            Label6totalessub.Text = ""
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'que pulse el boton eliminar
        Dim Numerofilas As Integer = 0
        ' Only whole selected rows count, so cells selected on their own give zero and stop at the
        ' message below.
        For Each Elementos As DataGridViewRow In DataGridViewconvel.SelectedRows
            Numerofilas += 1
        Next

        If Numerofilas = 0 Then
            MsgBox("Nada seleccionado")
            Return
        End If

        Dim answer = MsgBox("¿Seguro que quieres eliminar " & Numerofilas & " tickets?", MsgBoxStyle.YesNo)
        If answer = vbNo Then
            MsgBox("Operacion cancelada", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Return
        End If

        'Pasamos por el datagridview para leer ID seleccionados
        For Each fila As DataGridViewRow In DataGridViewconvel.SelectedRows
            'hay variables que necesitan limpieza porque arrastran espacios vacios

            Dim tkid = Trim(fila.Cells("TZID").Value)
            ' The tzpago = 0 condition is repeated so a row paid after the grid was loaded is not
            ' removed.
            Dim consulta2 As New SqlCommand(" delete from trazas where TZID = @tkid and tzpago = 0 ", ConexionCalrirel)
            consulta2.Parameters.AddWithValue("@tkid", tkid)
            Dim ds2 As New SqlDataAdapter(consulta2)
            Dim dt2 As New DataTable
            consulta2.CommandTimeout = 100
            ' Fill runs the delete; dt2 stays empty because the statement returns no rows.
            ds2.Fill(dt2)
        Next

        MsgBox("Tickets eliminados")

        ' The grid and total are reloaded so they show only the rows left after deleting.
        Dim total As Decimal = 0
        Dim fecha As String = Mid(DateTimePicker1.Value, 1, 10)

        Dim consulta3 As New SqlCommand(" SELECT  [TZID] ,TZFecha ,[TZCantidad] ,[TZPrecio] ,([TZCantidad] * [TZPrecio]) as total ,tzestado
        from trazas where FORMAT(TZFecha, 'dd/MM/yyyy', 'es-ES') = @fecha and tzpago = 0 ", ConexionCalrirel)
        consulta3.Parameters.AddWithValue("@fecha", fecha)
        Dim ds3 As New SqlDataAdapter(consulta3)
        Dim dt3 As New DataTable
        consulta3.CommandTimeout = 100
        ds3.Fill(dt3)
        DataGridViewconvel.DataSource = dt3


        'Formato al datagrid
        DataGridViewconvel.Columns(0).HeaderText = "ID"
        DataGridViewconvel.Columns(0).Width = 40
        DataGridViewconvel.Columns(1).HeaderText = "Fecha"
        DataGridViewconvel.Columns(1).Width = 120
        DataGridViewconvel.Columns(2).HeaderText = "Cant"
        DataGridViewconvel.Columns(2).Width = 40
        DataGridViewconvel.Columns(3).HeaderText = "Precio"
        DataGridViewconvel.Columns(3).Width = 50
        DataGridViewconvel.Columns(4).HeaderText = "Total"
        DataGridViewconvel.Columns(4).Width = 80
        DataGridViewconvel.Columns(5).HeaderText = "Est"
        DataGridViewconvel.Columns(5).Width = 40


        For Each R As DataGridViewRow In DataGridViewconvel.Rows
            total += R.Cells("total").Value
        Next
        Labeltoteli.Text = total

    End Sub

    Private Sub elimninarPresencias_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' e.Cancel is not set, so the close still goes ahead after the menu is shown.
        NuevoMenu.Show()
        Me.Hide()
    End Sub


End Class
