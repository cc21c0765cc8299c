Imports System.Data.SqlClient

''' <summary>
''' Values shared by every screen: the connection strings from the application settings, the
''' worker who logged in, the products loaded at login and the current selections.
''' </summary>
Module Module1
    Public CadenaConexionCalrirel As String = My.Settings.CadenaConexionCalrirel
    Public CadenaConexionCalrirel2 As String = My.Settings.CadenaConexionCalrirel2
    Public CadenaConexionBetania As String = My.Settings.CadenaConexionBetania
    Public CadenaConexionBetania2 As String = My.Settings.CadenaConexionBetania2
    Public VERSIONbt As String = GetType(Module1).Assembly.GetName().Version.ToString()

    Public accpass, accniveltra, accnomtra, accidtra, accactvo, acctelefono, accusuario, accemail As String

    ' Columns: 0 IDProducto, 1 Imagen, 2 Nombre, 3 Precio, 4 IDCategoria, 5 EnUso, 6 ConCombinado.
    Public miArrayimagenes(9999, 6) As Object
    Public cuantasImagenes As Integer

    Public mesaselect As String
    Public trabajadorSeleccionadoID As Integer
    Public trabajadorSeleccionado As String
    Public SalonSeleccionadoID As Integer
    Public SalonSeleccionado As String
    Public TrabActivo As String
    Public TicketLibreM As Integer
    Public bEvento As Integer
    Public cantcobro As Decimal

    ''' <summary>
    ''' Stores one MOVIMIENTOS row (tipo: 1 add, 2 delete, 3 quantity up, 4 quantity down, 5 charge,
    ''' 6 kitchen order). It is called from print handlers and after reported failures, so a failure
    ''' here is swallowed.
    ''' </summary>
    Public Sub AñadirMovimiento(mesa, idproducto, cantidad, trabajador, ticket, precio, tipo)
        Try
            Using conexion As New SqlConnection(CadenaConexionCalrirel)
                Dim command As New SqlCommand("INSERT INTO MOVIMIENTOS (MVFECHA,MVTIPOMOV,MVIDPRODUCTO,MVCANTIDAD,MVPRECIO,MVUSUARIO,MVMESA,MVTICKET)
                    VALUES (@FECHA,@TIPO,@PRODUCTO,@CANTIDAD,@PRECIO,@USUARIO,@MESA,@TICKET)", conexion)
                command.Parameters.AddWithValue("@FECHA", Date.Now)
                command.Parameters.AddWithValue("@TIPO", CInt(tipo))
                command.Parameters.AddWithValue("@PRODUCTO", CInt(idproducto))
                command.Parameters.AddWithValue("@CANTIDAD", Importe(cantidad))
                command.Parameters.AddWithValue("@PRECIO", Importe(precio))
                command.Parameters.AddWithValue("@USUARIO", CInt(trabajador))
                command.Parameters.AddWithValue("@MESA", CInt(mesa))
                command.Parameters.AddWithValue("@TICKET", CInt(ticket))
                conexion.Open()
                command.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Debug.WriteLine("AñadirMovimiento: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties a panel of dynamic buttons and disposes them with the fonts they were given, so
    ''' refilling a panel does not pile up window and font handles.
    ''' </summary>
    Public Sub VaciarPanel(contenedor As Control)
        Dim botones(contenedor.Controls.Count - 1) As Control
        contenedor.Controls.CopyTo(botones, 0)
        contenedor.Controls.Clear()
        For Each ctl As Control In botones
            Dim fuente As Drawing.Font = ctl.Font
            ctl.Dispose()
            If TypeOf ctl Is Button AndAlso fuente IsNot contenedor.Font AndAlso fuente IsNot Control.DefaultFont Then
                fuente.Dispose()
            End If
        Next
    End Sub

    ''' <summary>A number given as a number or as text with a decimal comma or point ("2,5", "2.5").</summary>
    Private Function Importe(valor) As Decimal
        If TypeOf valor Is String Then Return Decimal.Parse(Replace(valor, ",", "."), Globalization.CultureInfo.InvariantCulture)
        Return CDec(valor)
    End Function
End Module
