' Shows a monthly sales grid with one row for each chosen combination of product, worker, category
' and payment method, and one column per day of the month holding summed amounts or quantities of
' charged records. The search button builds a SQL PIVOT over Trazas2 joined to workers, products
' and categories, binds the result, then labels and sizes columns by position and writes each
' row's total. The order in which dimensions are added to the SELECT list fixes the column order,
' so the header block, the total loop and the fijacol counter must follow that same order. On load
' the current year and month are preselected, two checkboxes switch between money and quantities,
' and selecting cells sums them into a label.
Imports System.ComponentModel
Imports System.Data.SqlClient
Public Class ControlVentas
    ''' <summary>
    ''' ANNO keeps the year text and MES the month number ("1" to "12") set by the last search.
    ''' </summary>
    Dim ANNO = ""
    Dim MES = ""
    ''' <summary>
    ''' cadena1 holds the WHERE filter and cadenaselect the leading SELECT columns; both are form
    ''' fields, and cadenaselect is appended to, so it must be empty when a search starts, which is
    ''' why the search handler resets both at its end and in its error path.
    ''' </summary>
    Dim cadena1 As String
    Dim cadenaselect As String
    ''' <summary>
    ''' Connection shared by every search; SqlDataAdapter.Fill opens and closes it around the query.
    ''' </summary>
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    ''' <summary>
    ''' Receives the grid's previous data source so its rows can be cleared before a new search is
    ''' bound.
    ''' </summary>
    Dim dtLimpia3 As New DataTable

    ''' <summary>
    ''' Each checked dimension adds a column to the outer SELECT and the same data to the inner
    ''' derived table t, which PIVOT groups by; category, payment and product also get a trailing
    ''' copy after Dia31. With product and worker ticked the grid is Producto(0), Trabajador(1),
    ''' total(2), Dia1..Dia31(3..33), then nombre.
    ''' </summary>
    Private Sub Buttoncuabuscar_Click(sender As Object, e As EventArgs) Handles Buttoncuabuscar.Click
        Dim cantidadcan As String
        Dim Tprodu As String
        Dim Ter As String
        Dim tfactu As String
        Dim tcate As String
        Dim tcantidad As String
        Dim contador As Integer = 0
        Dim tpago As String
        Dim falselect As String
        Dim canord As String
        ' Quantities pivot on tzcantidad; otherwise each record contributes TZPrecio * TZCantidad
        ' aliased venta, and canord names the column that PIVOT sums.
        If CheckBoxCantidades.Checked Then
            cantidadcan = ",tzcantidad"
            tcantidad = ",tzcantidad"
            canord = "tzcantidad"
        Else
            cantidadcan = ",(TZPrecio * TZCantidad) as venta"
            tcantidad = ",venta"
            canord = "venta"
        End If
        Dim gruproducto As String
        If CheckBoxproducto.Checked Then
            Tprodu = " Nombre as Producto"
            gruproducto = ",nombre  "
        Else
            Tprodu = ""
            gruproducto = ""
        End If
        Dim gruTer As String
        Dim tpago2 As String
        ' Pago starts as an empty text column; TZPago is appended at the end of the outer select
        ' so that, after binding, its code can be turned into the Pago text.
        If CheckBoxpago.Checked = True Then
            tpago = " '' as Pago"
            tpago2 = ",TZPago"
        Else
            tpago = ""
            tpago2 = ""
        End If
        Dim tcate2 As String
        If CheckBoxcategoria.Checked Then
            tcate = " CATNombre"
            tcate2 = ",CATNombre"
        Else
            tcate = ""
            tcate2 = ""
        End If
        If CheckBoxtrabajador.Checked = True Then
            gruTer = ",trabajadores.Trabajador "
            Ter = " Trabajador"
        Else
            Ter = ""
            gruTer = ""
        End If
        ' The order product, worker, category, payment is the column order of the result and must
        ' match the header block after the query; product plus worker gives " Nombre as Producto,
        ' Trabajador".
        If Tprodu <> "" Then
            If cadenaselect <> "" Then
                cadenaselect = cadenaselect & "," & Tprodu
            Else
                cadenaselect = Tprodu
            End If
        End If
        If Ter <> "" Then
            If cadenaselect <> "" Then
                cadenaselect = cadenaselect & "," & Ter
            Else
                cadenaselect = Ter
            End If
        End If
        If tcate <> "" Then
            If cadenaselect <> "" Then
                cadenaselect = cadenaselect & "," & tcate
            Else
                cadenaselect = tcate
            End If
        End If
        If tpago <> "" Then
            If cadenaselect <> "" Then
                cadenaselect = cadenaselect & "," & tpago
            Else
                cadenaselect = tpago
            End If
        End If
        ' With no dimension ticked the query groups by product, category and worker together;
        ' falselect puts those columns into t, and contador = 1 tells the header block to label
        ' three columns.
        If cadenaselect = "" Then
            cadenaselect = "Nombre as Producto, CATNombre,Trabajador"
            falselect = ",Trabajadores.Trabajador,nombre,CATNombre "
            contador = 1
        Else
            falselect = ""
        End If
        ANNO = ComboBoxaño.Text
        cadena1 = ""
        ' cadena1 always starts with the year test, so each month case appends its condition;
        ' MARZO gives YEAR(TZFecha)=@anno AND MONTH(TZFecha)='3'. A month text matching no case
        ' leaves only the year test, and each day column then sums that day across every month of
        ' the year.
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
        ' Clears the rows of the last search's table and the grid's columns, so the columns are
        ' generated again from the new result.
        dtLimpia3 = DataGridViewconven.DataSource
        If dtLimpia3 IsNot Nothing Then
            dtLimpia3.Rows.Clear()
            DataGridViewconven.Columns.Clear()
        End If


        ' The inner query keeps only rows with TZCOBRADO = 'S' and TZESTADO = 0 and joins product
        ' id 12 as 365. PIVOT groups by every non-pivoted column of t and spreads day numbers into
        ' Dia1..Dia31, leaving NULL for days with no rows. total starts as the text '0' and is
        ' filled in after binding.
        Dim strSQl3 As String = " SELECT " & cadenaselect & ",'0' as total,  [01] as Dia1,[02] as Dia2,[03] as Dia3,
        [04] as Dia4,[05] as Dia5,[06] as Dia6,[07] as Dia7,[08] as Dia8,[09] as Dia9,[10] as Dia10,  [11] as Dia11,[12] as Dia12,
        [13] as Dia13,  [14] as Dia14,[15] as Dia15,[16] as Dia16,[17] as Dia17,[18] as Dia18,[19] as Dia19,[20] as Dia20, 
        [21] as Dia21,[22] as Dia22,[23] as Dia23,  [24] as Dia24,[25] as Dia25,[26] as Dia26,[27] as Dia27,[28] as Dia28,[29] as Dia29,
        [30] as Dia30, [31] as Dia31 " & tcate2 & " " & tpago2 & " " & gruproducto & "

        from (select datepart(day,TZFecha) as dia
        " & falselect & " " & tcate2 & " " & tpago2 & " " & gruTer & " " & gruproducto & " " & cantidadcan & "
        FROM            (SELECT  *, CASE 
             WHEN TZIDProducto = 12 THEN 365 
             ELSE TZIDProducto 
         END AS TZIDProductoModificado FROM Trazas2) AS Trazas2Modificado 
        INNER JOIN Trabajadores ON Trazas2Modificado.TZIDTrabajador = Trabajadores.IDTrabajador
		INNER JOIN Productos ON Productos.IDProducto = Trazas2Modificado.TZIDProductoModificado
		INNER JOIN Categorias ON Categorias.CATID = Productos.IDCategoria
        where " & cadena1 & " AND TZCOBRADO = 'S' AND TZESTADO = 0) t

        PIVOT (sum (" & canord & ") for dia in ( [01], [02], [03], [04], [05], [06], [07], [08], [09], [10],
        [11], [12], [13], [14], [15], [16], [17], [18], [19], [20],
        [21], [22], [23], [24], [25], [26], [27], [28], [29], [30], [31] )) as pvb"

        Dim cmd As New SqlClient.SqlCommand(strSQl3, ConexionCalrirel)
        ' The year reaches SQL as a parameter, while the month condition and column lists are
        ' concatenated into the text.
        cmd.Parameters.AddWithValue("@anno", ComboBoxaño.Text)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        cmd.CommandTimeout = 100
        Try
            da.Fill(dt)
            DataGridViewconven.DataSource = dt

        Catch ex As Exception
            ' On failure the fields are reset before leaving, so the next search starts from an
            ' empty column list.
            MsgBox("ERROR AL EJECUTAR LA CONSULTA" & vbCrLf & ex.Message)
            Me.Cursor = Cursors.Default
            cadenaselect = ""
            cadena1 = ""
            cantidadcan = ""
            tpago = ""
            Tprodu = ""
            Ter = ""
            tcate = ""
            falselect = ""
            gruproducto = ""
            gruTer = ""
            tpago2 = ""
            Exit Sub
        End Try
        ' fila walks grid column indexes in result order; fijacol counts the leading dimension
        ' columns, which makes it the index of the total column and fijacol + 1 the index of Dia1.
        Dim fila = -1
        Dim fijacol = 0
        If Tprodu <> "" Then
            fila = fila + 1
            DataGridViewconven.Columns(fila).HeaderText = "Producto"
            DataGridViewconven.Columns(fila).Width = 160
            fijacol = fijacol + 1
        End If
        If Ter <> "" Then
            fila = fila + 1
            DataGridViewconven.Columns(fila).HeaderText = "Trabajador"
            DataGridViewconven.Columns(fila).Width = 150
            fijacol = fijacol + 1
        End If
        If tcate <> "" Then
            fila = fila + 1
            DataGridViewconven.Columns(fila).HeaderText = "Categoría"
            DataGridViewconven.Columns(fila).Width = 120
            fijacol = fijacol + 1
        End If
        If tpago <> "" Then
            fila = fila + 1
            DataGridViewconven.Columns(fila).HeaderText = "Pago"
            DataGridViewconven.Columns(fila).Width = 100
            fijacol = fijacol + 1
        End If
        ' The default layout always has three dimension columns, in the order the default SELECT
        ' lists them.
        If contador = 1 Then
            fila = fila + 1
            DataGridViewconven.Columns(fila).HeaderText = "Producto"
            DataGridViewconven.Columns(fila).Width = 160
            fila = fila + 1
            DataGridViewconven.Columns(fila).HeaderText = "Categoría"
            DataGridViewconven.Columns(fila).Width = 120
            fila = fila + 1
            DataGridViewconven.Columns(fila).HeaderText = "Trabajador"
            DataGridViewconven.Columns(fila).Width = 150
            fijacol = fijacol + 3
        End If
        ' Total and the 31 day columns follow the dimensions; columns after Dia31 keep the headers
        ' generated from their names.
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "Total"
        DataGridViewconven.Columns(fila).Width = 55
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "1"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "2"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "3"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "4"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "5"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "6"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "7"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "8"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "9"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "10"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "11"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "12"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "13"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "14"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "15"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "16"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "17"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "18"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "19"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "20"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "21"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "22"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "23"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "24"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "25"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "26"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "27"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "28"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "29"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "30"
        fila = fila + 1
        DataGridViewconven.Columns(fila).HeaderText = "31"
        ' Column 3 is a dimension column (Pago) only when all four boxes are ticked; in every
        ' other layout fijacol is at most 3, and the right-alignment loop below overwrites this
        ' setting.
        DataGridViewconven.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dim i As Integer
        ' Only day columns get width 45, so the total column keeps its 55.
        For i = fijacol + 1 To fila
            DataGridViewconven.Columns(i).Width = 45
        Next i
        For i = fijacol To fila
            DataGridViewconven.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight 'todo alineado a la derecha
        Next i
        ' Colours headers from the first column through Dia31; trailing columns keep the default
        ' colour.
        For i = 0 To fila
            DataGridViewconven.Columns(i).HeaderCell.Style.BackColor = Color.Orange
        Next
        Dim suma As Double
        ' Each row's total is the sum of its Dia columns, skipping NULL days, written back as
        ' text; 3 and 4.5 give "7.50". suma is reset after each row.
        For Each filadg As DataGridViewRow In DataGridViewconven.Rows
            For f = fijacol + 1 To fila
                If filadg.Cells(f).Value Is DBNull.Value Then
                Else
                    suma += filadg.Cells(f).Value 'total
                End If
            Next
            filadg.Cells("total").Value = Format(suma, "0.00")
            suma = 0
        Next
        ' Payment codes map as 0 Efectivo, 1 Tarjeta, 2 Invitación, 9 Salida almacen; any other
        ' code leaves Pago empty.
        If CheckBoxpago.Checked = True Or tpago <> "" Then
            For Each filadg As DataGridViewRow In DataGridViewconven.Rows
                If filadg.Cells("tzpago").Value = 1 Then
                    filadg.Cells("pago").Value = "Tarjeta"
                End If
                If filadg.Cells("tzpago").Value = 0 Then
                    filadg.Cells("pago").Value = "Efectivo"
                End If
                If filadg.Cells("tzpago").Value = 2 Then
                    filadg.Cells("pago").Value = "Invitación"
                End If
                If filadg.Cells("tzpago").Value = 9 Then
                    filadg.Cells("pago").Value = "Salida almacen"
                End If

            Next
        End If

        ' Resets the form fields so the next click rebuilds the column list and filter from
        ' scratch.
        cadenaselect = ""
        cadena1 = ""
        cantidadcan = ""
        tpago = ""
        Tprodu = ""
        Ter = ""
        tcate = ""
        falselect = ""
        gruproducto = ""
        gruTer = ""
        tpago2 = ""
    End Sub

    ''' <summary>
    ''' Preselects the current year as text, with the two previous years as list items, and the
    ''' current month by the Spanish uppercase name that the search's month cases expect.
    ''' </summary>
    Private Sub ControlVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bEvento = 1 Then
            Labelcoevento.Visible = True
        End If
        Dim mesActual As Integer
        Dim año As Integer
        mesActual = Month(Date.Now)
        año = Year(Date.Now)
        ComboBoxaño.Text = año
        ComboBoxaño.Items.Add(año - 1)
        ComboBoxaño.Items.Add(año - 2)
        Select Case mesActual
            Case Is = "1"
                ComboBoxmes.Text = "ENERO"
            Case Is = "2"
                ComboBoxmes.Text = "FEBRERO"
            Case Is = "3"
                ComboBoxmes.Text = "MARZO"
            Case Is = "4"
                ComboBoxmes.Text = "ABRIL"
            Case Is = "5"
                ComboBoxmes.Text = "MAYO"
            Case Is = "6"
                ComboBoxmes.Text = "JUNIO"
            Case Is = "7"
                ComboBoxmes.Text = "JULIO"
            Case Is = "8"
                ComboBoxmes.Text = "AGOSTO"
            Case Is = "9"
                ComboBoxmes.Text = "SEPTIEMBRE"
            Case Is = "10"
                ComboBoxmes.Text = "OCTUBRE"
            Case Is = "11"
                ComboBoxmes.Text = "NOVIEMBRE"
            Case Is = "12"
                ComboBoxmes.Text = "DICIEMBRE"

        End Select
    End Sub

    ''' <summary>
    ''' The two handlers keep the boxes mutually exclusive; setting the other box fires its handler,
    ''' which sets this one to the value it already has, so no further event is raised and the chain
    ''' stops.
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
    ''' Shows the menu form and hides this one; e.Cancel is not set here.
    ''' </summary>
    Private Sub ControlVentas_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        NuevoMenu.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Sums the selected cells into Label6totalesvp and skips NULL days and text cells, so 12.50
    ''' and 7.50 show "20.00".
    ''' </summary>
    Private Sub DataGridView1_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridViewconven.MouseUp
        Dim suma As Double
        ' Any exception is swallowed, so the label keeps its previous value.
        Try

            For Each celda As DataGridViewCell In DataGridViewconven.SelectedCells
                If celda.Value Is DBNull.Value OrElse Not IsNumeric(celda.Value) Then
                Else
                    suma = suma + Convert.ToDouble(celda.Value)
                End If

            Next
            Label6totalesvp.Text = Format(suma, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns to the menu in the same way as closing the form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        NuevoMenu.Show()
        Me.Hide()
    End Sub
End Class
