''' <summary>Jobs 1-3: start, log in, main menu.</summary>
Public Class AccesoTests

    <Fact>
    Public Sub Start_without_a_server_says_so_and_closes()
        Ui.Run(Sub()
                   Dim lan = Module1.CadenaConexionCalrirel, wan = Module1.CadenaConexionCalrirel2
                   Module1.CadenaConexionCalrirel = lan.Replace("50152", "50199")
                   Module1.CadenaConexionCalrirel2 = wan.Replace("50152", "50199")
                   Try
                       Dim acceso As New Acceso()
                       acceso.Show()
                       Ui.Pump()
                       Assert.Contains("No se ha podido conectar al servidor por internet ni por lan", Ui.Messages)
                       Assert.True(acceso.IsDisposed OrElse Not acceso.Visible)
                   Finally
                       Module1.CadenaConexionCalrirel = lan
                       Module1.CadenaConexionCalrirel2 = wan
                   End Try
               End Sub)
    End Sub
End Class
