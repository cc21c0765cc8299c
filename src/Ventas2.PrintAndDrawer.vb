' Prints a sales ticket for the rows in the sale grid, fills the drinks panel with coffee buttons,
' and switches back to the menu form. The ticket handler draws a fixed header, then one monospaced
' line per grid row. Each line is built by padding quantity, product, price and total to fixed
' widths. The handler sums the row totals, derives base and VAT from that sum, and draws the
' footer. The vertical position h grows after each drawn line, so the order of the draw calls
' fixes the layout.
Imports System.Drawing.Printing

Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

    'GRAN QUE ABARCA TODO EL FORMULARIO VARIABLES

    Private Sub Imprimirsincobrartodo_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles Imprimirsincobrartodo.PrintPage
        'OJO CON LA TIPODELETRA DEL TICKET
        Dim tipodeldocumento
        Dim eltotal As Double
        Dim base As String
        Dim iva As String
        'FAIN DE VARIABLES

        Dim izq As Single
        izq = 1

        Dim linea As Font
        linea = New Font("Arial", 8, FontStyle.Bold)

        Dim h As Single
        ' h is the y coordinate of the next line in the page's graphics units, and each step below
        ' adds the gap before the next line.
        h = 20 'multiplicar 15 o 20 por las lineasentre cada renglon

        e.Graphics.DrawImage(My.Resources.Logo, 5, 0, 150, 75) 'el logo, posición y tamaño

        ' The logo is 75 units tall at y=0, so adding 55 to the starting 20 puts the first address
        ' line just under it.
        h += 55
        e.Graphics.DrawString("Calle Ejemplo 1", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("00000 Villa Ejemplo", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("Telef. 900000000", New Font("courier new", 10, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 30
        Dim lospad As String
        lospad = Convert.ToString(Tickettx)
        ' The ticket number is zero-padded to ten digits, for example 42 prints as
        ' Ticket-0000000042.
        e.Graphics.DrawString("Ticket-" + lospad.PadLeft(10, "0"c), New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 20
        e.Graphics.DrawString("Cant Producto            Precio     Total", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        'ACABA DE IMPRIMIR LA CABECERA DEL TICKET Y COMIENZO A IMPRIMIR EL LISTADO DE PRODUCTOS

        Dim procanti, proprecio
        Dim prokanttotal As String

        For Each FilaI As DataGridViewRow In DataGridViewventa.Rows
            procanti = FilaI.Cells("cant").Value


            ' The loop runs from 0 to alin, so it adds alin+1 spaces. A quantity of "2" gets three
            ' spaces and fills four characters. A quantity of four or more characters gets none.
            Dim alin As Integer = Len(Trim(FilaI.Cells("cant").Value))
            alin = 3 - alin

            For i As Integer = 0 To alin Step 1
                procanti = procanti & " "
            Next


            tipodeldocumento = FilaI.Cells("producto").Value
            ' The product name is padded to 21 characters. Trim is used only to measure, so any
            ' spaces stored in the cell are still printed.
            Dim alinmas As Integer = Len(Trim(FilaI.Cells("Producto").Value))
            alinmas = 20 - alinmas

            For i As Integer = 0 To alinmas Step 1
                tipodeldocumento = tipodeldocumento & " "
            Next
            proprecio = FilaI.Cells("precio").Value

            ' The price is right-aligned in five characters by adding 5 minus its untrimmed length
            ' in leading spaces.
            Dim alintres As Integer = Len(FilaI.Cells("precio").Value)
            alintres = 4 - alintres

            For i As Integer = 0 To alintres Step 1
                proprecio = " " & proprecio
            Next

            prokanttotal = Format(FilaI.Cells("total").Value, "0.00")

            ' The total is formatted with two decimals, then right-aligned in nine characters. For
            ' example, 12.5 becomes "12.50", gets four leading spaces, and takes nine characters.
            Dim alinatres As Integer = Len(Format(FilaI.Cells("total").Value, "0.00"))
            alinatres = 8 - alinatres
            For i As Integer = 0 To alinatres Step 1
                prokanttotal = " " + prokanttotal
            Next
            ' Adding the padded string converts it back to Double, so the running sum uses the
            ' two-decimal amounts as printed rather than the raw cell values.
            eltotal += prokanttotal

            tipodeldocumento = procanti & tipodeldocumento & proprecio & prokanttotal
            ' The Using block frees the font and brush after each row's line.
            Using fuenteLinea As New Font("courier new", 7, FontStyle.Bold), pincelLinea As New SolidBrush(Color.Black)
                e.Graphics.DrawString(tipodeldocumento, fuenteLinea, pincelLinea, izq, h)
            End Using

            tipodeldocumento = "" 'Borramos para reutilizarlo.

            h += 15
        Next
        ' Prices include 10% VAT. The base is the total divided by 1.1, and VAT is the total less
        ' the rounded base. For example, a total of 11.00 gives a base of 10.00 and VAT of 1.00.
        base = Format(eltotal / 1.1, "0.00")
        ' VAT is taken from the rounded base, so base plus VAT always equals the printed total.
        iva = Format(eltotal - CDbl(base), "0.00")


        h += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        ' The total uses a 14-point font but only a 15-unit step, so the next separator sits close
        ' beneath it.
        e.Graphics.DrawString("TOTAL          " & Format(eltotal, "0.00") & " €", New Font("courier new", 14, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("Base " & base & "      %IVA 10       IVA " & iva, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("------------------------------------------", New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString(cobradoTexo, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 30
        ' The current date and time are converted to text with the current culture's format.
        e.Graphics.DrawString(Date.Now, New Font("courier new", 7, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("    ¡ Gracias por su visita !", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 30
        e.Graphics.DrawString("        Casa Ejemplo", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)

        h += 15
        e.Graphics.DrawString("          CIF: A00000000", New Font("courier new", 9, FontStyle.Bold), New SolidBrush(Color.Black), izq, h)
        ' The handler ends the job after this page, so rows past the bottom of the paper are not
        ' carried onto another page.
        h += 15
        'para quitar a 1 pagina por hoja
        e.HasMorePages = False

        'Con esto eliminamos lo que iba sumando en todos los productos, y al volver a imprimir empieza de 0.
        eltotal = 0.0
        base = 0
        iva = 0

    End Sub

    ''' <summary>
    ''' Nothing is drawn here, so a job using this handler prints an empty page.
    ''' </summary>
    Private Sub Abrir_Cajon_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles Abrir_cajon.PrintPage

    End Sub

    Private Sub ButtonAbircj_Click(sender As Object, e As EventArgs)

        'Haremos que pete antes de ver posible potencia.
        Dim docAbrirCajon As New PrintDocument()
        AddHandler docAbrirCajon.PrintPage, AddressOf Abrir_Cajon_PrintPage
        ' Print sends this document to the default printer and raises the empty handler above
        ' once.
        docAbrirCajon.Print()

    End Sub

    Private Sub Buttoncafes_Click(sender As Object, e As EventArgs) Handles Buttoncafes.Click
        VaciarPanel(FlowLayoutPanelBEBIDAS)
        Labelpanel.Text = "Cafes e infusiones"

        ' Category 7 selects the coffee and infusion items in the item array.
        LaCateg = 7

        For cuantos = 0 To cuantasImagenes
            ' Column 4 holds the item's category and column 5 must be "1" for a button to be made.
            ' The loop includes index cuantasImagenes.
            If miArrayimagenes(cuantos, 4) = LaCateg And miArrayimagenes(cuantos, 5) = "1" Then
                Dim NewButtonElem As New Button
                NewButtonElem.TextAlign = ContentAlignment.MiddleCenter
                NewButtonElem.Font = New Font("Comic Sans MS", 10)
                NewButtonElem.ForeColor = Color.Black
                NewButtonElem.Text = miArrayimagenes(cuantos, 2)
                NewButtonElem.Name = miArrayimagenes(cuantos, 0)
                NewButtonElem.BackColor = Color.Transparent
                NewButtonElem.Size = New Size(95, 95)
                NewButtonElem.FlatStyle = FlatStyle.Standard
                NewButtonElem.BackgroundImageLayout = ImageLayout.Zoom
                ' These fields are overwritten for each match, so after the loop they hold the
                ' last matching item.
                elboton = miArrayimagenes(cuantos, 0)
                elbotonCAT = miArrayimagenes(cuantos, 4)
                NewButtonElem.TabIndex = miArrayimagenes(cuantos, 3)
                ' Each button shares the drinks click handler, which can tell items apart by the
                ' Name set from column 0.
                AddHandler NewButtonElem.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(NewButtonElem)
            End If
        Next
    End Sub

    Private Sub ButtonSalir_Click(sender As Object, e As EventArgs) Handles ButtonSalir.Click

        ' The form is hidden rather than closed, so the sale grid keeps its rows when the form is
        ' shown again.
        NuevoMenu.Show()
        Me.Hide()

    End Sub

End Class
