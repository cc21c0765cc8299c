' Shows a monthly pivot of ticket lines from Trazas, joined to Trabajadores, Productos and
' Categorias, with one column per day of the month holding either summed quantities or summed
' price times quantity. The search button turns the checkbox and combo choices into SQL fragments,
' runs one PIVOT query and binds the result to the grid. It then renames and sizes the grid
' columns by position, fills a per-row total and turns payment codes into text. The form-level
' cadenaselect and cadena1 fields are cleared after each search, including on failure. The
' remaining handlers set the defaults, keep the Dinero and Cantidades boxes exclusive, sum the
' selected cells and return to NuevoMenu.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class TicketsMal
    Dim ANNO = ""
    Dim MES = ""
    ''' <summary>
    ''' WHERE text for the date filter: the year condition, plus a month condition when the month
    ''' text matches a case.
    ''' </summary>
    Dim cadena1 As String
    ''' <summary>
    ''' Outer SELECT list of label columns. Each search appends to it and assumes it starts empty,
    ''' so it must be reset after each search.
    ''' </summary>
    Dim cadenaselect As String
    ''' <summary>
    ''' One connection for the form's lifetime; SqlDataAdapter.Fill opens and closes it when it is
    ''' found closed.
    ''' </summary>
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    Dim dtLimpia3 As New DataTable

    Private Sub Buttoncuabuscar_Click(sender As Object, e As EventArgs) Handles Buttoncuabuscar.Click

        Dim TOTAL As Double

        ' Set to 1 when no label column was chosen and the default Producto, Categoría and
        ' Trabajador columns are used instead; the header pass reads it later.
        Dim haycadena = 0
        Dim TOTAL1 As Long


        Dim productoT As String
        Dim pagoT As String
        Dim trabajadorT As String
        Dim categoriaT As String

        Dim totalT2 As String
        Dim dineroT As String
        Dim dineroT2 As String
        Dim productoT2 As String
        Dim categoriaT2 As String
        Dim trabajadorT2 As String
        Dim pagoT2 As String


        ' State filters are ORed together, so any combination of the three boxes selects the union
        ' of their row sets.
        Dim cadenaEstados As String = ""
        If CheckBoxinita.Checked = True Then
            cadenaEstados = " (TZCOBRADO = 'N' and TZESTADO = 0 and tzpago = 2)"
        Else
            cadenaEstados = ""
        End If
        If CheckBoxcancel.Checked = True Then
            If cadenaEstados = "" Then
                cadenaEstados = " ( TZESTADO = 1)"
            Else
                cadenaEstados = cadenaEstados + " or ( TZESTADO = 1)"
            End If

        End If
        If CheckBoxsincob.Checked = True Then
            If cadenaEstados = "" Then
                cadenaEstados = " (TZCOBRADO = 'N' and TZESTADO = 0 and tzpago <> 2)"
            Else
                cadenaEstados = cadenaEstados + " or (TZCOBRADO = 'N' and TZESTADO = 0 and tzpago <> 2)"
            End If

        End If
        ' With no state box checked there is nothing to filter on, so the search stops before
        ' touching the grid.
        If CheckBoxsincob.Checked = False And CheckBoxcancel.Checked = False And CheckBoxinita.Checked = False Then
            MsgBox("Seleciona que tipo de datos ver")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The parentheses keep the OR alternatives grouped after the year condition. For example,
        ' inita plus cancel gives " AND ( (TZCOBRADO = 'N' and TZESTADO = 0 and tzpago = 2) or (
        ' TZESTADO = 1))".
        cadenaEstados = " AND (" + cadenaEstados + ")"
        ' With all three boxes checked, the combined OR is replaced by the single condition
        ' TZCOBRADO = 'N'.
        If CheckBoxsincob.Checked = True And CheckBoxcancel.Checked = True And CheckBoxinita.Checked = True Then cadenaEstados = " AND (TZCOBRADO = 'N')"



        Dim cadenaCantidadesDinero = ""
        Dim cadenaCantidadesDinero2 = ""
        Dim cadenaCantidadesDinero3 = ""

        ' The first fragment is the value column in the inner query, and the third is what PIVOT
        ' sums. Both must name the same column: tzcantidad for quantities, or the venta alias for
        ' money.
        If CheckBoxCantidades.Checked = True Then
            cadenaCantidadesDinero = ",tzcantidad"
            cadenaCantidadesDinero2 = ",tzcantidad"
            cadenaCantidadesDinero3 = "tzcantidad"
        Else
            cadenaCantidadesDinero = ",(TZPrecio * TZCantidad) as venta"
            cadenaCantidadesDinero2 = ",venta"
            cadenaCantidadesDinero3 = "venta"
        End If

        If CheckBoxproducto.Checked = True Then
            productoT = " Nombre as Producto"
            productoT2 = ",nombre  "
        Else
            productoT = ""
            productoT2 = ""
        End If
        ' Pago is selected as an empty literal and filled in after binding. TZPago rides along at
        ' the end of the row so its code can be read by name.
        If CheckBoxpago.Checked = True Then
            pagoT = " '' as Pago"
            pagoT2 = ",TZPago"
        Else
            pagoT = ""
            pagoT2 = ""
        End If
        If CheckBoxcategoria.Checked = True Then
            categoriaT = " CATNombre"
            categoriaT2 = ",CATNombre"
        Else
            categoriaT = ""
            categoriaT2 = ""
        End If
        If CheckBoxtrabajador.Checked = True Then
            trabajadorT2 = ",trabajadores.Trabajador "
            trabajadorT = " Trabajador"
        Else
            trabajadorT = ""
            trabajadorT2 = ""
        End If


        ' The append order Producto, Trabajador, Categoría, Pago must match the order in which
        ' headers are assigned by position further down.
        If productoT <> "" Then
            If cadenaselect <> "" Then cadenaselect = cadenaselect + "," + productoT Else cadenaselect = productoT
        End If
        If trabajadorT <> "" Then
            If cadenaselect <> "" Then cadenaselect = cadenaselect + "," + trabajadorT Else cadenaselect = trabajadorT
        End If
        If categoriaT <> "" Then
            If cadenaselect <> "" Then cadenaselect = cadenaselect + "," + categoriaT Else cadenaselect = categoriaT
        End If
        If pagoT <> "" Then
            If cadenaselect <> "" Then cadenaselect = cadenaselect + "," + pagoT Else cadenaselect = pagoT
        End If
        ' When nothing was chosen, three default label columns are selected. totalT2 puts them in
        ' the inner query so PIVOT groups by them.
        If cadenaselect = "" Then
            cadenaselect = "Nombre as Producto, CATNombre,Trabajador"
            totalT2 = ",Trabajadores.Trabajador,nombre,CATNombre "
            haycadena = 1
        Else
            totalT2 = ""
        End If
        ' A month text not listed below adds no month condition, so the query then covers the
        ' whole selected year.
        ANNO = ComboBoxaño.Text
        cadena1 = ""
        cadena1 = " YEAR(TZFecha)=@anno "
        Select Case ComboBoxmes.Text
            Case "ENERO"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='1'"
                    MES = "1"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='1'"
                    MES = "1"
                End If
            Case "FEBRERO"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='2'"
                    MES = "2"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='2'"
                    MES = "2"
                End If
            Case "MARZO"
                MES = "3"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='3'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='3'"
                End If

            Case "ABRIL"
                MES = "4"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='4'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='4'"
                End If

            Case "MAYO"
                MES = "5"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='5'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='5'"
                End If

            Case "JUNIO"
                MES = "6"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='6'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='6'"
                End If

            Case "JULIO"
                MES = "7"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='7'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='7'"
                End If

            Case "AGOSTO"
                MES = "8"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='8'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='8'"
                End If

            Case "SEPTIEMBRE"
                MES = "9"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='9'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='9'"
                End If
            Case "OCTUBRE"
                MES = "10"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='10'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='10'"
                End If

            Case "NOVIEMBRE"
                MES = "11"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='11'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='11'"
                End If

            Case "DICIEMBRE"
                MES = "12"
                If cadena1 = "" Then
                    cadena1 = " AND MONTH(TZFecha)='12'"
                Else
                    cadena1 = cadena1 & " AND MONTH(TZFecha)='12'"
                End If
        End Select
        ' Empties the previous result and its columns before rebinding, so the positional header
        ' pass starts from the new column set. On the first search the grid has no source and this
        ' is skipped.
        dtLimpia3 = DataGridViewconven.DataSource
        If Not dtLimpia3 Is Nothing Then
            dtLimpia3.Rows.Clear()
            DataGridViewconven.Columns.Clear()
        End If


        ' Every inner-query column except dia and the summed value becomes a PIVOT grouping key.
        ' The labels [01]..[31] are matched against the integer day number, and days with no rows
        ' come back NULL. '0' as total is a string placeholder filled in per row after binding.
        Dim miComando3 As New SqlCommand(" SELECT " & cadenaselect & ",'0' as total,  [01] as Dia1,[02] as Dia2,[03] as Dia3,
        [04] as Dia4,[05] as Dia5,[06] as Dia6,[07] as Dia7,[08] as Dia8,[09] as Dia9,[10] as Dia10,  [11] as Dia11,[12] as Dia12,
        [13] as Dia13,  [14] as Dia14,[15] as Dia15,[16] as Dia16,[17] as Dia17,[18] as Dia18,[19] as Dia19,[20] as Dia20, 
        [21] as Dia21,[22] as Dia22,[23] as Dia23,  [24] as Dia24,[25] as Dia25,[26] as Dia26,[27] as Dia27,[28] as Dia28,[29] as Dia29,
        [30] as Dia30, [31] as Dia31 " & categoriaT2 & " " & pagoT2 & " " & productoT2 & "

        from (select datepart(day,TZFecha) as dia
        " + totalT2 + " " + categoriaT2 + " " + pagoT2 + " " + trabajadorT2 + " " + productoT2 + " " & cadenaCantidadesDinero & "
        FROM            Trazas INNER JOIN Trabajadores on TZIDTrabajador = IDTrabajador
        INNER JOIN Productos on IDProducto = TZIDProducto
        inner join Categorias on IDCategoria = CATID
        where " & cadena1 & " " & cadenaEstados & ") t

        PIVOT (sum (" & cadenaCantidadesDinero3 & ") for dia in ( [01], [02], [03], [04], [05], [06], [07], [08], [09], [10],
        [11], [12], [13], [14], [15], [16], [17], [18], [19], [20],
        [21], [22], [23], [24], [25], [26], [27], [28], [29], [30], [31] )) as pvb", ConexionCalrirel)
        ' The year comes from the combo text as a parameter; the month is written into the SQL
        ' text literally.
        miComando3.Parameters.AddWithValue("@anno", ComboBoxaño.Text)

        Dim SDALeer3 As New SqlDataAdapter(miComando3)
        Dim dTablaPrecios3 As New DataTable()
        ' CommandTimeout is in seconds, so the query may run up to 100 seconds before Fill throws.
        miComando3.CommandTimeout = 100
        Try
            SDALeer3.Fill(dTablaPrecios3)
            DataGridViewconven.DataSource = dTablaPrecios3

        Catch ex As Exception
            MsgBox("ERROR AL EJECUTAR LA CONSULTA" + vbNewLine + ex.Message)
            Me.Cursor = Cursors.Default
            ' Clears the form-level strings so the next search does not append to this search's
            ' column list.
            cadenaselect = ""
            cadena1 = ""
            cadenaCantidadesDinero = ""
            pagoT = ""
            productoT = ""
            trabajadorT = ""
            categoriaT = ""
            totalT2 = ""
            productoT2 = ""
            trabajadorT2 = ""
            pagoT2 = ""
            Exit Sub
        End Try

        ' lasceldas ends as the last column index and lascelda2 as the number of label columns,
        ' which is also the index of the Total column. Example: with Producto and Trabajador, the
        ' labels sit at 0 and 1, Total at 2 and days at 3 to 33.
        Dim lasceldas As Integer = -1
        Dim lascelda2 As Integer = 0
        If productoT <> "" Then
            lasceldas = lasceldas + 1
            DataGridViewconven.Columns(lasceldas).HeaderText = "Producto"
            DataGridViewconven.Columns(lasceldas).Width = 160
            lascelda2 = lascelda2 + 1
        End If
        If trabajadorT <> "" Then
            lasceldas = lasceldas + 1
            DataGridViewconven.Columns(lasceldas).HeaderText = "Trabajador"
            DataGridViewconven.Columns(lasceldas).Width = 150
            lascelda2 = lascelda2 + 1
        End If
        If categoriaT <> "" Then
            lasceldas = lasceldas + 1
            DataGridViewconven.Columns(lasceldas).HeaderText = "Categoría"
            DataGridViewconven.Columns(lasceldas).Width = 120
            lascelda2 = lascelda2 + 1
        End If
        If pagoT <> "" Then
            lasceldas = lasceldas + 1
            DataGridViewconven.Columns(lasceldas).HeaderText = "Pago"
            DataGridViewconven.Columns(lasceldas).Width = 100
            lascelda2 = lascelda2 + 1
        End If


        ' Header order here follows the default select list: Nombre, CATNombre, then Trabajador.
        If haycadena = 1 Then
            lasceldas = lasceldas + 1
            DataGridViewconven.Columns(lasceldas).HeaderText = "Producto"
            DataGridViewconven.Columns(lasceldas).Width = 160
            lasceldas = lasceldas + 1
            DataGridViewconven.Columns(lasceldas).HeaderText = "Categoría"
            DataGridViewconven.Columns(lasceldas).Width = 120
            lasceldas = lasceldas + 1
            DataGridViewconven.Columns(lasceldas).HeaderText = "Trabajador"
            DataGridViewconven.Columns(lasceldas).Width = 150
            lascelda2 = lascelda2 + 3
        End If
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "Total"
        DataGridViewconven.Columns(lasceldas).Width = 55
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "1"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "2"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "3"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "4"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "5"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "6"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "7"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "8"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "9"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "10"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "11"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "12"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "13"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "14"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "15"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "16"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "17"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "18"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "19"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "20"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "21"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "22"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "23"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "24"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "25"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "26"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "27"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "28"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "29"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "30"
        lasceldas = lasceldas + 1
        DataGridViewconven.Columns(lasceldas).HeaderText = "31"

        ' Centers whatever column sits at index 3 in the current layout; in the two-label example
        ' that is day 1.
        DataGridViewconven.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Starts one past Total so only the day columns get the narrow width. The alignment loop
        ' below starts at Total itself so both are right-aligned.
        For f = lascelda2 + 1 To lasceldas
            DataGridViewconven.Columns(f).Width = 45
        Next

        For f = lascelda2 To lasceldas
            DataGridViewconven.Columns(f).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        For columna = 0 To lasceldas
            DataGridViewconven.Columns(columna).HeaderCell.Style.BackColor = Color.Orange
        Next


        ' Sums only the day columns, skipping NULL days. The sum is stored as text in the string
        ' total column, for example 10.5 and 4 giving "14.50", and TOTAL is reset for the next
        ' row.
        For Each filaM As DataGridViewRow In DataGridViewconven.Rows

            For f = lascelda2 + 1 To lasceldas
                If Not filaM.Cells(f).Value Is DBNull.Value Then TOTAL = TOTAL + filaM.Cells(f).Value
            Next
            filaM.Cells("total").Value = Format(TOTAL, "0.00")
            TOTAL = 0
        Next
        ' Maps payment codes 1, 0, 2 and 9 to names; any other code leaves Pago as the empty
        ' string from the query.
        If CheckBoxpago.Checked = True Or pagoT <> "" Then
            For Each filaM As DataGridViewRow In DataGridViewconven.Rows
                If filaM.Cells("tzpago").Value = 1 Then filaM.Cells("pago").Value = "Tarjeta"
                If filaM.Cells("tzpago").Value = 0 Then filaM.Cells("pago").Value = "Efectivo"
                If filaM.Cells("tzpago").Value = 2 Then filaM.Cells("pago").Value = "Invitación"
                If filaM.Cells("tzpago").Value = 9 Then filaM.Cells("pago").Value = "Salida almacen"
            Next
        End If
        ' Resets the form-level strings on success as well, for the same reason as in the error
        ' path.
        cadenaselect = ""
        cadena1 = ""
        cadenaCantidadesDinero = ""
        pagoT = ""
        productoT = ""
        trabajadorT = ""
        categoriaT = ""
        totalT2 = ""
        productoT2 = ""
        trabajadorT2 = ""
        pagoT2 = ""

    End Sub

    Private Sub TicketsMal_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' bEvento is not declared in this form; when it equals 1 the coevento label is shown.
        If bEvento = 1 Then Labelcoevento.Visible = True
        Dim mesActual = Month(Date.Now)
        Dim año = Year(Date.Now)

        ' Defaults to the current year and offers the two previous years as other choices.
        ComboBoxaño.Text = año
        ComboBoxaño.Items.Add(año - 1)
        ComboBoxaño.Items.Add(año - 2)

        ' Preselects the current month's name, which the search handler maps back to its number.
        Select Case mesActual
            Case "1"
                ComboBoxmes.Text = "ENERO"
            Case "2"
                ComboBoxmes.Text = "FEBRERO"
            Case "3"
                ComboBoxmes.Text = "MARZO"
            Case "4"
                ComboBoxmes.Text = "ABRIL"
            Case "5"
                ComboBoxmes.Text = "MAYO"
            Case "6"
                ComboBoxmes.Text = "JUNIO"
            Case "7"
                ComboBoxmes.Text = "JULIO"
            Case "8"
                ComboBoxmes.Text = "AGOSTO"
            Case "9"
                ComboBoxmes.Text = "SEPTIEMBRE"
            Case "10"
                ComboBoxmes.Text = "OCTUBRE"
            Case "11"
                ComboBoxmes.Text = "NOVIEMBRE"
            Case "12"
                ComboBoxmes.Text = "DICIEMBRE"

        End Select
    End Sub

    ''' <summary>
    ''' This handler and the Cantidades one keep exactly one of the two boxes checked. Each one sets
    ''' the other box to the opposite value, and the cycle ends because setting Checked to the value
    ''' it already has raises no further CheckedChanged.
    ''' </summary>
    Private Sub CheckBoxDinero_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDinero.CheckedChanged

        If CheckBoxDinero.Checked = True Then
            CheckBoxCantidades.Checked = False
        Else
            CheckBoxCantidades.Checked = True
        End If

    End Sub

    Private Sub CheckBoxCantidades_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxCantidades.CheckedChanged

        If CheckBoxCantidades.Checked = True Then
            CheckBoxDinero.Checked = False
        Else
            CheckBoxDinero.Checked = True
        End If

    End Sub


    ''' <summary>
    ''' Closing brings the menu form back into view and hides this one.
    ''' </summary>
    Private Sub ControlVentas_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing

        NuevoMenu.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Adds every selected cell that is numeric and not NULL. Name and payment text cells are
    ''' skipped, while the string Total cells such as "14.50" pass IsNumeric and are counted. Any
    ''' exception is swallowed and the label keeps its previous value.
    ''' </summary>
    Private Sub DataGridViewconven_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewconven.MouseUp
        Dim sum As Double
        Try
            For Each cell As DataGridViewCell In DataGridViewconven.SelectedCells
                If Not cell.Value Is DBNull.Value AndAlso IsNumeric(cell.Value) Then
                    sum += Convert.ToDouble(cell.Value)
                End If
            Next
            Label6totalesvp.Text = Format(sum, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns to the menu form by hiding this one rather than closing it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        NuevoMenu.Show()
        Me.Hide()

    End Sub

End Class
