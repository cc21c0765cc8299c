''' <summary>Jobs 4-17: table service.</summary>
Public Class TableServiceTests

    <Fact>
    Public Sub Waiter_and_dining_room_show_the_tables()
        Ui.Run(Sub()
                   Dim map = Steps.TableMap()
                   Assert.Equal("Camarero", map.Labeltrabajador.Text)
                   Dim tables = map.PanelBotones.Controls.OfType(Of Button)().Select(Function(b) b.Text).ToList()
                   Assert.Contains("1", tables)
                   Assert.Contains("5", tables)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Products_ordered_on_a_table_are_stored_and_merged()
        Ui.Run(Sub()
                   Steps.Product("Caña", "2,5", 1)
                   Dim ventas = Steps.OpenTable(3)
                   Steps.Order(ventas, "Bebidas", "Caña")
                   Steps.Order(ventas, "Bebidas", "Caña")
                   Assert.Empty(Ui.Messages)
                   Dim rows = Ui.Query("select TZCantidad, TZPrecio from Trazas2 t join Productos p on IDProducto = TZIDProducto where TZMESA = 3 and Nombre = 'Caña' and TZCobrado = 'N'")
                   Assert.Equal(1, rows.Rows.Count)
                   Assert.Equal(2, CInt(rows.Rows(0)(0)))
                   Assert.Equal(2.5D, CDec(rows.Rows(0)(1)))
                   Assert.Equal(5D, CDec(ventas.dgvPedido.Rows.Cast(Of DataGridViewRow)().Sum(Function(r) CDec(r.Cells("Total").Value))))
               End Sub)
    End Sub
End Class
