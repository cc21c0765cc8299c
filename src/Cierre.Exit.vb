' The exit button shows NuevoMenu, then hides and disposes this form.
Partial Public Class Cierre
    Inherits System.Windows.Forms.Form

    Private Sub Buttoncrsalir_Click(sender As Object, e As EventArgs) Handles Buttoncrsalir.Click
        NuevoMenu.Show()
        Me.Hide()
        Me.Dispose()
    End Sub

End Class
