''' <summary>Job 21: the daily closing.</summary>
Public Class CierreTests

    Private Shared Function OpenCierre() As Cierre
        Ui.LogIn("gerente")
        Dim menu = Global.TalvaTix.My.MyProject.Forms.NuevoMenu
        Ui.AllControls(menu).OfType(Of Button)().First(Function(b) b.Text = "Cierre diario").PerformClick()
        Ui.Pump(100)
        Return Global.TalvaTix.My.MyProject.Forms.Cierre
    End Function

    <Fact>
    Public Sub X_prints_the_totals_and_stores_nothing()
        Ui.Run(Sub()
                   Dim cierres = CInt(Ui.Scalar("select count(*) from Cierre"))
                   Dim cierre = OpenCierre()
                   Dim before = Ui.PrintedSoFar("POS-80A")
                   cierre.ButtonimprimirX.PerformClick()
                   Dim ticket = Ui.Printed("POS-80A", before)
                   Assert.Contains("Cierre X", ticket)
                   Assert.Contains(cierre.TextBoxtkemitidos.Text, ticket)
                   Assert.Equal(cierres, CInt(Ui.Scalar("select count(*) from Cierre")))
                   cierre.Close()
               End Sub)
    End Sub
End Class
