' A Windows Forms form that declares labels, text boxes, buttons, a check box and panels, two
' Decimal totals and two SQL Server connections; the connections are built from connection strings
' when the form is constructed, and disposing the form releases its component container before the
' base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Cierre
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Label34 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents LabelTOTAL As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBoxCambant As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Buttoncrsalir As Button
    Friend WithEvents Label32 As Label
    Friend WithEvents TextBoxinvita As TextBox
    Friend WithEvents ButtonimprimirX As Button
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBoxmotivocambio As TextBox
    Friend WithEvents CheckBoxcambio As CheckBox
    Friend WithEvents TextBoxcambio As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBoxprovendidos As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBoxtkemitidos As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBoxcmg As TextBox
    Friend WithEvents Label36 As Label

    ''' <summary>
    ''' Both totals start at 0 until code assigns them.
    ''' </summary>
    Dim TotalEfectivoCaja, TotalEfectivoCajaRetirado As Decimal

    ''' <summary>
    ''' These initializers run before the constructor body, but creating a SqlConnection does not
    ''' open it.
    ''' </summary>
    Dim ConexionBetania As New SqlClient.SqlConnection(CadenaConexionBetania)
    Dim ConexionCalrirel As New SqlClient.SqlConnection(CadenaConexionCalrirel)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, so the managed component
            ' container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
