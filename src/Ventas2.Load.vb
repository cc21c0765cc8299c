' Builds the sales screen for the Ventas2 form and turns product taps into lines of the sale grid.
' On load it queries the database in order for workers, dining rooms, the tables of dining room 2
' and categories, adding a button per row to its own flow panel. It then fills the product panel
' from the in-memory image array, filtered by category. Clicking a product looks up its price,
' adds or increments a row in DataGridViewventa, and recomputes the total. The category buttons
' rebuild the product panel, and closing the form shows NuevoMenu.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name, ID and price of the last product clicked. They are Object-typed and written only by
    ''' ButtonPanelbebidas_Click, which reads them back in the same call.
    ''' </summary>
    Dim productotx As Object
    Dim IDproductotx As Object
    Dim Preciotx As Object

    Private Sub Ventas2_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' The panel is cleared first so that running the load again does not stack a second set of
        ' worker buttons.
        FlowLayouttrabajadores.Controls.Clear()
        Dim cmd8 As New SqlCommand("select Trabajador,IDTrabajador from Trabajadores where visible = 0
         order by Trabajador", ConexionCalrirel)
        Dim da8 As New SqlDataAdapter(cmd8)
        Dim dt8 As New DataTable
        cmd8.CommandTimeout = 100
        ' On a failed query the whole load stops, so the later panels stay empty and Labeltra is
        ' not set.
        Try
            da8.Fill(dt8)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los trabajadores disponibles", vbCritical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        For cuenta = 0 To (dt8.Rows.Count - 1)
            Dim MIBOTON As New Button
            MIBOTON.TextAlign = ContentAlignment.MiddleCenter
            MIBOTON.Font = New Font("Segoe UI", 14)
            MIBOTON.ForeColor = Color.White
            MIBOTON.Text = Convert.ToString(dt8.Rows(cuenta)("Trabajador"))
            ' The button Name carries the database ID and Text carries the label, so the shared
            ' click handler can tell the buttons apart through its sender.
            MIBOTON.Name = Convert.ToString(dt8.Rows(cuenta)("IDTrabajador"))
            MIBOTON.BackColor = Color.Black
            MIBOTON.Size = New System.Drawing.Size(100, 40)
            MIBOTON.FlatStyle = FlatStyle.Standard
            MIBOTON.BackgroundImageLayout = ImageLayout.Zoom
            ' Overwritten on every pass, so after the loop elboton holds only the last row's ID.
            elboton = Convert.ToString(dt8.Rows(cuenta)("IDTrabajador"))
            ' Worker, dining-room and table buttons all share ButtonPaneltra_Click.
            AddHandler MIBOTON.Click, AddressOf ButtonPaneltra_Click
            FlowLayouttrabajadores.Controls.Add(MIBOTON)
        Next

        FlowLayoutcomedor.Controls.Clear()
        Dim cmd6 As New SqlCommand("SELECT COMID,COMNOMBRE FROM TALVATIX.dbo.COMEDORES where COMENUSO = 0
         order by COMNOMBRE", ConexionCalrirel)
        Dim da6 As New SqlDataAdapter(cmd6)
        Dim dt6 As New DataTable
        cmd6.CommandTimeout = 100
        Try
            da6.Fill(dt6)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los comedores disponibles", vbCritical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        For cuenta = 0 To (dt6.Rows.Count - 1)
            Dim MIBOTON As New Button
            MIBOTON.TextAlign = ContentAlignment.MiddleCenter
            MIBOTON.Font = New Font("Segoe UI", 12)
            MIBOTON.ForeColor = Color.Black
            MIBOTON.Text = Convert.ToString(dt6.Rows(cuenta)("COMNOMBRE"))
            MIBOTON.Name = Convert.ToString(dt6.Rows(cuenta)("COMID"))
            MIBOTON.BackColor = Color.LightCoral
            MIBOTON.Size = New System.Drawing.Size(120, 35)
            MIBOTON.FlatStyle = FlatStyle.Standard
            MIBOTON.BackgroundImageLayout = ImageLayout.Zoom
            elboton = Convert.ToString(dt6.Rows(cuenta)("COMID"))
            AddHandler MIBOTON.Click, AddressOf ButtonPaneltra_Click
            FlowLayoutcomedor.Controls.Add(MIBOTON)
        Next

        FlowLayoutmesas.Controls.Clear()
        ' The table list is fixed to dining room COMID = 2 rather than driven by a selection.
        Dim cmd7 As New SqlCommand("SELECT  MEID,MENUMERO
        FROM TALVATIX.dbo.COMODORMESA
        inner join mesas on MEID = EZIDMESA
        inner join COMEDORES on EZIDCOMEDOR = COMID
        where COMID = 2
        order by MENUMERO", ConexionCalrirel)
        Dim da7 As New SqlDataAdapter(cmd7)
        Dim dt7 As New DataTable
        cmd7.CommandTimeout = 100
        Try
            da7.Fill(dt7)
        Catch ex As Exception
            MsgBox("No se ha podido obtener las mesas disponibles", vbCritical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        For cuenta = 0 To (dt7.Rows.Count - 1)
            Dim MIBOTON As New Button
            MIBOTON.TextAlign = ContentAlignment.MiddleCenter
            MIBOTON.Font = New Font("Segoe UI", 10)
            MIBOTON.ForeColor = Color.Black
            MIBOTON.Text = Convert.ToString(dt7.Rows(cuenta)("MENUMERO"))
            MIBOTON.Name = Convert.ToString(dt7.Rows(cuenta)("MEID"))
            MIBOTON.BackColor = Color.YellowGreen
            MIBOTON.Size = New System.Drawing.Size(50, 30)
            MIBOTON.FlatStyle = FlatStyle.Standard
            MIBOTON.BackgroundImageLayout = ImageLayout.Zoom
            elboton = Convert.ToString(dt7.Rows(cuenta)("MEID"))
            AddHandler MIBOTON.Click, AddressOf ButtonPaneltra_Click
            FlowLayoutmesas.Controls.Add(MIBOTON)
        Next

        FlowLayoutcat.Controls.Clear()
        Dim cmd2 As New SqlCommand("SELECT CATID,CATNombre FROM TALVATIX.dbo.Categorias where CATDEPARTAMENTO = 0
         order by CATNombre", ConexionCalrirel)
        Dim da2 As New SqlDataAdapter(cmd2)
        Dim dt2 As New DataTable
        cmd2.CommandTimeout = 100
        Try
            da2.Fill(dt2)
        Catch ex As Exception
            MsgBox("No se ha podido obtener las categorias disponibles", vbCritical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        For cuenta = 0 To (dt2.Rows.Count - 1)
            Dim MIBOTON As New Button
            MIBOTON.TextAlign = ContentAlignment.MiddleCenter
            MIBOTON.Font = New Font("Segoe UI", 14)
            MIBOTON.ForeColor = Color.Black
            MIBOTON.Text = Convert.ToString(dt2.Rows(cuenta)("CATNombre"))
            MIBOTON.Name = Convert.ToString(dt2.Rows(cuenta)("CATID"))
            MIBOTON.BackColor = Color.SeaGreen
            MIBOTON.Size = New System.Drawing.Size(120, 40)
            MIBOTON.FlatStyle = FlatStyle.Standard
            MIBOTON.BackgroundImageLayout = ImageLayout.Zoom
            elboton = Convert.ToString(dt2.Rows(cuenta)("CATID"))
            AddHandler MIBOTON.Click, AddressOf ButtonPaneltra_Click
            FlowLayoutcat.Controls.Add(MIBOTON)
        Next

        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Bebidas"
        ' Loads the drinks panel by default. It matches category 1 and requires column 5 of the
        ' array to equal "1".
        LaCateg = 1
        ' The bound is inclusive, so cuantasImagenes is treated as the last valid row index of
        ' miArrayimagenes, not as a count.
        For n = 0 To cuantasImagenes
            If miArrayimagenes(n, 4) = LaCateg And miArrayimagenes(n, 5) = "1" Then
                Dim MIBOTON As New Button
                MIBOTON.TextAlign = ContentAlignment.MiddleCenter
                MIBOTON.Font = New Font("Comic Sans MS", 10)
                MIBOTON.ForeColor = Color.Black
                MIBOTON.Text = miArrayimagenes(n, 2)
                MIBOTON.Name = miArrayimagenes(n, 0)
                MIBOTON.BackColor = Color.Transparent
                MIBOTON.Size = New System.Drawing.Size(95, 95)
                MIBOTON.FlatStyle = FlatStyle.Standard
                MIBOTON.BackgroundImageLayout = ImageLayout.Zoom
                elboton = miArrayimagenes(n, 0)
                ' Reassigned for each matching product, so after the loop elbotonCAT holds the
                ' category of the last button built. The grid code later reads this value.
                elbotonCAT = miArrayimagenes(n, 4)
                ' Column 3 of the array sets the tab order. Columns 0, 2 and 4 give the ID, label
                ' and category.
                MIBOTON.TabIndex = miArrayimagenes(n, 3)
                AddHandler MIBOTON.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(MIBOTON)
            End If
        Next

        Labeltra.Text = accnomtra
    End Sub

    ''' <summary>
    ''' Handles both the generated product buttons and the designer button ButtonPanelbebidas
    ''' itself. That is why the designer button's own name is filtered out below, since the same
    ''' click also rebuilds the panel through ButtonPanelbebidasClick.
    ''' </summary>
    Private Sub ButtonPanelbebidas_Click(sender As Object, e As EventArgs) Handles ButtonPanelbebidas.Click

        PictureBoxsel1.BackgroundImage = sender.BackgroundImage
        Labelver.Text = sender.text
        productotx = sender.text
        IDproductotx = sender.name
        If IDproductotx = "ButtonPanelbebidas" Then Exit Sub
        ' Buttons with blank text are ignored before any query runs.
        If Trim(Labelver.Text) = "" Then Exit Sub

        Dim cmdsel As New SqlCommand("select precio, idcategoria from productos 
        where IDProducto = @IDProducto order by nombre", ConexionCalrirel)
        ' The ID comes from the clicked button's Name and is passed as a parameter, not
        ' concatenated into the SQL.
        cmdsel.Parameters.AddWithValue("@IDProducto", IDproductotx)
        Dim dasel As New SqlDataAdapter(cmdsel)
        Dim dtsel As New DataTable
        cmdsel.CommandTimeout = 100
        Try
            dasel.Fill(dtsel)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el precio del producto", vbCritical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        Dim laidcategoria As String
        ' Assumes the lookup returns at least one row. Only the first row's category and price are
        ' used.
        laidcategoria = Convert.ToString(dtsel.Rows(0)("idcategoria"))

        ' In the "Combinados" panel, category 1 products are priced at "0", so they add a line
        ' without adding to the total.
        If Labelpanel.Text = "Combinados" And laidcategoria = "1" Then
            Preciotx = "0"
        Else
            Preciotx = Convert.ToString(dtsel.Rows(0)("precio"))
        End If

        Dim idfila, laidfila, cantidad, cuantoshay As Integer
        Dim sumacantidades As Double
        ' Both counters start at -1 so that after incrementing once per row they hold zero-based
        ' row indexes.
        idfila = -1
        laidfila = -1
        sumacantidades = 0
        cantidad = 0
        ' After this loop idfila is the index of the last grid row, for example 2 for a three-row
        ' grid.
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            idfila = idfila + 1
        Next
        ' Each click adds exactly one unit, so sumacantidades is always 1 from here on.
        sumacantidades = sumacantidades + 1
        cuantoshay = 0
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            laidfila = laidfila + 1
            ' A row matches only if both name and price are equal, so the same product at a
            ' different price gets its own line. With rows Cola, Agua, Cola, cantidad ends at 2
            ' and cuantoshay at 2, so the last matching row is updated.
            If (fila.Cells("Producto").Value) = (productotx) And (fila.Cells("Precio").Value) = (Preciotx) Then
                cantidad = cantidad + 1
                cuantoshay = laidfila
            End If
        Next
        ' In the combined panel every click adds a fresh row instead of merging with an existing
        ' one, and column 7 stores the category read from the database.
        If Labelpanel.Text = "Combinados" Then
            Dim nuevaFila = DataGridViewventa.Rows.Add()
            DataGridViewventa.Rows(nuevaFila).Cells(0).Value = sumacantidades
            DataGridViewventa.Rows(nuevaFila).Cells(1).Value = productotx
            DataGridViewventa.Rows(nuevaFila).Cells(2).Value = Preciotx
            DataGridViewventa.Rows(nuevaFila).Cells(3).Value = Preciotx * sumacantidades
            DataGridViewventa.Rows(nuevaFila).Cells(4).Value = IDproductotx
            DataGridViewventa.Rows(nuevaFila).Cells(5).Value = 0
            DataGridViewventa.Rows(nuevaFila).Cells(6).Value = 0
            DataGridViewventa.Rows(nuevaFila).Cells(7).Value = laidcategoria
        Else
            ' With no matching row, a new line is added. Its column 7 takes elbotonCAT, the value
            ' left by the last panel rebuild, not laidcategoria.
            If cantidad = 0 Then
                Dim nuevaFila = DataGridViewventa.Rows.Add()
                DataGridViewventa.Rows(nuevaFila).Cells(0).Value = sumacantidades
                DataGridViewventa.Rows(nuevaFila).Cells(1).Value = productotx
                DataGridViewventa.Rows(nuevaFila).Cells(2).Value = Preciotx
                DataGridViewventa.Rows(nuevaFila).Cells(3).Value = Preciotx * sumacantidades
                DataGridViewventa.Rows(nuevaFila).Cells(4).Value = IDproductotx
                DataGridViewventa.Rows(nuevaFila).Cells(5).Value = 0
                DataGridViewventa.Rows(nuevaFila).Cells(6).Value = 0
                DataGridViewventa.Rows(nuevaFila).Cells(7).Value = elbotonCAT
            Else
                ' This simply moves idfila onto the last matching row found above.
                If idfila <> cuantoshay Then
                    idfila = cuantoshay
                End If
                Dim cuanto As Double = DataGridViewventa.Rows(idfila).Cells(0).Value
                ' Quantity grows by one and the line total is recomputed from the new quantity.
                ' For example, a price of "1.50" with quantity 2 becomes quantity 3 and a total of
                ' 4.5.
                DataGridViewventa.Rows(idfila).Cells(0).Value = sumacantidades + cuanto
                DataGridViewventa.Rows(idfila).Cells(1).Value = productotx
                DataGridViewventa.Rows(idfila).Cells(2).Value = Preciotx
                DataGridViewventa.Rows(idfila).Cells(3).Value = Preciotx * DataGridViewventa.Rows(idfila).Cells(0).Value
                DataGridViewventa.Rows(idfila).Cells(4).Value = IDproductotx
                DataGridViewventa.Rows(idfila).Cells(5).Value = 0
                DataGridViewventa.Rows(idfila).Cells(6).Value = 0
                DataGridViewventa.Rows(idfila).Cells(7).Value = elbotonCAT
            End If
        End If
        'Total grid
        Dim sumtot As Double
        sumtot = 0
        ' The total is rebuilt from every row's "total" cell after each click rather than adjusted
        ' by a running amount.
        For Each fila As DataGridViewRow In DataGridViewventa.Rows
            sumtot = sumtot + fila.Cells("total").Value
        Next
        ' Shows two decimals, so a sum of 3.5 appears as 3.50.
        TextBoxtotal.Text = Format(sumtot, "0.00")

    End Sub

    ''' <summary>
    ''' Shows the menu form and hides this one. Because e.Cancel is not set, the close still goes
    ''' ahead afterwards.
    ''' </summary>
    Private Sub Venta_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        NuevoMenu.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Rebuilds the product panel with drinks (category 1). The body is the same as the tail of the
    ''' load handler.
    ''' </summary>
    Private Sub ButtonPanelbebidasClick(sender As Object, e As System.EventArgs) Handles ButtonPanelbebidas.Click

        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Bebidas"
        LaCateg = 1
        For n = 0 To cuantasImagenes
            If miArrayimagenes(n, 4) = LaCateg And miArrayimagenes(n, 5) = "1" Then
                Dim MIBOTON As New Button
                MIBOTON.TextAlign = ContentAlignment.MiddleCenter
                MIBOTON.Font = New Font("Comic Sans MS", 10)
                MIBOTON.ForeColor = Color.Black
                MIBOTON.Text = miArrayimagenes(n, 2)
                MIBOTON.Name = miArrayimagenes(n, 0)
                MIBOTON.BackColor = Color.Transparent
                MIBOTON.Size = New System.Drawing.Size(95, 95)
                MIBOTON.FlatStyle = FlatStyle.Standard
                MIBOTON.BackgroundImageLayout = ImageLayout.Zoom
                elboton = miArrayimagenes(n, 0)
                elbotonCAT = miArrayimagenes(n, 4)
                MIBOTON.TabIndex = miArrayimagenes(n, 3)
                ' The new buttons are wired to the product handler, which prices them and adds
                ' them to the sale grid.
                AddHandler MIBOTON.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(MIBOTON)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same rebuild as the drinks panel, but for category 2. It reuses FlowLayoutPanelBEBIDAS and
    ''' ButtonPanelbebidas_Click, and only Labelpanel and LaCateg differ.
    ''' </summary>
    Private Sub ButtonPanelSalado_Click(sender As Object, e As System.EventArgs) Handles ButtonPanelSalado.Click

        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Salados"
        ' LaCateg is kept in shared state as well as being used in the filter below.
        LaCateg = 2
        For n = 0 To cuantasImagenes
            If miArrayimagenes(n, 4) = LaCateg And miArrayimagenes(n, 5) = "1" Then
                Dim MIBOTON As New Button
                MIBOTON.TextAlign = ContentAlignment.MiddleCenter
                MIBOTON.Font = New Font("Comic Sans MS", 10)
                MIBOTON.ForeColor = Color.Black
                MIBOTON.Text = miArrayimagenes(n, 2)
                MIBOTON.Name = miArrayimagenes(n, 0)
                MIBOTON.BackColor = Color.Transparent
                MIBOTON.Size = New System.Drawing.Size(95, 95)
                MIBOTON.FlatStyle = FlatStyle.Standard
                MIBOTON.BackgroundImageLayout = ImageLayout.Zoom
                elboton = miArrayimagenes(n, 0)
                elbotonCAT = miArrayimagenes(n, 4)
                MIBOTON.TabIndex = miArrayimagenes(n, 3)
                AddHandler MIBOTON.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(MIBOTON)
            End If
        Next

    End Sub

End Class
