Imports System.Data.SqlClient
Imports System.Net

Public Class Acceso
    ''' <summary>
    ''' Connection used by the login lookup, the access log and the product query. The Load handler
    ''' replaces it with whichever candidate connection opened, so the later handlers depend on Load
    ''' having run first.
    ''' </summary>
    Dim ConexionCalrirel As New SqlConnection(Module1.CadenaConexionCalrirel)


    ''' <summary>
    ''' Tries Module1.CadenaConexionCalrirel first and falls back to
    ''' Module1.CadenaConexionCalrirel2. The winner becomes ConexionCalrirel, and
    ''' Module1.CadenaConexionCalrirel is rewritten so other code that builds connections from it
    ''' reaches the same server.
    ''' </summary>
    Private Sub Acceso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Labelvr.Text = Module1.VERSIONbt

        Dim HostName As String = Dns.GetHostName()
        Dim IpAddress As String
        IpAddress = System.Net.Dns.GetHostByName(HostName).AddressList(0).ToString()
        Dim White As New SqlConnection(Module1.CadenaConexionCalrirel)
        Dim White2 As New SqlConnection(Module1.CadenaConexionCalrirel2)
        ' Open failures are swallowed here on purpose, because the State checks that follow decide
        ' which connection is used.
        Try
            White.Open()
        Catch ex As Exception
        End Try

        If White.State = ConnectionState.Open Then
            ConexionCalrirel = White
            ' With the first connection open, the module string is reset from My.Settings rather
            ' than kept as it was.
            Module1.CadenaConexionCalrirel = My.Settings.CadenaConexionCalrirel
        Else

            ' The second candidate is opened only when the first one did not open.
            Try
                White2.Open()
            Catch ex As Exception
            End Try

            If White2.State = ConnectionState.Open Then
                ConexionCalrirel = White2
                Module1.CadenaConexionCalrirel = Module1.CadenaConexionCalrirel2
            End If

            ' Closing the form here means the login button is never reached with a closed
            ' connection coming from this path.
            If White.State <> ConnectionState.Open And White2.State <> ConnectionState.Open Then
                MsgBox("No se ha podido conectar al servidor por internet ni por lan", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Me.Close()
            Else

            End If

        End If

    End Sub

    ''' <summary>
    ''' Looks up the worker by user name, checks the password and writes an access row. It then
    ''' shows NuevoMenu and loads every product into Module1.miArrayimagenes, which means products
    ''' load after the menu form is already visible.
    ''' </summary>
    Private Sub ButtonMof_Click(sender As Object, e As EventArgs) Handles Buttonentrar.Click


        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        ' An empty password box ends the handler before any query runs.
        If TextBoxpass.Text = Nothing Then
            Me.Cursor = Cursors.Default
            MsgBox("ESCRIBE EL NOMBRE DE USUARIO")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        Try
            ' The connection can still be closed if neither candidate opened in Load, and in that
            ' case only a message is shown.
            If (ConexionCalrirel.State = ConnectionState.Open) Then
                Const sqlTrabajador = "select [IDTrabajador] ,[Trabajador],[Nivel],[Activo],[Telefono],[Email],[Usuario],[Pass]
                    FROM Trabajadores where Usuario = @nomd"
                Dim commandTrabajador As New SqlCommand(sqlTrabajador, ConexionCalrirel)
                commandTrabajador.Parameters.Add(New SqlParameter("@nomd", Trim(TextBoxanom.Text)))
                Dim adapterTrabajador As New SqlDataAdapter(commandTrabajador)
                Dim tableTrabajador As New DataTable()
                adapterTrabajador.Fill(tableTrabajador)

                ' Rows(0) throws when no worker has that user name, and the Catch below reports
                ' that as a user not found. The values go into Module1 fields that other forms
                ' read. DataTable column lookup ignores case, so "PASS" finds [Pass].
                Module1.accpass = Convert.ToString(tableTrabajador.Rows(0).Item("PASS"))
                Module1.accniveltra = Convert.ToString(tableTrabajador.Rows(0).Item("Nivel"))
                Module1.accnomtra = Convert.ToString(tableTrabajador.Rows(0).Item("Trabajador"))
                Module1.accidtra = Convert.ToString(tableTrabajador.Rows(0).Item("IDTrabajador"))
                Module1.accactvo = Convert.ToString(tableTrabajador.Rows(0).Item("Activo"))
                Module1.acctelefono = Convert.ToString(tableTrabajador.Rows(0).Item("Telefono"))
                Module1.accusuario = Convert.ToString(tableTrabajador.Rows(0).Item("Usuario"))
                Module1.accemail = Convert.ToString(tableTrabajador.Rows(0).Item("Email"))

                ' Only the stored password is trimmed; the typed text is compared exactly and
                ' case-sensitively.
                If TextBoxpass.Text <> (Trim(Module1.accpass)) Then
                    MsgBox("CONTRASEÑA INCORRECTA", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The access row is written only after the password matches.
                Const sqlAcceso = "INSERT INTO ControlAcceso (CAIDTrabajador,CAFecha,CAVersion) 
                        VALUES (@IT,@FE,@VER)"
                Dim commandAcceso As New SqlCommand(sqlAcceso, ConexionCalrirel)
                commandAcceso.Parameters.Add(New SqlParameter("@IT", Module1.accidtra))
                commandAcceso.Parameters.Add(New SqlParameter("@FE", Date.Now))
                commandAcceso.Parameters.Add(New SqlParameter("@VER", Module1.VERSIONbt))

                Dim adapterAcceso As New SqlDataAdapter(commandAcceso)
                Dim tableAcceso As New DataTable()
                ' Fill runs the INSERT; since the INSERT returns no rows, the table stays empty.
                adapterAcceso.Fill(tableAcceso)
                ' The form is hidden, not closed, so the product loading below still runs on it.
                Me.Hide()
                NuevoMenu.Show()

            Else
                MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


        Catch ex As Exception
            ' Any failure in the lookup, comparison or insert lands here and sends focus back to
            ' the user name box.
            MessageBox.Show(ex.Message)
            MsgBox("No se puede encontrar el usuario: " & TextBoxanom.Text)
            Me.Cursor = Cursors.Default
            Me.ActiveControl = TextBoxanom
            Exit Sub
        End Try

        'TRAIGO LOS PRODUCTOS QUE HAY DISPONIBLES PARA VENDER 
        Dim commandProductos As New SqlCommand("select imagen,IDProducto,Nombre,Precio,IDCategoria,EnUso,ConCombinado from productos 
                order by nombre", ConexionCalrirel)
        Dim adapterProductos As New SqlDataAdapter(commandProductos)
        Dim tableProductos As New DataTable()
        ' The product query gets 100 seconds instead of the default timeout.
        commandProductos.CommandTimeout = 100
        Try
            adapterProductos.Fill(tableProductos)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los productos disponibles" & vbLf & ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try


        ' This count tells readers how many leading rows of miArrayimagenes are valid. For
        ' example, 40 products fill indexes 0 to 39, so the array must already hold at least that
        ' many rows.
        Module1.cuantasImagenes = tableProductos.Rows.Count

        ' Column layout per product: 0 ID, 1 image, 2 name, 3 price, 4 category, 5 in-use flag, 6
        ' combined flag.
        For n = 0 To tableProductos.Rows.Count - 1

            Module1.miArrayimagenes(n, 0) = tableProductos.Rows(n).Item("IDProducto")
            Module1.miArrayimagenes(n, 1) = tableProductos.Rows(n).Item("Imagen")
            Module1.miArrayimagenes(n, 2) = tableProductos.Rows(n).Item("Nombre")
            Module1.miArrayimagenes(n, 3) = tableProductos.Rows(n).Item("Precio")
            Module1.miArrayimagenes(n, 4) = tableProductos.Rows(n).Item("IDCategoria")
            Module1.miArrayimagenes(n, 5) = tableProductos.Rows(n).Item("EnUso")
            Module1.miArrayimagenes(n, 6) = tableProductos.Rows(n).Item("ConCombinado")
        Next n

        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Enter moves focus to the password box only when a user name has been typed; otherwise the
    ''' key passes through.
    ''' </summary>
    Private Sub TextBoxanom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxanom.KeyPress

        If TextBoxanom.Text = Nothing Then
        Else
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True
                Me.ActiveControl = TextBoxpass
            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter only moves focus to Buttonentrar, so the user still has to press it to log in.
    ''' </summary>
    Private Sub TextBoxpass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxpass.KeyPress

        If TextBoxpass.Text = Nothing Then
        Else
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True
                Me.ActiveControl = Buttonentrar
            End If

        End If
    End Sub

    ''' <summary>
    ''' Disposes the form and ends the whole application, not just this window.
    ''' </summary>
    Private Sub Buttonsalir_Click(sender As Object, e As EventArgs) Handles Buttonsalir.Click
        Me.Dispose()
        Application.Exit()
    End Sub



End Class
