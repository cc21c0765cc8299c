' On form load, fills FlowLayoutPanelBEBIDAS with one 95 by 95 button per miArrayimagenes row
' whose column 4 equals category 1 and whose column 5 is "1", then shows accnomtra in Labeltra.
Partial Public Class Venta
    Inherits System.Windows.Forms.Form

    Private Sub Venta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VaciarPanel(FlowLayoutPanelBEBIDAS)

        Labelpanel.Text = "Bebidas"


        LaCateg = 1
        ' The upper bound is inclusive, so with cuantasImagenes = 4 rows 0 through 4 are read, and
        ' the array needs at least cuantasImagenes + 1 rows.
        For x = 0 To cuantasImagenes

            ' Both tests must pass, so a category 1 row whose column 5 holds "0" gets no button.
            If miArrayimagenes(x, 4) = LaCateg And miArrayimagenes(x, 5) = "1" Then
                Dim change As Button
                change = New Button
                change.TextAlign = ContentAlignment.MiddleCenter
                change.Font = New Font("Comic Sans MS", 10)
                change.ForeColor = System.Drawing.Color.Black
                change.Text = miArrayimagenes(x, 2)
                change.Name = miArrayimagenes(x, 0)
                change.BackColor = Color.Transparent
                change.Size = New Size(95, 95)
                change.FlatStyle = FlatStyle.Standard
                change.BackgroundImageLayout = ImageLayout.Zoom
                ' These are overwritten at each match, so after the loop they hold columns 0 and 4
                ' of the last matching row.
                elboton = miArrayimagenes(x, 0)
                elbotonCAT = miArrayimagenes(x, 4)
                change.TabIndex = miArrayimagenes(x, 3)
                ' Every button shares this handler, so only Name, Text and TabIndex, from columns
                ' 0, 2 and 3, set one apart from another.
                AddHandler change.Click, AddressOf ButtonPanelbebidas_Click
                FlowLayoutPanelBEBIDAS.Controls.Add(change)
            End If

        Next

        Labeltra.Text = accnomtra
    End Sub
End Class
