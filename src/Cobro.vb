' Takes payment of an amount due through a form with four modes: cash, card, split cash and card,
' or charge to a room. Each mode button shows its own inputs and writes the mode name into
' Label1comopaga, which the final check later reads. An on-screen keypad types into whichever
' amount or room box last had focus. The change is recomputed as amounts are typed, and
' Buttoncobrado checks the amounts before it closes the form. In room mode the open reservations
' for the room are loaded from SQL Server into a grid so one can be picked.
Imports System.Data.SqlClient
Imports System.Globalization


Public Class Cobro

    Dim Conexionhosp As SqlConnection = New SqlConnection(CadenaConexionBetania)
    ''' <summary>
    ''' Last TextBox that received focus. It is kept because clicking a keypad button takes focus
    ''' away from the box the digit is meant for.
    ''' </summary>
    Dim textBoxConFoco As TextBox = Nothing
    ''' <summary>
    ''' Amount due, copied once from cantcobro in Cobro_Load; every change calculation uses this
    ''' value.
    ''' </summary>
    Dim totalacobrar As Decimal


    ''' <summary>
    ''' Shared Click handler for the digit and comma keypad buttons, wired in Cobro_Load; it appends
    ''' the button's caption to the remembered box.
    ''' </summary>
    Private Sub TeclaPresionada(sender As Object, e As EventArgs)
        Try
            If textBoxConFoco IsNot Nothing AndAlso textBoxConFoco.Visible Then
                Dim boton As Button = CType(sender, Button)

                textBoxConFoco.Text &= boton.Text
            Else
                MessageBox.Show("Ningún TextBox tiene el foco.")
            End If
        Catch ex As Exception
            ' Ocurrió un error, pero no mostramos ninguna ventana emergente
        End Try
    End Sub
    ''' <summary>
    ''' Room mode hides both amount inputs and Buttoncobrado; the button only comes back, labelled
    ''' "Asignar", once a grid row header is clicked.
    ''' </summary>
    Private Sub Buttoncargohab_Click(sender As Object, e As EventArgs) Handles Buttoncargohab.Click
        Panelhab1.Visible = True
        Labelhabasig.Visible = True
        Labelasihab.Visible = True
        DataGridViewhabdisp.Visible = True
        Labelefec.Visible = False
        Labeleefc.Visible = False
        TextBoxentefec.Visible = False
        Labeltarj.Visible = False
        Labeletar.Visible = False
        TextBoxenttarj.Visible = False
        Buttoncobrado.Visible = False
        ' Puts focus on the room box so its Enter handler points the keypad at it.
        TextBoxnumhab.Select()
        ' This exact text is compared in Buttoncobrado_Click to allow negative change in room
        ' mode.
        Label1comopaga.Text = "Habitación"
    End Sub

    ''' <summary>
    ''' Cash mode fills the cash box with the full amount due and sets the card box to "0", so
    ''' pressing Cobrar straight away gives zero change.
    ''' </summary>
    Private Sub Buttonefectivo_Click(sender As Object, e As EventArgs) Handles Buttonefectivo.Click
        Labelefec.Visible = True
        Labeleefc.Visible = True
        TextBoxentefec.Visible = True
        Labeltarj.Visible = False
        Labeletar.Visible = False
        TextBoxenttarj.Visible = False
        Panelhab1.Visible = False
        Labelhabasig.Visible = False
        Labelasihab.Visible = False
        DataGridViewhabdisp.Visible = False
        TextBoxentefec.Text = cantcobro
        TextBoxenttarj.Text = "0"
        Buttoncobrado.Text = "Cobrar"
        Buttoncobrado.Visible = True
        TextBoxentefec.Select()
        Label1comopaga.Text = "Efectivo"
    End Sub

    ''' <summary>
    ''' Card mode mirrors cash mode; Buttoncobrado_Click then needs the card amount to equal the
    ''' total exactly.
    ''' </summary>
    Private Sub Buttontarjeta_Click(sender As Object, e As EventArgs) Handles Buttontarjeta.Click
        Labeltarj.Visible = True
        Labeletar.Visible = True
        TextBoxenttarj.Visible = True
        Labelefec.Visible = False
        Labeleefc.Visible = False
        TextBoxentefec.Visible = False
        Panelhab1.Visible = False
        Labelhabasig.Visible = False
        Labelasihab.Visible = False
        DataGridViewhabdisp.Visible = False
        TextBoxenttarj.Text = cantcobro
        TextBoxentefec.Text = "0"
        Buttoncobrado.Text = "Cobrar"
        Buttoncobrado.Visible = True
        TextBoxenttarj.Select()
        Label1comopaga.Text = "Tarjeta"
    End Sub

    ''' <summary>
    ''' Split mode clears both boxes so the clerk types each part; empty boxes are read as "0" when
    ''' charging.
    ''' </summary>
    Private Sub Buttonpatido_Click(sender As Object, e As EventArgs) Handles Buttonpatido.Click
        Labelefec.Visible = True
        Labeleefc.Visible = True
        TextBoxentefec.Visible = True
        Labeltarj.Visible = True
        Labeletar.Visible = True
        TextBoxenttarj.Visible = True
        Panelhab1.Visible = False
        Labelhabasig.Visible = False
        Labelasihab.Visible = False
        DataGridViewhabdisp.Visible = False
        TextBoxentefec.Text = ""
        TextBoxenttarj.Text = ""
        Buttoncobrado.Text = "Cobrar"
        Buttoncobrado.Visible = True
        TextBoxentefec.Select()
        Label1comopaga.Text = "Tarjeta y efectivo"
    End Sub

    ''' <summary>
    ''' Shows the change on demand with the same formulas as the TextChanged handlers, picking the
    ''' formula from which amount boxes are visible.
    ''' </summary>
    Private Sub Buttonvercambio_Click(sender As Object, e As EventArgs) Handles Buttonvercambio.Click
        Dim totalacobrar As Decimal = Me.totalacobrar
        Dim entrega As Decimal = CDec(TextBoxentefec.Text)
        Dim entregtarj As Decimal = CDec(TextBoxenttarj.Text)

        Dim calculo As Decimal = 0D

        If TextBoxentefec.Visible = True And TextBoxenttarj.Visible = False Then
            Label1dev.Visible = True
            Labelcambio.Visible = True

            calculo = entrega - totalacobrar
            Labelcambio.Text = calculo & " €"

            If calculo >= 0 Then
                Labelcambio.ForeColor = Color.PaleGreen
            Else
                Labelcambio.ForeColor = Color.Plum
            End If
        End If

        If TextBoxentefec.Visible = True And TextBoxenttarj.Visible = True Then
            Label1dev.Visible = True
            Labelcambio.Visible = True

            ' Cash is measured against what the card leaves unpaid: total 50, card 30, cash 25
            ' gives 25 - (50 - 30) = 5 € change.
            calculo = entrega - (totalacobrar - entregtarj)
            Labelcambio.Text = calculo & " €"

            If calculo >= 0 Then
                Labelcambio.ForeColor = Color.PaleGreen
            Else
                Labelcambio.ForeColor = Color.Plum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once when the form opens: it fixes the amount due and wires the keypad buttons to
    ''' TeclaPresionada.
    ''' </summary>
    Private Sub Cobro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Labeltotalacobrar.Text = cantcobro & " €"
        totalacobrar = cantcobro

        AddHandler Buttont0.Click, AddressOf TeclaPresionada
        AddHandler Buttont1.Click, AddressOf TeclaPresionada
        AddHandler Buttont2.Click, AddressOf TeclaPresionada
        AddHandler Buttont3.Click, AddressOf TeclaPresionada
        AddHandler Buttont4.Click, AddressOf TeclaPresionada
        AddHandler Buttont5.Click, AddressOf TeclaPresionada
        AddHandler Buttont6.Click, AddressOf TeclaPresionada
        AddHandler Buttont7.Click, AddressOf TeclaPresionada
        AddHandler Buttont8.Click, AddressOf TeclaPresionada
        AddHandler Buttont9.Click, AddressOf TeclaPresionada
        AddHandler Buttontcoma.Click, AddressOf TeclaPresionada

    End Sub
    ''' <summary>
    ''' Looks up the reservations for the typed room number on today's date and binds them to the
    ''' grid.
    ''' </summary>
    Private Sub Buttonbushab_Click(sender As Object, e As EventArgs) Handles Buttonbushab.Click

        ' Matches reservations whose date range covers @fecha and whose RESCHECKOUT flag is 'N'
        ' and resestado is 0, leaving out the listed USDNI values. The three selected columns
        ' match the grid setup below: room, full name, reservation id.
        Dim sqlquer As String = "SELECT distinct DONUMHABIACION,rtrim(USNOMBRE) + ' ' + rtrim(USAPELLIDO1) + ' ' + rtrim(USAPELLIDO2) as nombre,RESID
        FROM SHERCOGESTIONHOTEL.dbo.RESERVAS   
        inner join SHERCOGESTIONHOTEL.dbo.DETALLEOCUPACION do on DOIDRESERVA = RESID     
        inner join SHERCOGESTIONHOTEL.dbo.CLIENTES on USID = DOIDCLIENTE   
        WHERE  @fecha between RESFECHAINI and RESFECHAFIN  and DONUMHABIACION = @numhab   
		and DONUMHABIACION in (select DONUMHABIACION from [SHERCOGESTIONHOTEL].[dbo].DETALLEOCUPACION where DOIDRESERVA = RESID)   AND RESCHECKOUT = 'N' and resestado = 0
		and USDNI not in ('00000','00001','00002')
        group by DONUMHABIACION,rtrim(USNOMBRE) + ' ' + rtrim(USAPELLIDO1) + ' ' + rtrim(USAPELLIDO2),RESID
        order by rtrim(USNOMBRE) + ' ' + rtrim(USAPELLIDO1) + ' ' + rtrim(USAPELLIDO2)"

        Dim sqlcomm As SqlCommand = New SqlCommand(sqlquer, Conexionhosp)
        ' @fecha is the first ten characters of the current date and time as text, so only the
        ' date part reaches the query.
        sqlcomm.Parameters.AddWithValue("@fecha", Mid(DateTime.Now, 1, 10))
        sqlcomm.Parameters.AddWithValue("@numhab", TextBoxnumhab.Text.Trim())
        Dim dtsAdaptadorCupos As New SqlDataAdapter(sqlcomm)
        Dim dtsTablaCupos As New DataTable()
        sqlcomm.CommandTimeout = 100


        Try
            dtsAdaptadorCupos.Fill(dtsTablaCupos)
        Catch ex As Exception
            MsgBox("No se ha podido obtenerlas reservas" & Chr(10) & ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            ' On a failed query the method leaves before rebinding, so the grid keeps whatever it
            ' showed before.
            Exit Sub
        End Try

        DataGridViewhabdisp.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        DataGridViewhabdisp.RowsDefaultCellStyle.BackColor = Color.LightGray
        DataGridViewhabdisp.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        DataGridViewhabdisp.DataSource = dtsTablaCupos

        DataGridViewhabdisp.Columns(0).HeaderText = "HB"
        DataGridViewhabdisp.Columns(0).Width = 35
        DataGridViewhabdisp.Columns(1).HeaderText = "Nombre"
        DataGridViewhabdisp.Columns(1).Width = 190
        ' The reservation id stays in the bound table but is hidden from the clerk.
        DataGridViewhabdisp.Columns(2).Visible = False

        DataGridViewhabdisp.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub
    ''' <summary>
    ''' Takes the room number from the selected row. With nothing selected it stays "0", and with
    ''' several selected the last one read wins.
    ''' </summary>
    Private Sub DataGridViewhabdisp_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewhabdisp.RowHeaderMouseClick
        Dim habasignada As String = "0"
        For Each row As DataGridViewRow In DataGridViewhabdisp.SelectedRows

            habasignada = row.Cells("DONUMHABIACION").Value

        Next
        Labelhabasig.Text = habasignada.Trim()
        Buttoncobrado.Visible = True
        ' Buttoncobrado_Click gives this caption no special handling; room mode passes its checks
        ' because of the mode label.
        Buttoncobrado.Text = "Asignar"
    End Sub
    ''' <summary>
    ''' The three Enter handlers keep textBoxConFoco current so TeclaPresionada and Button1_Click
    ''' act on the right box.
    ''' </summary>
    Private Sub TextBoxnumhab_Enter(sender As Object, e As EventArgs) Handles TextBoxnumhab.Enter
        textBoxConFoco = CType(sender, TextBox)

    End Sub

    Private Sub TextBoxentefec_Enter(sender As Object, e As EventArgs) Handles TextBoxentefec.Enter
        textBoxConFoco = CType(sender, TextBox)
    End Sub

    Private Sub TextBoxenttarj_Enter(sender As Object, e As EventArgs) Handles TextBoxenttarj.Enter
        textBoxConFoco = CType(sender, TextBox)
    End Sub

    ''' <summary>
    ''' Clears only the last focused box and resets the change label text, leaving its colour as it
    ''' was.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If textBoxConFoco IsNot Nothing Then
            textBoxConFoco.Text = ""
        End If
        Labelcambio.Text = "0 €"
    End Sub

    ''' <summary>
    ''' Checks the entered amounts against the amount due and closes the form when they agree.
    ''' </summary>
    Private Sub Buttoncobrado_Click(sender As Object, e As EventArgs) Handles Buttoncobrado.Click

        Dim totalacobrar As Decimal = Me.totalacobrar
        ' Empty boxes become "0" before the string-to-Decimal conversions below.
        If TextBoxentefec.Text = "" Then TextBoxentefec.Text = "0"
        If TextBoxenttarj.Text = "" Then TextBoxenttarj.Text = "0"

        Dim dineroentregef As Decimal 'DINERO ENTREGADO EFECTIVO
        Dim dineroentregtj As Decimal 'DINERO ENTREGADO TARJETA
        ' Parsing follows the current culture, so "12,5" is read with that culture's decimal
        ' separator; any unparsable box cancels the charge.
        If Not Decimal.TryParse(TextBoxentefec.Text, NumberStyles.Any, CultureInfo.CurrentCulture, dineroentregef) OrElse Not Decimal.TryParse(TextBoxenttarj.Text, NumberStyles.Any, CultureInfo.CurrentCulture, dineroentregtj) Then
            MsgBox("Las cantidades no son correctas. Cobro cancelado", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim dineroentregtot As Decimal = dineroentregef + dineroentregtj

        Dim dineroentregtottot As Decimal = Me.totalacobrar
        Dim totdeuda As Decimal = Me.totalacobrar
        Dim entufec As Decimal = CDec(TextBoxentefec.Text)


        ' Change is cash minus whatever the card leaves unpaid. In cash mode the card is 0: total
        ' 40, cash 50 gives 10.
        Dim devolucion As Decimal = entufec - (totdeuda - dineroentregtj)

        If devolucion >= 0 Then
            Labelcambio.ForeColor = Color.PaleGreen
        Else
            Labelcambio.ForeColor = Color.Plum
        End If

        ' With exact Decimal arithmetic, cash plus card minus change is always the total: cash 30,
        ' card 25, total 50 gives change 5 and 55 - 5 = 50. So this branch rejects only negative
        ' change outside room mode. In room mode empty boxes give change of minus the total, which
        ' still passes.
        If totdeuda <> dineroentregtot - devolucion OrElse (devolucion < 0 AndAlso Label1comopaga.Text <> "Habitación") Then
            MsgBox("Las cantidades no son correctas. Cobro cancelado", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
        Else

            If (Label1comopaga.Text = "Tarjeta") Then
                ' Card payments must cover the total exactly, because card mode has no change to
                ' give back.
                If (dineroentregtj <> totalacobrar) Then
                    MsgBox("Las cantidades no son correctas. Cobro cancelado", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' Change is only announced when positive; the form closes whether or not there is
            ' change.
            If (devolucion > 0) Then
                MsgBox("Tienes que devolver " & devolucion & " €", MsgBoxStyle.OkOnly)
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Live change while cash is typed. Values outside 0 to 10000 (both excluded), or that do not
    ''' parse, leave the label as it was.
    ''' </summary>
    Private Sub TextBoxentefec_TextChanged(sender As Object, e As EventArgs) Handles TextBoxentefec.TextChanged
        If TextBoxentefec.Text <> "" Then
            Dim entufec As Decimal
            If Not Decimal.TryParse(TextBoxentefec.Text, NumberStyles.Any, CultureInfo.CurrentCulture, entufec) Then Exit Sub
            If entufec > 0 And entufec < 10000 Then
                Dim totalacobrar As Decimal = Me.totalacobrar
                If TextBoxentefec.Text = "" Then TextBoxentefec.Text = "0"
                If TextBoxenttarj.Text = "" Then TextBoxenttarj.Text = "0"

                Dim entrega1 As Decimal = CDec(TextBoxentefec.Text)
                Dim entregtarj1 As Decimal = CDec(TextBoxenttarj.Text)
                Dim calculo1 As Decimal = 0D

                If TextBoxentefec.Visible = True And TextBoxenttarj.Visible = False Then
                    Label1dev.Visible = True
                    Labelcambio.Visible = True


                    calculo1 = entrega1 - totalacobrar
                    Labelcambio.Text = calculo1 & " €"

                    If calculo1 >= 0 Then
                        Labelcambio.ForeColor = Color.PaleGreen
                    Else
                        Labelcambio.ForeColor = Color.Plum
                    End If
                End If

                ' In split mode the card box may still be empty here; it is set to "0" above
                ' before it is parsed.
                If TextBoxentefec.Visible = True And TextBoxenttarj.Visible = True Then
                    Label1dev.Visible = True
                    Labelcambio.Visible = True

                    calculo1 = entrega1 - (totalacobrar - entregtarj1)
                    Labelcambio.Text = calculo1 & " €"

                    If calculo1 >= 0 Then
                        Labelcambio.ForeColor = Color.PaleGreen
                    Else
                        Labelcambio.ForeColor = Color.Plum
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Live change while the card amount is typed; it only runs once both boxes have text.
    ''' </summary>
    Private Sub TextBoxenttarj_TextChanged(sender As Object, e As EventArgs) Handles TextBoxenttarj.TextChanged

        If TextBoxentefec.Text <> "" And TextBoxenttarj.Text <> "" Then
            Dim entutarj As Decimal
            If Not Decimal.TryParse(TextBoxenttarj.Text, NumberStyles.Any, CultureInfo.CurrentCulture, entutarj) Then Exit Sub
            If entutarj > 0 And entutarj < 10000 Then
                Dim totalacobrar As Decimal = Me.totalacobrar
                If TextBoxentefec.Text = "" Then TextBoxentefec.Text = "0"
                If TextBoxenttarj.Text = "" Then TextBoxenttarj.Text = "0"

                Dim entrega As Decimal = CDec(TextBoxentefec.Text)
                Dim entregtarj As Decimal = CDec(TextBoxenttarj.Text)
                Dim calculo As Decimal = 0D

                ' In card-only mode the cash box is hidden, so neither branch matches and the
                ' change label is not updated.
                If TextBoxentefec.Visible = True And TextBoxenttarj.Visible = False Then
                    Label1dev.Visible = True
                    Labelcambio.Visible = True


                    calculo = entrega - totalacobrar
                    Labelcambio.Text = calculo & " €"

                    If calculo >= 0 Then
                        Labelcambio.ForeColor = Color.PaleGreen
                    Else
                        Labelcambio.ForeColor = Color.Plum
                    End If
                End If

                If TextBoxentefec.Visible = True And TextBoxenttarj.Visible = True Then
                    Label1dev.Visible = True
                    Labelcambio.Visible = True

                    ' Same split formula as in the cash handler: cash 20, card 35, total 50 gives
                    ' 20 - (50 - 35) = 5 € change.
                    calculo = entrega - (totalacobrar - entregtarj)
                    Labelcambio.Text = calculo & " €"

                    If calculo >= 0 Then
                        Labelcambio.ForeColor = Color.PaleGreen
                    Else
                        Labelcambio.ForeColor = Color.Plum
                    End If

                End If
            End If
        End If

    End Sub

End Class
