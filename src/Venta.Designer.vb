<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Venta
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents Panel1 As Panel
    Friend WithEvents DataGridViewventa As DataGridView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents PictureBoxsel1 As PictureBox
    Friend WithEvents Buttonmenos As Button
    Friend WithEvents CheckBoximptk As CheckBox
    Friend WithEvents ButtonLimpGrid As Button
    Friend WithEvents CheckBoxunoportk As CheckBox
    Friend WithEvents ButtonImprimir As Button
    Friend WithEvents Buttonpend As Button
    Friend WithEvents ButtonAbircj As Button
    Friend WithEvents TextBoxtotal As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Buttonliment As Button
    Friend WithEvents ButtonFact As Button
    Friend WithEvents Buttonlimp As Button
    Friend WithEvents Buttontarjeta As Button
    Friend WithEvents Buttonefectivo As Button
    Friend WithEvents TextBoxdev As TextBox
    Friend WithEvents TextBoxent As TextBox
    Friend WithEvents Labeldev As Label
    Friend WithEvents Labelent As Label
    Friend WithEvents ButtonPanelVaso As Button
    Friend WithEvents ButtonPanelSalado As Button
    Friend WithEvents ButtonPanelCombinados As Button
    Friend WithEvents ButtonPanelDulce As Button
    Friend WithEvents ButtonPanelHelados As Button
    Friend WithEvents Buttoncafes As Button
    Friend WithEvents ButtonPanelbebidas As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents ButtonRecuperar As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents Buttonel6 As Button
    Friend WithEvents Buttonel5 As Button
    Friend WithEvents Buttonel4 As Button
    Friend WithEvents Buttonel3 As Button
    Friend WithEvents Buttonel2 As Button
    Friend WithEvents Buttonel1 As Button
    Friend WithEvents ButtonLimpTk As Button
    Friend WithEvents TextBoxtkbus As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBoxSoloPend As CheckBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Labeltra As Label
    Friend WithEvents Labelpanel As Label
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents Labelver As Label
    Friend WithEvents Imprimirsincobrartodo As Printing.PrintDocument
    Friend WithEvents imprimirCobradoUnoPorTicket As Printing.PrintDocument
    Friend WithEvents ImprimirCobradoTodo As Printing.PrintDocument
    Friend WithEvents ImprimirFactura As Printing.PrintDocument
    Friend WithEvents Abrir_cajon As Printing.PrintDocument
    Friend WithEvents Labelvevento As Label
    Friend WithEvents ButtonSalir As Button
    Friend WithEvents FlowLayouttrabajadores As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanelBEBIDAS As FlowLayoutPanel
    Friend WithEvents ButtonSalidaP As Button
    Friend WithEvents ButtonRetirada As Button
    Friend WithEvents ButtonPaneltra As Button
    Friend WithEvents PrintSalidaAlmacen As Printing.PrintDocument
    Friend WithEvents ButtonImpSalida As Button
    Friend WithEvents PrintValeVaso As Printing.PrintDocument
    Friend WithEvents Cant As DataGridViewTextBoxColumn
    Friend WithEvents Producto As DataGridViewTextBoxColumn
    Friend WithEvents Precio As DataGridViewTextBoxColumn
    Friend WithEvents Total As DataGridViewTextBoxColumn
    Friend WithEvents idproducto As DataGridViewTextBoxColumn
    Friend WithEvents Ticket As DataGridViewTextBoxColumn
    Friend WithEvents TZID As DataGridViewTextBoxColumn
    Friend WithEvents CATID As DataGridViewTextBoxColumn
    Friend WithEvents Printcomida As Printing.PrintDocument
    Friend WithEvents Printsincomida As Printing.PrintDocument
    Friend WithEvents Button1 As Button
    Friend WithEvents TextBoxEntregado As TextBox
    Friend WithEvents Buttondcoma As Button
    Friend WithEvents Buttond0 As Button
    Friend WithEvents Buttond9 As Button
    Friend WithEvents Buttond8 As Button
    Friend WithEvents Buttond7 As Button
    Friend WithEvents Buttond6 As Button
    Friend WithEvents Buttond5 As Button
    Friend WithEvents Buttond4 As Button
    Friend WithEvents Buttond3 As Button
    Friend WithEvents Buttond2 As Button
    Friend WithEvents Buttond1 As Button
    Friend WithEvents Labelestadoticket As Label
End Class
