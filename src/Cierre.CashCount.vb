' Reckons up a cash-register closing. On Load, a series of SQL aggregate queries runs over
' ConexionCalrirel against Trazas2, cierre and Retiradas to fill the boxes for tickets, products,
' cash, card, invitations, previous change and withdrawn cash. From these it derives LabelTOTAL
' and TextBoxcmg. Separately, one LostFocus handler per coin or note turns a typed count into an
' amount and keeps the shared field TotalEfectivoCaja as a running sum. Each handler takes out the
' box's old amount before adding the new one, so the order in which boxes are visited does not
' matter. LeerCantidad and ImporteAnterior parse with the current culture and fall back to 0.
Imports System.Data.SqlClient

Partial Public Class Cierre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler per coin or note. Each one shows count times face value in its own box. It replaces
    ''' this box's previous amount in TotalEfectivoCaja with that amount and copies the running total to TextBox14 and
    ''' TextBoxtotalefectivocaja. Example: 7 coins here give 0.07.
    ''' </summary>
    Private Sub TextBox1c_LostFocus(sender As Object, e As EventArgs) Handles TextBox1c.LostFocus
        ' An empty box is turned into "0" because empty text cannot be converted. Any other
        ' non-numeric text is reported and counted as 0. The decimal separator comes from the
        ' current culture.
        If TextBox1c.Text = "" Then
            TextBox1c.Text = "0"
        End If

        ' LeerCantidad has already reported and reset any unreadable text, so ncant is always a
        ' usable number here.
        Dim ncant As Decimal = LeerCantidad(TextBox1c)

        ' Taking out the amount this box showed before is what lets the count be edited again. For
        ' example, 7 coins and then 5 coins leave 0.05 in the total and not 0.12. On the first
        ' visit TextBox37 holds no number, so ImporteAnterior returns 0 and nothing is taken out.
        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox37)
        ' This text is the only record of what this coin added, because the next LostFocus reads
        ' it back. Changing the box by other means would make the next subtraction remove a
        ' different amount.
        TextBox37.Text = ncant * 0.01

        'multiplicamos este por 0,01

        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 0.01)

        ' Both boxes receive the same running total after every handler, so they always agree.
        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Same pattern with face value 0.02 and amount box TextBox36. Each denomination needs its own
    ''' amount box, or two handlers would take out each other's amounts. Example: 10 coins give
    ''' 0.20.
    ''' </summary>
    Private Sub TextBox2c_LostFocus(sender As Object, e As EventArgs) Handles TextBox2c.LostFocus
        If TextBox2c.Text = "" Then
            TextBox2c.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox2c)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox36)
        TextBox36.Text = ncant * 0.02

        'multiplicamos este por 0,02

        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 0.02)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 0.05, amount box TextBox35; 4 coins give 0.20.
    ''' </summary>
    Private Sub TextBox5c_LostFocus(sender As Object, e As EventArgs) Handles TextBox5c.LostFocus
        If TextBox5c.Text = "" Then
            TextBox5c.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox5c)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox35)
        TextBox35.Text = ncant * 0.05

        'multiplicamos este por 0,05

        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 0.05)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 0.1, amount box TextBox34; 3 coins give 0.3.
    ''' </summary>
    Private Sub TextBox10c_LostFocus(sender As Object, e As EventArgs) Handles TextBox10c.LostFocus
        If TextBox10c.Text = "" Then
            TextBox10c.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox10c)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox34)
        TextBox34.Text = ncant * 0.1

        'multiplicamos este por 0,1

        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 0.1)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 0.2, amount box TextBox33.
    ''' </summary>
    Private Sub TextBox20c_LostFocus(sender As Object, e As EventArgs) Handles TextBox20c.LostFocus
        If TextBox20c.Text = "" Then
            TextBox20c.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox20c)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox33)
        TextBox33.Text = ncant * 0.2
        'multiplicamos este por 0,2
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 0.2)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 0.5, amount box TextBox32.
    ''' </summary>
    Private Sub TextBox50c_LostFocus(sender As Object, e As EventArgs) Handles TextBox50c.LostFocus
        If TextBox50c.Text = "" Then
            TextBox50c.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox50c)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox32)
        TextBox32.Text = ncant * 0.5
        'multiplicamos este por 0,5
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 0.5)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub

    ''' <summary>
    ''' Face value 1, amount box TextBox31, so the amount equals the count.
    ''' </summary>
    Private Sub TextBox1e_LostFocus(sender As Object, e As EventArgs) Handles TextBox1e.LostFocus
        If TextBox1e.Text = "" Then
            TextBox1e.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox1e)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox31)
        TextBox31.Text = ncant * 1
        'multiplicamos este por 1
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 1)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja


    End Sub
    ''' <summary>
    ''' Face value 2, amount box TextBox30; 6 coins give 12.
    ''' </summary>
    Private Sub TextBox2e_LostFocus(sender As Object, e As EventArgs) Handles TextBox2e.LostFocus
        If TextBox2e.Text = "" Then
            TextBox2e.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox2e)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox30)
        TextBox30.Text = ncant * 2
        'multiplicamos este por 2
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 2)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 5, amount box TextBox29.
    ''' </summary>
    Private Sub TextBox5e_LostFocus(sender As Object, e As EventArgs) Handles TextBox5e.LostFocus
        If TextBox5e.Text = "" Then
            TextBox5e.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox5e)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox29)
        TextBox29.Text = ncant * 5
        'multiplicamos este por 5
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 5)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 10, amount box TextBox28.
    ''' </summary>
    Private Sub TextBox10e_LostFocus(sender As Object, e As EventArgs) Handles TextBox10e.LostFocus
        If TextBox10e.Text = "" Then
            TextBox10e.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox10e)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox28)
        TextBox28.Text = ncant * 10
        'multiplicamos este por 10
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 10)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 20, amount box TextBox27.
    ''' </summary>
    Private Sub TextBox20e_LostFocus(sender As Object, e As EventArgs) Handles TextBox20e.LostFocus
        If TextBox20e.Text = "" Then
            TextBox20e.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox20e)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox27)
        TextBox27.Text = ncant * 20
        'multiplicamos este por 20
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 20)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 50, amount box TextBox26.
    ''' </summary>
    Private Sub TextBox50e_LostFocus(sender As Object, e As EventArgs) Handles TextBox50e.LostFocus
        If TextBox50e.Text = "" Then
            TextBox50e.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox50e)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox26)
        TextBox26.Text = ncant * 50
        'multiplicamos este por 50
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 50)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub
    ''' <summary>
    ''' Face value 100, with the amount kept in TextBox22 rather than a box in the sequence the
    ''' other handlers follow; 2 notes give 200.
    ''' </summary>
    Private Sub TextBox100e_LostFocus(sender As Object, e As EventArgs) Handles TextBox100e.LostFocus
        If TextBox100e.Text = "" Then
            TextBox100e.Text = "0"
        End If

        Dim ncant As Decimal = LeerCantidad(TextBox100e)

        TotalEfectivoCaja = TotalEfectivoCaja - ImporteAnterior(TextBox22)
        TextBox22.Text = ncant * 100
        'multiplicamos este por 100
        TotalEfectivoCaja = TotalEfectivoCaja + (ncant * 100)

        TextBox14.Text = TotalEfectivoCaja

        TextBoxtotalefectivocaja.Text = TotalEfectivoCaja

    End Sub

    ''' <summary>
    ''' Each block fills one box and falls back to "0" on any error, so every box holds a number
    ''' before the two derived totals are computed at the end.
    ''' </summary>
    Private Sub Cierre_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only ever shows the label; nothing here hides it again.
        If bEvento = 1 Then
            Labelcrevento.Visible = True
        End If

        ' Counts distinct tickets, not rows. The filter TZZ, TZCOBRADO, TZESTADO, TZSalida and
        ' TZPALTOMENU is shared by every Trazas2 query below, and the money queries add a TZPago
        ' value.
        Dim com As New SqlCommand("SELECT count(distinct TZTicket) as tickets FROM Trazas2 where TZZ = 0 AND TZCOBRADO = 'S' AND TZESTADO = 0 and TZSalida = 0 and TZPALTOMENU = 0", ConexionCalrirel)
        Dim da As New SqlDataAdapter(com)
        Dim dt As New DataTable()

        ' CommandTimeout is in seconds, so each query may wait up to 100 seconds.
        com.CommandTimeout = 100

        Try
            da.Fill(dt)
            ' COUNT always returns one row, so this fails only on a query or connection error,
            ' which is silently shown as 0.
            TextBoxtkemitidos.Text = CStr(dt.Rows(0)("tickets"))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            TextBoxtkemitidos.Text = "0"
        End Try


        'total productos
        Dim com1 As New SqlCommand("SELECT sum( TZCantidad) as Productos FROM Trazas2 where TZZ = 0 AND TZCOBRADO = 'S' AND TZESTADO = 0 and TZSalida = 0 and TZPALTOMENU = 0", ConexionCalrirel)
        Dim da1 As New SqlDataAdapter(com1)
        Dim dt1 As New DataTable()

        com1.CommandTimeout = 100

        Try
            da1.Fill(dt1)
            ' SUM over no matching rows gives NULL. CStr on DBNull throws InvalidCastException, so
            ' a day with no sales lands in the Catch and shows 0.
            TextBoxprovendidos.Text = CStr(dt1.Rows(0)("Productos"))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            TextBoxprovendidos.Text = "0"
        End Try

        ' Guards against an empty string reaching the CDec calls at the end.
        If TextBoxprovendidos.Text = "" Then
            TextBoxprovendidos.Text = "0"
        End If

        'total efectivo
        Dim com2 As New SqlCommand("SELECT  sum( TZCantidad * TZPrecio) as efectivo FROM Trazas2 where TZZ = 0 AND TZCOBRADO = 'S' AND TZESTADO = 0 and TZPago = 0  and TZSalida = 0 and TZPALTOMENU = 0", ConexionCalrirel)
        Dim da2 As New SqlDataAdapter(com2)
        Dim dt2 As New DataTable()

        com2.CommandTimeout = 100

        Try
            da2.Fill(dt2)
            TextBoxtotalefectivoapp.Text = CStr(dt2.Rows(0)("efectivo"))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' InvalidCastException is the expected NULL-sum case, so only other errors, such as a
            ' timeout, are shown to the user.
            If Not TypeOf ex Is InvalidCastException Then MessageBox.Show("Error al leer el total en efectivo: " & ex.Message)
            TextBoxtotalefectivoapp.Text = "0"
        End Try

        If TextBoxtotalefectivoapp.Text = "" Then
            TextBoxtotalefectivoapp.Text = "0"
        End If

        'total tarjeta
        Dim com3 As New SqlCommand("SELECT  sum( TZCantidad * TZPrecio) as tarjeta FROM Trazas2 where TZZ = 0 AND TZCOBRADO = 'S' AND TZESTADO = 0 and TZPago = 1  and TZSalida = 0  and TZPALTOMENU = 0", ConexionCalrirel)
        Dim da3 As New SqlDataAdapter(com3)
        Dim dt3 As New DataTable()

        com3.CommandTimeout = 100

        Try
            da3.Fill(dt3)
            TextBoxtotaltarjapp.Text = CStr(dt3.Rows(0)("tarjeta"))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If Not TypeOf ex Is InvalidCastException Then MessageBox.Show("Error al leer el total de tarjeta: " & ex.Message)
            TextBoxtotaltarjapp.Text = "0"
        End Try

        If TextBoxtotaltarjapp.Text = "" Then
            TextBoxtotaltarjapp.Text = "0"
        End If

        'total invita
        Dim com4 As New SqlCommand("SELECT  sum( TZCantidad * TZPrecio) as invita FROM Trazas2 where TZZ = 0 AND TZCOBRADO = 'S' AND TZESTADO = 0 and TZPago = 3  and TZSalida = 0 and TZPALTOMENU = 0", ConexionCalrirel)
        Dim da4 As New SqlDataAdapter(com4)
        Dim dt4 As New DataTable()

        com4.CommandTimeout = 100

        Try
            da4.Fill(dt4)
            TextBoxinvita.Text = CStr(dt4.Rows(0)("invita"))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            TextBoxinvita.Text = "0"
        End Try

        If TextBoxinvita.Text = "" Then
            TextBoxinvita.Text = "0"
        End If


        'cambio del anterior cierre
        Dim com5 As New SqlCommand("SELECT top 1 CRCambio FROM cierre order by CRID desc", ConexionCalrirel)
        Dim da5 As New SqlDataAdapter(com5)
        Dim dt5 As New DataTable()

        com5.CommandTimeout = 100

        Try
            da5.Fill(dt5)
            TextBoxCambant.Text = CStr(dt5.Rows(0)("CRCambio"))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            TextBoxCambant.Text = "0"
        End Try

        If TextBoxCambant.Text = "" Then
            TextBoxCambant.Text = "0"
        End If

        'TOTAL DINERO RETIRADO
        Dim com6 As New SqlCommand("SELECT sum(RECantidad) as RECantidad FROM Retiradas where REContabilizada = 0", ConexionCalrirel)
        Dim da6 As New SqlDataAdapter(com6)
        Dim dt6 As New DataTable()

        com6.CommandTimeout = 100

        Try
            da6.Fill(dt6)
            TextBoxefretirado.Text = CStr(dt6.Rows(0)("RECantidad"))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If Not TypeOf ex Is InvalidCastException Then MessageBox.Show("Error al leer el efectivo retirado: " & ex.Message)
            TextBoxefretirado.Text = "0"
        End Try

        If TextBoxefretirado.Text = "" Then
            TextBoxefretirado.Text = "0"
        End If

        Dim ncant As Decimal = 0
        Dim ncante As Decimal = 0
        'SUMAMOS EFECTIVO Y TARJETAS PARA EL CALCULO DE TOTAL VENDIDO
        ncant = CDec(TextBoxtotaltarjapp.Text)
        ncante = CDec(TextBoxtotalefectivoapp.Text)

        ' Total sold is card plus cash; invitations and previous change are not included. Example:
        ' 120 card and 350.50 cash give 470.50.
        LabelTOTAL.Text = ncant + ncante

        'Hay que restarle el efectivo retirado
        Dim ncantt As Decimal = 0
        Dim ncanttt As Decimal = 0

        ncantt = CDec(TextBoxtotalefectivoapp.Text)
        ncanttt = CDec(TextBoxefretirado.Text)

        ' Cash sales less withdrawn cash. Example: 350.50 minus 100 gives 250.50. The previous
        ' change in TextBoxCambant is not part of this figure.
        TextBoxcmg.Text = ncantt - ncanttt

    End Sub

    ''' <summary>
    ''' NumberStyles.Any also accepts signs, thousands separators and currency symbols, so text such
    ''' as -3 parses and gives a negative amount. Unreadable text is reported, reset to "0" and
    ''' returned as 0.
    ''' </summary>
    Private Function LeerCantidad(t As TextBox) As Decimal
        Dim n As Decimal
        If Not Decimal.TryParse(t.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, n) Then
            MessageBox.Show("Cantidad no válida: " & t.Text)
            t.Text = "0"
            n = 0
        End If
        Return n
    End Function

    ''' <summary>
    ''' Reads an amount box silently, giving 0 for empty or unreadable text, so a handler's first
    ''' subtraction is always zero.
    ''' </summary>
    Private Function ImporteAnterior(t As TextBox) As Decimal
        Dim n As Decimal
        If Not Decimal.TryParse(t.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, n) Then n = 0
        Return n
    End Function
End Class
