' Declares form-level state for a partial Windows Forms class: a SqlConnection built from a
' connection string, plus Double and untyped fields.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Ventas2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ConexionCalrirel As New SqlConnection(CadenaConexionCalrirel)
    ''' <summary>
    ''' Declared without a type, so it is Object.
    ''' </summary>
    Dim Entregado
    Dim devolver As Double
    Dim totaltx
    ''' <summary>
    ''' The one As Object clause applies to all six names.
    ''' </summary>
    Dim elboton, elbotonCAT, LaCateg, Tickettx, Pagotx, implinea As Object
    Dim imptotal As Double
    Dim impbase
    Dim impiva


End Class
