''' <summary>
''' One line of a table's order, as the order and payment grids bind it.
''' </summary>
Public Class ProductoPedido
    Public Property IdProducto As Integer
    Public Property NombreProducto As String
    Public Property Precio As Decimal
    Public Property Cantidad As Integer
    Public Property IdCategoria As Integer
    Public Property ConCOmanda As Integer
    Public Property Cobrado As String
    Public Property TZid As Integer

    Public ReadOnly Property Total As Decimal
        Get
            Return Precio * Cantidad
        End Get
    End Property
End Class
