' Runs the sale screen of the Venta form. Category buttons fill one shared flow panel with a
' button for each product in the in-memory miArrayimagenes table. Every product button sends its
' click to ButtonPanelbebidas_Click, which looks up the price in SQL Server, then either adds a
' grid row or raises the quantity of a matching row, and recomputes the grand total.
' Labelpanel.Text is set by the last category chosen and is the shared state that decides
' Combinados pricing. The cash and card buttons set Pagotx and show or hide the cash keypad, and
' the bill buttons add to Entregado and show the change owed against TextBoxtotal.
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class Venta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared click handler for every product button built by the category handlers, and for the
    ''' Bebidas category button itself. The product name comes from the button text and the product
    ''' ID from its Name, both kept in form-level fields that the later steps read.
    ''' </summary>
    Private Sub ButtonPanelbebidas_Click(sender As Object, e As EventArgs) Handles ButtonPanelbebidas.Click
        PictureBoxsel1.BackgroundImage = sender.BackgroundImage
        Labelver.Text = sender.text
        productotx = sender.text
        IDproductotx = sender.name
        ' The Bebidas category button also reaches this handler through its Handles clause. Its
        ' Name is not a product ID, so the handler stops here and leaves the panel building to
        ' ButtonPanelbebidasClick.
        If IDproductotx = "ButtonPanelbebidas" Then Exit Sub

        ' A button with blank text is not treated as a product.
        If Trim(Labelver.Text) = "" Then Exit Sub

        Dim CommandBD As SqlCommand
        ' Parameterized lookup by product ID; the price and category of the first row returned are
        ' used below.
        CommandBD = New SqlCommand("select precio, idcategoria from productos 
        where IDProducto = @IDProducto order by nombre", ConexionCalrirel)
        CommandBD.Parameters.AddWithValue("@IDProducto", IDproductotx)

        Dim DA As SqlDataAdapter = New SqlDataAdapter(CommandBD)
        Dim Tabla As DataTable = New DataTable
        CommandBD.CommandTimeout = 100

        ' On any query failure the grid is left unchanged and the cursor is reset.
        Try
            DA.Fill(Tabla)
        Catch ex As Exception
            MsgBox("No se ha podido obtener el precio del producto", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End Try

        Dim catprod As String
        catprod = System.Convert.ToString(Tabla.Rows(0).Item("idcategoria"))
        ' Category 1 items picked while the Combinados panel is shown are priced 0; everything
        ' else takes the stored price. Because the price is part of the row match below, a free
        ' item never merges into a paid row of the same product.
        If Labelpanel.Text = "Combinados" And catprod = "1" Then Preciotx = "0" Else Preciotx = Convert.ToString(Tabla.Rows(0).Item("precio"))

        Dim fila As Integer
        Dim ultimfilaprod As Integer
        Dim laCant As Double
        Dim filaProd As Integer
        Dim laIgual As Integer
        Dim laIgualaver As Integer
        fila = -1
        ultimfilaprod = -1
        laCant = 0
        laIgual = 0

        ' Leaves fila at the last row index, for example 2 for a three-row grid. It is replaced by
        ' the matched index before it is used.
        For Each Row As DataGridViewRow In DataGridViewventa.Rows
            fila = fila + 1
        Next

        ' Each click adds exactly one unit.
        laCant = laCant + 1

        laIgualaver = 0
        ' A row matches only when both product name and price equal the current ones. laIgual
        ' counts the matches and laIgualaver keeps the index of the last match.
        For Each Row As DataGridViewRow In DataGridViewventa.Rows
            ultimfilaprod = ultimfilaprod + 1
            If Row.Cells("Producto").Value = productotx And Row.Cells("Precio").Value = Preciotx Then
                laIgual = laIgual + 1
                laIgualaver = ultimfilaprod
            End If
        Next

        ' In the Combinados panel every click adds a new row, even when an identical row exists,
        ' and column 7 takes the category read from the database.
        If Labelpanel.Text = "Combinados" Then
            filaProd = DataGridViewventa.Rows.Add()
            DataGridViewventa.Rows(filaProd).Cells(0).Value = laCant
            DataGridViewventa.Rows(filaProd).Cells(1).Value = productotx
            DataGridViewventa.Rows(filaProd).Cells(2).Value = Preciotx
            DataGridViewventa.Rows(filaProd).Cells(3).Value = Preciotx * laCant
            DataGridViewventa.Rows(filaProd).Cells(4).Value = IDproductotx
            DataGridViewventa.Rows(filaProd).Cells(5).Value = 0
            DataGridViewventa.Rows(filaProd).Cells(6).Value = 0
            DataGridViewventa.Rows(filaProd).Cells(7).Value = catprod
        Else
            ' Outside Combinados a new row is added only when no matching row exists. Column 7
            ' takes elbotonCAT, which holds the category of the last button built by the most
            ' recent panel loop.
            If laIgual = 0 Then
                filaProd = DataGridViewventa.Rows.Add()
                DataGridViewventa.Rows(filaProd).Cells(0).Value = laCant
                DataGridViewventa.Rows(filaProd).Cells(1).Value = productotx
                DataGridViewventa.Rows(filaProd).Cells(2).Value = Preciotx
                DataGridViewventa.Rows(filaProd).Cells(3).Value = Preciotx * laCant
                DataGridViewventa.Rows(filaProd).Cells(4).Value = IDproductotx
                DataGridViewventa.Rows(filaProd).Cells(5).Value = 0
                DataGridViewventa.Rows(filaProd).Cells(6).Value = 0
                DataGridViewventa.Rows(filaProd).Cells(7).Value = elbotonCAT
            Else
                ' Merges into the last matching row. With a price of 2 and an existing quantity of
                ' 2, the row becomes quantity 3 and total 6.
                If fila <> laIgualaver Then fila = laIgualaver
                Dim elvaloractualCant As Double
                elvaloractualCant = DataGridViewventa.Rows(fila).Cells(0).Value
                DataGridViewventa.Rows(fila).Cells(0).Value = laCant + elvaloractualCant
                DataGridViewventa.Rows(fila).Cells(1).Value = productotx

                DataGridViewventa.Rows(fila).Cells(2).Value = Preciotx
                ' The row total is recomputed from the updated quantity rather than incremented.
                DataGridViewventa.Rows(fila).Cells(3).Value = Preciotx * DataGridViewventa.Rows(fila).Cells(0).Value

                DataGridViewventa.Rows(fila).Cells(4).Value = IDproductotx
                DataGridViewventa.Rows(fila).Cells(5).Value = 0
                DataGridViewventa.Rows(fila).Cells(6).Value = 0
                DataGridViewventa.Rows(fila).Cells(7).Value = elbotonCAT
            End If
        End If

        ' Recomputes the grand total from the total column of every row, so added and merged rows
        ' are both reflected. It is written with two decimals because the payment handlers parse
        ' it back.
        Dim totalcobrar As Double
        totalcobrar = 0
        For Each Row As DataGridViewRow In DataGridViewventa.Rows
            totalcobrar = totalcobrar + Row.Cells("total").Value
        Next
        TextBoxtotal.Text = Format(totalcobrar, "0.00")
    End Sub

    ''' <summary>
    ''' Closing the sale form shows NuevoMenu and hides this form; the close itself is not canceled.
    ''' </summary>
    Private Sub Venta_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        NuevoMenu.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Rebuilds the shared product panel for category 1. Each miArrayimagenes entry supplies the
    ''' button Name in column 0 (read as the product ID), the text in column 2, the tab order in 3
    ''' and the category in 4, and its active flag in column 5 must be "1". The loop bound is
    ''' inclusive, so cuantasImagenes is the last index, not a count.
    ''' </summary>
    Private Sub ButtonPanelbebidasClick(sender As Object, e As EventArgs) Handles ButtonPanelbebidas.Click
        ' The panel is emptied first so buttons from the previous category do not remain.
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        ' The product click handler reads Labelpanel.Text to decide Combinados pricing.
        Labelpanel.Text = "Bebidas"
        LaCateg = 1
        For i = 0 To cuantasImagenes
            If miArrayimagenes(i, 4) = LaCateg And miArrayimagenes(i, 5) = "1" Then
                Dim boton As New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(i, 2)
                boton.Name = miArrayimagenes(i, 0)
                boton.BackColor = Color.Transparent
                ' 950 / 10 gives a 95 pixel square button.
                boton.Size = New Size(950 / 10, 950 / 10)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom

                ' After the loop these fields hold the values of the last matching entry.
                elboton = miArrayimagenes(i, 0)
                elbotonCAT = miArrayimagenes(i, 4)

                boton.TabIndex = miArrayimagenes(i, 3)
                ' Every product button routes to the shared handler, which reads its Name and
                ' Text.
                AddHandler boton.Click, AddressOf Me.ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)

            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same construction as the Bebidas handler, for category 2.
    ''' </summary>
    Private Sub ButtonPanelSalado_Click(sender As Object, e As EventArgs) Handles ButtonPanelSalado.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Salados"
        LaCateg = 2
        For i = 0 To cuantasImagenes
            If miArrayimagenes(i, 4) = LaCateg And miArrayimagenes(i, 5) = "1" Then
                Dim boton As New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(i, 2)
                boton.Name = miArrayimagenes(i, 0)
                boton.BackColor = Color.Transparent
                boton.Size = New Size(950 / 10, 950 / 10)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom

                elboton = miArrayimagenes(i, 0)
                elbotonCAT = miArrayimagenes(i, 4)

                boton.TabIndex = miArrayimagenes(i, 3)
                AddHandler boton.Click, AddressOf Me.ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)

            End If
        Next i
    End Sub

    ''' <summary>
    ''' Combinados shows category 3 entries flagged active in column 5, plus category 1 entries
    ''' whose column 6 flag is "1". The category 1 entries are priced 0 when clicked from this
    ''' panel.
    ''' </summary>
    Private Sub ButtonPanelCombinados_Click(sender As Object, e As EventArgs) Handles ButtonPanelCombinados.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Combinados"
        LaCateg = 3
        For i = 0 To cuantasImagenes
            If (miArrayimagenes(i, 4) = LaCateg And miArrayimagenes(i, 5) = "1") Or (miArrayimagenes(i, 4) = 1 And miArrayimagenes(i, 6) = "1") Then
                Dim boton As New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(i, 2)
                boton.Name = miArrayimagenes(i, 0)
                boton.BackColor = Color.Transparent
                boton.Size = New Size(950 / 10, 950 / 10)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom

                elboton = miArrayimagenes(i, 0)
                elbotonCAT = miArrayimagenes(i, 4)

                boton.TabIndex = miArrayimagenes(i, 3)
                AddHandler boton.Click, AddressOf Me.ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)

            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same construction for category 4.
    ''' </summary>
    Private Sub ButtonPanelDulce_Click(sender As Object, e As EventArgs) Handles ButtonPanelDulce.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Dulce"
        LaCateg = 4
        For i = 0 To cuantasImagenes
            If miArrayimagenes(i, 4) = LaCateg And miArrayimagenes(i, 5) = "1" Then

                Dim boton As New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(i, 2)
                boton.Name = miArrayimagenes(i, 0)
                boton.BackColor = Color.Transparent
                boton.Size = New Size(950 / 10, 950 / 10)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom

                elboton = miArrayimagenes(i, 0)
                elbotonCAT = miArrayimagenes(i, 4)

                boton.TabIndex = miArrayimagenes(i, 3)
                AddHandler boton.Click, AddressOf Me.ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)

            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same construction for category 5.
    ''' </summary>
    Private Sub ButtonPanelHelados_Click(sender As Object, e As EventArgs) Handles ButtonPanelHelados.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Helados"
        LaCateg = 5
        For i = 0 To cuantasImagenes
            If miArrayimagenes(i, 4) = LaCateg And miArrayimagenes(i, 5) = "1" Then

                Dim boton As New Button
                boton.TextAlign = ContentAlignment.MiddleCenter
                boton.Font = New Font("Comic Sans MS", 10)
                boton.ForeColor = Color.Black
                boton.Text = miArrayimagenes(i, 2)
                boton.Name = miArrayimagenes(i, 0)
                boton.BackColor = Color.Transparent
                boton.Size = New Size(950 / 10, 950 / 10)
                boton.FlatStyle = FlatStyle.Standard
                boton.BackgroundImageLayout = ImageLayout.Zoom

                elboton = miArrayimagenes(i, 0)
                elbotonCAT = miArrayimagenes(i, 4)

                boton.TabIndex = miArrayimagenes(i, 3)
                AddHandler boton.Click, AddressOf Me.ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(boton)

            End If
        Next i
    End Sub

    ''' <summary>
    ''' Starts a cash payment. It refuses an empty grid, shows the digit keypad and the delivered
    ''' and change fields, resets the delivered text to "0" and sets Pagotx to 0.
    ''' </summary>
    Private Sub Buttonefectivo_Click(sender As Object, e As EventArgs) Handles Buttonefectivo.Click
        Dim fila As Integer
        fila = 0
        ' fila starts at 0 here, so it ends equal to the number of grid rows.
        For Each Row As DataGridViewRow In DataGridViewventa.Rows
            fila = fila + 1
        Next
        If fila = 0 Then
            MsgBox("No hay nada que cobrar", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If

        Buttond1.Visible = True
        Buttond2.Visible = True
        Buttond3.Visible = True
        Buttond4.Visible = True
        Buttond5.Visible = True
        Buttond6.Visible = True
        Buttond7.Visible = True
        Buttond8.Visible = True
        Buttond9.Visible = True
        Buttond0.Visible = True
        Buttondcoma.Visible = True

        TextBoxdev.Visible = True
        Labeldev.Visible = True
        TextBoxEntregado.Text = "0"
        TextBoxEntregado.Visible = True
        Buttonliment.Visible = True
        Buttonlimp.Visible = True


        ' Pagotx 0 marks cash; the card handler sets it to 1.
        Pagotx = 0
    End Sub

    ''' <summary>
    ''' Clears the delivered amount and the change, both on screen and in Entregado, so the bill
    ''' buttons start over from zero.
    ''' </summary>
    Private Sub Buttonliment_Click(sender As Object, e As EventArgs) Handles Buttonliment.Click
        TextBoxEntregado.Text = "0"
        TextBoxdev.Text = "0"
        Entregado = 0
    End Sub

    ''' <summary>
    ''' Starts a card payment. It refuses an empty grid, sets Pagotx to 1, hides every cash-entry
    ''' control and resets the delivered text to "0".
    ''' </summary>
    Private Sub Buttontarjeta_Click(sender As Object, e As EventArgs) Handles Buttontarjeta.Click
        Dim fila As Integer
        fila = 0
        For Each Row As DataGridViewRow In DataGridViewventa.Rows
            fila = fila + 1
        Next
        If fila = 0 Then
            MsgBox("No hay nada que cobrar", MsgBoxStyle.Critical)
            Cursor = Cursors.Default
            Exit Sub
        End If

        Pagotx = 1

        Buttonlimp.Visible = True


        TextBoxent.Visible = False
        TextBoxdev.Visible = False
        Labeldev.Visible = False
        Labelent.Visible = False
        Buttonliment.Visible = False
        TextBoxEntregado.Text = "0"
        TextBoxEntregado.Visible = False
        Buttond1.Visible = False
        Buttond2.Visible = False
        Buttond3.Visible = False
        Buttond4.Visible = False
        Buttond5.Visible = False
        Buttond6.Visible = False
        Buttond7.Visible = False
        Buttond8.Visible = False
        Buttond9.Visible = False
        Buttond0.Visible = False
        Buttondcoma.Visible = False
        TextBoxdev.Visible = False
        Labeldev.Visible = False


    End Sub

    ''' <summary>
    ''' Adds a fixed bill value to the running Entregado and shows the change as Entregado minus the
    ''' grand total. With a total of 7.50, two presses give 10 and a change of 2.50; a negative
    ''' result means more is still owed.
    ''' </summary>
    Private Sub Buttonb5_Click(sender As Object, e As EventArgs)
        Entregado = Entregado + 5
        TextBoxent.Text = Entregado

        Dim lostotal As Double
        ' TextBoxtotal was written with Format, so CDbl parses it back under the same culture.
        lostotal = CDbl(TextBoxtotal.Text)

        TextBoxdev.Text = Format(Entregado - lostotal, "0.00")
    End Sub

    ''' <summary>
    ''' Same as the 5 bill, adding 10.
    ''' </summary>
    Private Sub Buttonb10_Click(sender As Object, e As EventArgs)
        Entregado = Entregado + 10
        TextBoxent.Text = Entregado

        Dim lostotal As Double
        lostotal = CDbl(TextBoxtotal.Text)

        TextBoxdev.Text = Format(Entregado - lostotal, "0.00")

    End Sub

    ''' <summary>
    ''' Same as the 5 bill, adding 20.
    ''' </summary>
    Private Sub Buttonb20_Click(sender As Object, e As EventArgs)
        Entregado = Entregado + 20
        TextBoxent.Text = Entregado

        Dim lostotal As Double
        lostotal = CDbl(TextBoxtotal.Text)

        TextBoxdev.Text = Format(Entregado - lostotal, "0.00")
    End Sub

    ''' <summary>
    ''' Same as the 5 bill, adding 50.
    ''' </summary>
    Private Sub Buttonb50_Click(sender As Object, e As EventArgs)
        Entregado = Entregado + 50
        TextBoxent.Text = Entregado

        Dim lostotal As Double
        lostotal = CDbl(TextBoxtotal.Text)

        TextBoxdev.Text = Format(Entregado - lostotal, "0.00")
    End Sub

End Class
