Imports System.Data.SqlClient
Imports System.Net

Public Class Acceso
    Dim ConexionCalrirel As New SqlConnection(Module1.CadenaConexionCalrirel)


    Private Sub Acceso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Labelvr.Text = Module1.VERSIONbt

        Dim HostName As String = Dns.GetHostName()
        Dim IpAddress As String
        IpAddress = System.Net.Dns.GetHostByName(HostName).AddressList(0).ToString()
        Dim White As New SqlConnection(Module1.CadenaConexionCalrirel)
        Dim White2 As New SqlConnection(Module1.CadenaConexionCalrirel2)
        Try
            White.Open()
        Catch ex As Exception
        End Try

        If White.State = ConnectionState.Open Then
            ConexionCalrirel = White
            Module1.CadenaConexionCalrirel = My.Settings.CadenaConexionCalrirel
        Else

            Try
                White2.Open()
            Catch ex As Exception
            End Try

            If White2.State = ConnectionState.Open Then
                ConexionCalrirel = White2
                Module1.CadenaConexionCalrirel = Module1.CadenaConexionCalrirel2
            End If

            If White.State <> ConnectionState.Open And White2.State <> ConnectionState.Open Then
                MsgBox("No se ha podido conectar al servidor por internet ni por lan", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Me.Close()
            Else

            End If

        End If

    End Sub

    Private Sub ButtonMof_Click(sender As Object, e As EventArgs) Handles Buttonentrar.Click


        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        If TextBoxpass.Text = Nothing Then
            Me.Cursor = Cursors.Default
            MsgBox("ESCRIBE EL NOMBRE DE USUARIO")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim tmp55 As String = TextBoxpass.Text

        Try
            If (ConexionCalrirel.State = ConnectionState.Open) Then
                Const sql67 = "select [IDTrabajador] ,[Trabajador],[Nivel],[Activo],[Telefono],[Email],[Usuario],[Pass]
                    FROM Trabajadores where Usuario = @nomd"
                Dim command68 As New SqlCommand(sql67, ConexionCalrirel)
                command68.Parameters.Add(New SqlParameter("@nomd", Trim(TextBoxanom.Text)))
                Dim adapter68 As New SqlDataAdapter(command68)
                Dim table68 As New DataTable()
                adapter68.Fill(table68)

                Module1.accpass = Convert.ToString(table68.Rows(0).Item("PASS"))
                Module1.accniveltra = Convert.ToString(table68.Rows(0).Item("Nivel"))
                Module1.accnomtra = Convert.ToString(table68.Rows(0).Item("Trabajador"))
                Module1.accidtra = Convert.ToString(table68.Rows(0).Item("IDTrabajador"))
                Module1.accactvo = Convert.ToString(table68.Rows(0).Item("Activo"))
                Module1.acctelefono = Convert.ToString(table68.Rows(0).Item("Telefono"))
                Module1.accusuario = Convert.ToString(table68.Rows(0).Item("Usuario"))
                Module1.accemail = Convert.ToString(table68.Rows(0).Item("Email"))

                If TextBoxpass.Text <> (Trim(Module1.accpass)) Then
                    MsgBox("CONTRASEÑA INCORRECTA", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Const sql68 = "INSERT INTO ControlAcceso (CAIDTrabajador,CAFecha,CAVersion) 
                        VALUES (@IT,@FE,@VER)"
                Dim command69 As New SqlCommand(sql68, ConexionCalrirel)
                command69.Parameters.Add(New SqlParameter("@IT", Module1.accidtra))
                command69.Parameters.Add(New SqlParameter("@FE", Date.Now))
                command69.Parameters.Add(New SqlParameter("@VER", Module1.VERSIONbt))

                Dim adapter69 As New SqlDataAdapter(command69)
                Dim table69 As New DataTable()
                adapter69.Fill(table69)
                Me.Hide()
                NuevoMenu.Show()

            Else
                MsgBox("No se ha podido conectar al servidor", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MsgBox("No se puede encontrar el usuario: " & TextBoxanom.Text)
            Me.Cursor = Cursors.Default
            Me.ActiveControl = TextBoxanom
            Exit Sub
        End Try

        'TRAIGO LOS PRODUCTOS QUE HAY DISPONIBLES PARA VENDER 
        Dim command55 As New SqlCommand("select imagen,IDProducto,Nombre,Precio,IDCategoria,EnUso,ConCombinado from productos 
                order by nombre", ConexionCalrirel)
        Dim adapter55 As New SqlDataAdapter(command55)
        Dim table55 As New DataTable()
        command55.CommandTimeout = 100
        Try
            adapter55.Fill(table55)
        Catch ex As Exception
            MsgBox("No se ha podido obtener los productos disponibles" & vbLf & ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try


        Module1.cuantasImagenes = table55.Rows.Count

        For n = 0 To table55.Rows.Count - 1

            Module1.miArrayimagenes(n, 0) = table55.Rows(n).Item("IDProducto")
            Module1.miArrayimagenes(n, 1) = table55.Rows(n).Item("Imagen")
            Module1.miArrayimagenes(n, 2) = table55.Rows(n).Item("Nombre")
            Module1.miArrayimagenes(n, 3) = table55.Rows(n).Item("Precio")
            Module1.miArrayimagenes(n, 4) = table55.Rows(n).Item("IDCategoria")
            Module1.miArrayimagenes(n, 5) = table55.Rows(n).Item("EnUso")
            Module1.miArrayimagenes(n, 6) = table55.Rows(n).Item("ConCombinado")
        Next n

        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub TextBoxanom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxanom.KeyPress

        If TextBoxanom.Text = Nothing Then
        Else
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True
                Me.ActiveControl = TextBoxpass
            End If

        End If

    End Sub

    Private Sub TextBoxpass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxpass.KeyPress

        If TextBoxpass.Text = Nothing Then
        Else
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True
                Me.ActiveControl = Buttonentrar
            End If

        End If
    End Sub

    Private Sub Buttonsalir_Click(sender As Object, e As EventArgs) Handles Buttonsalir.Click
        Me.Dispose()
        Application.Exit()
    End Sub



End Class
