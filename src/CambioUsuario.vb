' Lists workers as buttons and records whichever one is clicked. On load, the form queries the
' worker table and adds one button per row, showing the name and carrying the ID in its Tag.
' Clicking a button copies that name and ID into the variables trabajadorSeleccionado and
' trabajadorSeleccionadoID, which live outside this class, and closes the form.
Imports System.Data.SqlClient

Public Class CambioUsuario
    Private connectionString As String = CadenaConexionCalrirel2
    Private Sub CambioUsuario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing first stops a repeated load from stacking duplicate buttons.
        FlowLayoutTrabajador.Controls.Clear()
        ' Only active rows with Visible = 0 that are level 1 or ID 23 are returned, sorted by name
        ' so buttons appear alphabetically.
        Dim query As String = "SELECT IDTrabajador,Trabajador      
        FROM TALVATIX.dbo.Trabajadores
        where Activo = 1 and Visible = 0 and (Nivel = 1 or idtrabajador = 23)
         order by Trabajador"

        Try
            Using connection As New SqlConnection(connectionString)
                connection.Open()
                Using command As New SqlCommand(query, connection)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim Trab As New Button()
                            Trab.Text = reader("Trabajador").ToString()
                            ' The ID rides in Tag so the click handler can recover it without
                            ' another query.
                            Trab.Tag = reader("IDTrabajador")
                            Trab.Width = 250
                            Trab.Height = 100
                            Trab.BackColor = Color.LightBlue
                            ' All buttons share one handler, which tells them apart through
                            ' sender.
                            AddHandler Trab.Click, AddressOf Trab_Click
                            FlowLayoutTrabajador.Controls.Add(Trab)
                        End While
                    End Using
                End Using
                connection.Close()
            End Using
        Catch ex As Exception
            ' Buttons added before an error stay on the form.
            MessageBox.Show("Error al cargar las categorías: " & ex.Message)
        End Try
    End Sub
    Private Sub Trab_Click(sender As Object, e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)
        Dim TrabID As Integer = CInt(btn.Tag)

        ' Guardar el trabajador seleccionado en una variable global temporal
        trabajadorSeleccionado = btn.Text
        ' Both values are set before closing, so code that opened this form can read them once it
        ' closes.
        trabajadorSeleccionadoID = TrabID

        ' Cerrar el formulario actual
        Me.Close()
    End Sub
End Class
