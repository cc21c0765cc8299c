' Lists the ticket lines not yet charged and lets the user go back to the Venta form. On load, one
' query fills a grid whose five columns are then labelled, sized and coloured by position. Closing
' the form by either route shows Venta again.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class TicketsPendientes

    Dim ConexionBetania As New SqlConnection(CadenaConexionBetania)
    Dim elTotalpend = 0

    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)

    Private Sub TicketsPendientes_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The event label is shown only when bEvento is exactly 1.
        If bEvento = 1 Then
            Labeltpevento.Visible = True
        End If
        ' Only lines with TZCobrado = 'N' are returned. Total is computed per line, so 3 units at
        ' 2.50 give 7.50. The column order must match indexes 0 to 4 used below.
        Dim Cmd As New SqlCommand("SELECT   [TZTicket],[TZCantidad],nombre,[TZPrecio] ,(TZCantidad * TZPrecio) as Total
        FROM Trazas inner join productos on TZIdproducto = IDProducto where TZCobrado = 'N'", ConexionBetania)
        Dim Da As New SqlDataAdapter(Cmd)
        Dim Dt As New DataTable
        Cmd.CommandTimeout = 100
        Try
            Da.Fill(Dt)
            DataGridViewPendientes.DataSource = Dt
            DataGridViewPendientes.Columns.Item(0).HeaderText = "Tik"
            DataGridViewPendientes.Columns.Item(0).Width = 60
            DataGridViewPendientes.Columns.Item(1).HeaderText = "Cant"
            DataGridViewPendientes.Columns.Item(1).Width = 50
            DataGridViewPendientes.Columns.Item(2).HeaderText = "Producto"
            DataGridViewPendientes.Columns.Item(2).Width = 500
            DataGridViewPendientes.Columns.Item(3).HeaderText = "Precio"
            DataGridViewPendientes.Columns.Item(3).Width = 80

            DataGridViewPendientes.Columns.Item(4).HeaderText = "Total"
            DataGridViewPendientes.Columns.Item(4).Width = 100

        Catch ex As Exception
            MsgBox("No se ha podido obtener los tickets pendientes", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            ' Leaving here skips the header colouring, because the columns may not exist after a
            ' failed fill.
            Exit Sub
        End Try
        For index = 0 To 4
            DataGridViewPendientes.Columns(index).HeaderCell.Style.BackColor = Color.LightBlue
        Next
    End Sub
    Private Sub TicketsPendientes_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Venta.Show()
        Me.Hide()
    End Sub

    Private Sub ButtonPENSALIR_Click(sender As Object, e As EventArgs) Handles ButtonPENSALIR.Click
        Venta.Show()
        ' Close raises Closing, so Venta.Show runs again in that handler.
        Me.Close()
    End Sub
End Class
