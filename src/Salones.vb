' Lists the rooms whose COMENUSO is 0 in a grid, filled when the form loads. A click on a row
' stores that row's COMNOMBRE and COMID in SalonSeleccionado and SalonSeleccionadoID, which are
' not declared in this class. The form then closes, but only when exactly one row is selected.
Imports System.Data.SqlClient

Public Class Salones
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)

    Private Sub Salones_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Cargar los salones disponibles
        Dim ComandoSelect As New SqlCommand("SELECT COMID,COMNOMBRE FROM TALVATIX.dbo.COMEDORES where COMENUSO = 0 order by COMNOMBRE", ConexionCalrirel)
        Dim data As New SqlDataAdapter(ComandoSelect)
        Dim dataTable As New DataTable
        ComandoSelect.CommandTimeout = 100
        Try
            ' Fill opens and closes the connection itself when it finds it closed.
            data.Fill(dataTable)
        Catch ex As Exception
            ' On failure the grid is left unbound and the form stays open.
            MsgBox("No se ha podido mostrar los salones", MsgBoxStyle.Critical)
            Cursor = Cursors.Default

            Exit Sub
        End Try


        'Directamente llenamos el grid
        DataGridViewsalones.DataSource = dataTable
        ' Mono's grid leaves bound rows at no height under AllCells sizing until they are sized again.
        DataGridViewsalones.AutoResizeRows()
        ' COMID stays hidden but is still read by name in the click handler.
        DataGridViewsalones.Columns(0).Visible = False
        DataGridViewsalones.Columns(1).HeaderText = "SALONES"
        DataGridViewsalones.Columns(1).Width = 300

        ConexionCalrirel.Close()


    End Sub

    Private Sub DataGridViewsalones_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewsalones.CellMouseClick
        'Evento que aparece cuando se seleccione un salon
        Dim NumeroSeleccionados As Integer = 0
        ' Header clicks give RowIndex -1, so the existing selection is used.
        If e.RowIndex >= 0 Then
            DataGridViewsalones.Rows(e.RowIndex).Selected = True
        End If
        ' Each selected row overwrites the shared values, so the last one wins even when the count
        ' check below rejects the selection.
        For Each COMANDA As DataGridViewRow In DataGridViewsalones.SelectedRows()

            SalonSeleccionado = COMANDA.Cells("COMNOMBRE").Value
            SalonSeleccionadoID = COMANDA.Cells("COMID").Value
            NumeroSeleccionados += 1
        Next
        If NumeroSeleccionados = 0 Then
            MsgBox("No se ha seleccionado ningun salón", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        ElseIf NumeroSeleccionados > 1 Then
            MsgBox("Has seleccionado demasiados salones", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Close()
    End Sub
End Class
