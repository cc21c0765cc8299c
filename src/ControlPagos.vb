' A Windows form that lists the rows of Calrirel.dbo.Retiradas, joined to Trabajadores, for a
' chosen month and year, and totals the grid cells the user selects. On load it preselects the
' current month name and year and offers the two previous years. The search handler turns the
' Spanish month name back into its number, runs a parameterized query on the form-level
' connection, binds the result and styles its four columns. Releasing the mouse over the grid
' shows the sum of the numeric selected cells.
Imports System.Data.SqlClient

Public Class ControlPagos
    ''' <summary>
    ''' Shared by every search on this form. Fill opens it when it is closed and closes it again
    ''' afterwards.
    ''' </summary>
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    Dim dtLimpia3 As New DataTable

    Private Sub ControlPagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only ever shows the label. Nothing here hides it again.
        If bEvento = 1 Then
            Labelcoeventop.Visible = True
        End If

        Dim mes = DateAndTime.Month(DateTime.Now)
        Dim ano = DateAndTime.Year(DateTime.Now)

        ' The current year goes into Text but is not added to Items. In 2025, for example, the
        ' list holds only 2024 and 2023.
        ComboBoxañop.Text = ano
        ComboBoxañop.Items.Add(ano - 1)
        ComboBoxañop.Items.Add(ano - 2)


        ' mes is an Integer compared with string cases, so VB converts the values. For example, 3
        ' matches "3" and gives "MARZO".
        Select Case mes

            Case "1"
                ComboBoxmesp.Text = "ENERO"
            Case "2"
                ComboBoxmesp.Text = "FEBRERO"
            Case "3"
                ComboBoxmesp.Text = "MARZO"
            Case "4"
                ComboBoxmesp.Text = "ABRIL"
            Case "5"
                ComboBoxmesp.Text = "MAYO"
            Case "6"
                ComboBoxmesp.Text = "JUNIO"
            Case "7"
                ComboBoxmesp.Text = "JULIO"
            Case "8"
                ComboBoxmesp.Text = "AGOSTO"
            Case "9"
                ComboBoxmesp.Text = "SEPTIEMBRE"
            Case "10"
                ComboBoxmesp.Text = "OCTUBRE"
            Case "11"
                ComboBoxmesp.Text = "NOVIEMBRE"
            Case "12"
                ComboBoxmesp.Text = "DICIEMBRE"
        End Select

    End Sub


    Private Sub DataGridVipagos_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridVipagos.MouseUp
        Dim intTotal As Double
        Dim valor As Double
        Try
            For Each cellSelected As DataGridViewCell In DataGridVipagos.SelectedCells
                ' Skips DBNull and any text that does not parse as a Double. Selecting amounts
                ' 10.5 and 4 shows "14.50".
                If cellSelected.Value IsNot System.DBNull.Value AndAlso Double.TryParse(Convert.ToString(cellSelected.Value), valor) Then
                    intTotal += valor
                End If
            Next
            Label6totalesvpa.Text = Format(intTotal, "0.00")
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Buttoncuabuscarp_Click(sender As Object, e As EventArgs) Handles Buttoncuabuscarp.Click

        Dim strMes
        ' Any other text leaves strMes as Nothing, and the concatenation below then sends an empty
        ' string.
        Select Case ComboBoxmesp.Text
            Case "ENERO"
                strMes = "1"
            Case "FEBRERO"
                strMes = "2"
            Case "MARZO"
                strMes = "3"
            Case "ABRIL"
                strMes = "4"
            Case "MAYO"
                strMes = "5"
            Case "JUNIO"
                strMes = "6"
            Case "JULIO"
                strMes = "7"
            Case "AGOSTO"
                strMes = "8"
            Case "SEPTIEMBRE"
                strMes = "9"
            Case "OCTUBRE"
                strMes = "10"
            Case "NOVIEMBRE"
                strMes = "11"
            Case "DICIEMBRE"
                strMes = "12"
        End Select

        Dim SqlPagos As SqlCommand = New SqlCommand(" SELECT RENombre,RECantidad,REFecha,Trabajador
        FROM Calrirel.dbo.Retiradas
        inner join Trabajadores on REUsuario = IDTrabajador
        where month(REFecha) = @mes and year(REFecha) = @ano
        order by REFecha", ConexionCalrirel)
        ' The month and year are sent as strings and compared with the integer results of month()
        ' and year() in SQL.
        SqlPagos.Parameters.AddWithValue("@mes", "" & strMes)
        SqlPagos.Parameters.AddWithValue("@ano", "" & ComboBoxañop.Text)
        Dim adapterE As SqlDataAdapter = New SqlDataAdapter(SqlPagos)
        Dim datatableE As DataTable = New DataTable()

        SqlPagos.CommandTimeout = 100
        Try
            adapterE.Fill(datatableE)
            DataGridVipagos.DataSource = datatableE
        Catch ex As Exception
            MsgBox("ERROR AL BUSCAR LOS PAGOS" & vbCrLf & ex.Message)
            ' Exits before the column setup, because no columns are bound after a failed Fill.
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        ' The column indexes follow the order of the SELECT list.
        DataGridVipagos.Columns(0).HeaderText = "Concepto"
        DataGridVipagos.Columns(0).Width = 180

        DataGridVipagos.Columns(1).HeaderText = "Cant"
        DataGridVipagos.Columns(1).Width = 60

        DataGridVipagos.Columns(2).HeaderText = "Fecha"
        DataGridVipagos.Columns(2).Width = 110

        DataGridVipagos.Columns(3).HeaderText = "Trabajador"
        DataGridVipagos.Columns(3).Width = 100

        For i As Integer = 0 To 3
            DataGridVipagos.Columns(i).HeaderCell.Style.BackColor = Color.Orange
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The form is hidden rather than closed, so its grid and selections survive until it is
        ' shown again.
        NuevoMenu.Show()
        Me.Hide()
    End Sub


End Class
