Partial Class Ventas2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Dim ConexionBetania As New SqlClient.SqlConnection(CadenaConexionBetania)
    Dim ultimo = 0
    Dim cobradoTexo = "Pendiente de cobro"

    Dim cuantosvasos = 0
    Dim HayComidab = 0
    Dim HayComidabc = 0
    Dim laimagenruta(1000, 2) As Image
End Class
