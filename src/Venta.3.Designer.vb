Partial Class Venta
    Inherits System.Windows.Forms.Form

End Class
