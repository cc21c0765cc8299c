Imports System.Data.SqlClient
Partial Public Class Venta
    '-------------------------------------------------------------------------------------------------------------- DECLARACION DE VARIABLES GLOBALES
    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    Dim devolver As Double '' Creada para calcular la cantidad a devovler
    Dim totaltx
    ''' <summary>
    ''' Fields declared without As are Object, so this and the other untyped fields hold boxed
    ''' values.
    ''' </summary>
    Dim ultimo = 0
    Dim imptotal As Double
    Dim impbase
    Dim impiva
    Dim cobradoTexo = "Pendiente de cobro" ''Creada para volcar el texto de la viriable boleana con el estado de cobro
    Dim cuantosvasos = 0
    Dim HayComidab = 0 ''Variable que dice si hay comida en blanco para imprimir
    Dim HayComidabc = 0 ''Variable que dice si hay comida y bebida en la comanda con fondo de color
    ''' <summary>
    ''' Upper bounds are inclusive in Visual Basic, so this holds 1001 by 3 images, indices 0 to
    ''' 1000 and 0 to 2.
    ''' </summary>
    Dim laimagenruta(1000, 2) As Image ''la imagen asociada a un producto en la carga de productos

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
