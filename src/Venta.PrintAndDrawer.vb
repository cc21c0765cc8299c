' Prints a sales ticket for the rows of DataGridViewventa, drawing each line in Courier New so
' padded text lines up in columns and working out a 10% VAT split of the total. It also handles
' the form's other buttons: one sends a print job whose page handler draws nothing, one fills
' FlowLayoutPanelBEBIDAS with a button per product in category 7 from miArrayimagenes, and one
' returns to NuevoMenu. Row values are read from the grid cells "cant", "producto", "precio" and
' "total", so those columns must exist.
Imports System.Drawing.Printing


Partial Public Class Venta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired by Handles to ButtonLimpTk, whatever the method name suggests.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles ButtonLimpTk.Click
        TextBoxtkbus.Text = ""
    End Sub

    ''' <summary>
    ''' altura is the running vertical position in the page's units; each drawn line is followed by
    ''' an increment, so adding a line means adding its step too.
    ''' </summary>
    Private Sub Imprimirsincobrartodo_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Imprimirsincobrartodo.PrintPage
        Dim x As Single = 1
        Dim fuente As New Font("Arial", 8, FontStyle.Bold)
        Dim altura As Single = 20
        ' The logo is 75 high at y 0, which is why altura moves from 20 to 75 before the first
        ' address line.
        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75)
        altura = altura + 55
        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)

        altura += 15

        e.Graphics.DrawString("00000 Ciudad de Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15

        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 30


        Dim texto
        Dim nuevoNum As String
        Dim precio1, cantidad1


        Dim tickettex1 As String = Convert.ToString(Tickettx)
        ' Tickettx is zero-padded to ten characters, so 42 prints as "Ticket-0000000042".
        e.Graphics.DrawString("Ticket-" + tickettex1.PadLeft(10, "0"c), New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 20

        e.Graphics.DrawString("Cant Producto            Precio     Total", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        Dim Subtotal As Double
        ' Each row becomes one fixed-width line. A loop From 0 To n adds n+1 spaces, and none when
        ' n is negative, so an overlong value is never cut and pushes later columns right.
        For Each item As DataGridViewRow In DataGridViewventa.Rows
            cantidad1 = item.Cells("cant").Value
            Dim longitud = Len(Trim(item.Cells("cant").Value))
            longitud = 3 - longitud
            ' A quantity "2" gives longitud 2 and three spaces, a four-character field.
            For i = 0 To longitud
                cantidad1 = cantidad1 & " "
            Next

            texto = (item.Cells("producto").Value)
            Dim longitud1 = Len(Trim(item.Cells("Producto").Value))
            longitud1 = 20 - longitud1
            ' A name of 8 characters gives 13 spaces, so the field is 21 wide.
            For i = 0 To longitud1
                texto = texto & " "
            Next

            precio1 = item.Cells("precio").Value
            Dim longitud3 = Len(item.Cells("precio").Value)
            longitud3 = 4 - longitud3
            ' A price "1.5" gets two leading spaces, giving "  1.5".
            For i = 0 To longitud3
                precio1 = " " & precio1
            Next

            nuevoNum = Format((item.Cells("total").Value), "0.00")
            Dim longitud2 = Len(Format((item.Cells("total").Value), "0.00"))
            longitud2 = 8 - longitud2
            ' A total "11.00" gets four leading spaces, right-aligning it in nine characters.
            For i = 0 To longitud2
                nuevoNum = " " + nuevoNum
            Next

            ' The padded total text is converted back to a number here, so the sum uses the
            ' two-decimal rounded values.
            Subtotal = Subtotal + nuevoNum
            texto = cantidad1 & texto & precio1 & nuevoNum
            Using fuenteFila As New Font("courier new", 7, FontStyle.Bold)
                e.Graphics.DrawString(texto, fuenteFila, Brushes.Black, x, altura)
            End Using
            texto = ""
            altura += 15
        Next
        ' Dividing by 1.1 takes the 10% VAT printed below out of the total.
        Dim base As String = Format(Subtotal / 1.1, "0.00")
        ' The VAT is the total less the rounded base text. For example, a total of 11.00 gives VAT
        ' of 1.00.
        Dim iva As String = Format(Subtotal - CDbl(base), "0.00")

        altura += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        e.Graphics.DrawString("TOTAL          " & Format(Subtotal, "0.00") & " €", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        e.Graphics.DrawString("Base " & base & "      %IVA 10       IVA " & iva, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        ' Draws the class-level cobradoTexo text under the VAT line.
        e.Graphics.DrawString(cobradoTexo, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 30
        ' DateTime.Now is turned into text in the current culture's format.
        e.Graphics.DrawString(DateTime.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 30
        e.Graphics.DrawString("        Casa de Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15
        e.Graphics.DrawString("          CIF: X0000000X", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), x, altura)
        altura += 15

        ' The whole ticket goes on one page whatever the number of rows, so a long order can run
        ' past the paper.
        e.HasMorePages = False

        Subtotal = 0
        base = 0
        iva = 0
    End Sub

    Private Sub Abrir_Cajon_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Abrir_cajon.PrintPage

    End Sub

    Private Sub ButtonAbircj_Click(sender As Object, e As EventArgs) Handles ButtonAbircj.Click
        ' Each click makes a new PrintDocument and prints it on the default printer, with the
        ' empty Abrir_Cajon_PrintPage as its page handler.
        Dim pd As New PrintDocument
        AddHandler pd.PrintPage, AddressOf Abrir_Cajon_PrintPage
        pd.Print()
    End Sub
    Private Sub Buttoncafes_Click(sender As Object, e As EventArgs) Handles Buttoncafes.Click
        ' The panel is emptied first, so repeated clicks do not stack buttons.
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Cafes e infusiones"

        LaCateg = 7

        ' Bounds are inclusive, so cuantasImagenes must be the last valid row index of
        ' miArrayimagenes.
        For x As Object = 0 To cuantasImagenes Step 1

            ' Only rows whose column 4 matches LaCateg and whose column 5 is "1" get a button.
            If miArrayimagenes(x, 4) = LaCateg And miArrayimagenes(x, 5) = "1" Then
                Dim Elbotoncafes As New System.Windows.Forms.Button
                Elbotoncafes.TextAlign = Drawing.ContentAlignment.MiddleCenter
                Elbotoncafes.Font = New Font("Comic Sans MS", 10)
                Elbotoncafes.ForeColor = Drawing.Color.Black
                Elbotoncafes.Text = miArrayimagenes(x, 2)
                ' The button's Name holds column 0, which ButtonPanelbebidas_Click can read from
                ' its sender.
                Elbotoncafes.Name = miArrayimagenes(x, 0)
                Elbotoncafes.BackColor = Drawing.Color.Transparent
                Elbotoncafes.Size = New Drawing.Size(95, 95)
                Elbotoncafes.FlatStyle = FlatStyle.Standard
                Elbotoncafes.BackgroundImageLayout = ImageLayout.Zoom
                ' elboton and elbotonCAT are overwritten for each match, so after the loop they
                ' hold the last matching row's values.
                elboton = miArrayimagenes(x, 0)
                elbotonCAT = miArrayimagenes(x, 4)
                Elbotoncafes.TabIndex = miArrayimagenes(x, 3)
                AddHandler Elbotoncafes.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(Elbotoncafes)
                'FIN DEL CODIGO PARA CREAR BOTONES
            End If
        Next
    End Sub

    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click
        ' The form is hidden, not closed, so its grid and fields keep their state when it is shown
        ' again.
        NuevoMenu.Show()
        Me.Hide()
    End Sub

End Class
