Imports System.Collections.Concurrent
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: runs test code on one UI thread (the program's default form instances belong to
''' it), answers the modal message and input boxes the program shows and records their text, reads
''' the database through the SQL Server stand-in and waits for printed tickets.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes (OK when empty) and input boxes.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly Inputs As New Queue(Of String)
    ''' <summary>Run on the UI thread when a modal form of that type shows.</summary>
    Public ReadOnly OnModal As New Dictionary(Of Type, Action(Of Form))
    Private ModalFailure As Exception

    Sub New()
        Dim t As New Thread(AddressOf Loop_)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Loop_()
        Dim timer As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
        For Each a In work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf f.GetType() Is GetType(Form) AndAlso AllControls(f).OfType(Of TextBox)().Any() Then
                ' Mono's InputBox is a plain Form with a TextBox
                Dim box = AllControls(f).OfType(Of TextBox)().First()
                box.Text = If(Inputs.Count > 0, Inputs.Dequeue(), "")
                f.DialogResult = DialogResult.OK
            ElseIf OnModal.ContainsKey(f.GetType()) AndAlso f.Modal Then
                Dim handler = OnModal(f.GetType())
                OnModal.Remove(f.GetType())
                ' Run from the dialog's own loop, not inside this tick, so message boxes that
                ' the handler raises are answered too.
                f.BeginInvoke(Sub()
                                  Try
                                      handler(f)
                                  Catch ex As Exception
                                      ModalFailure = ex
                                      f.Close()
                                  End Try
                              End Sub)
            End If
        Next
    End Sub

    Public Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>Runs the test body on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             Messages.Clear()
                             ModalFailure = Nothing
                             body()
                             If ModalFailure IsNot Nothing Then failure = ModalFailure
                         Catch ex As Exception
                             failure = ex
                         Finally
                             For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 Try
                                     f.Enabled = True
                                     f.Close()
                                     f.Dispose()
                                 Catch
                                 End Try
                             Next
                             ' The program's default form instances start anew in the next test.
                             Dim forms = Global.TalvaTix.My.MyProject.Forms
                             For Each field In forms.GetType().GetFields(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) GetType(Form).IsAssignableFrom(x.FieldType))
                                 CType(field.GetValue(forms), Form)?.Dispose()
                                 field.SetValue(forms, Nothing)
                             Next
                             OnModal.Clear()
                             Answers.Clear()
                             Inputs.Clear()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Lets the UI thread handle what is queued (paint, timers) for a while.</summary>
    Public Sub Pump(Optional ms As Integer = 300)
        Dim until = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Logs in through the login form, as the program starts.</summary>
    Public Sub LogIn(user As String)
        Dim acceso As New Acceso()
        acceso.Show()
        acceso.TextBoxanom.Text = user
        acceso.TextBoxpass.Text = "1234"
        acceso.Buttonentrar.PerformClick()
        Pump(100)
    End Sub

    ' ---------------------------------------------------------------- database
    Public Function Query(sql As String, ParamArray values As Object()) As DataTable
        Using conn As New SqlConnection(Module1.CadenaConexionCalrirel)
            Dim cmd As New SqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim table As New DataTable()
            Call New SqlDataAdapter(cmd).Fill(table)
            Return table
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray values As Object()) As Object
        Dim t = Query(sql, values)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    ' ---------------------------------------------------------------- printed tickets
    Public Const Spool = "/var/spool/cups-pdf/"

    Public Function PrintedSoFar(printer As String) As HashSet(Of String)
        Directory.CreateDirectory(Spool & printer)
        Return New HashSet(Of String)(Directory.GetFiles(Spool & printer, "*.pdf"))
    End Function

    ''' <summary>The text of the PDFs printed on that queue since "before", waiting for them.</summary>
    Public Function Printed(printer As String, before As HashSet(Of String), Optional count As Integer = 1) As String
        Dim until = Date.Now.AddSeconds(30)
        Do
            Dim files = Directory.GetFiles(Spool & printer, "*.pdf").Where(Function(f) Not before.Contains(f)).OrderBy(Function(f) File.GetLastWriteTime(f)).ToList()
            If files.Count >= count Then
                Thread.Sleep(500)
                Return String.Join(vbLf, files.Select(AddressOf PdfText))
            End If
            If Date.Now > until Then Return Nothing
            Pump(200)
        Loop
    End Function

    Private Function PdfText(pdf As String) As String
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{pdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function
End Module

''' <summary>Steps of the program's jobs, as a user takes them, shared by the tests.</summary>
Friend Module Steps
    Public Function Forms() As Global.TalvaTix.My.MyProject.MyForms
        Return Global.TalvaTix.My.MyProject.Forms
    End Function

    Public Function Click(parent As Control, caption As String) As Button
        Dim b = Ui.AllControls(parent).OfType(Of Button)().FirstOrDefault(Function(x) x.Text = caption OrElse x.Text.StartsWith(caption & vbCrLf))
        If b Is Nothing Then Throw New Exception($"No button ""{caption}"" among: " & String.Join(" | ", Ui.AllControls(parent).OfType(Of Button)().Select(Function(x) x.Text)))
        b.PerformClick()
        Ui.Pump(50)
        Return b
    End Function

    ''' <summary>Calls a form's own handler that no public control raises (grid clicks).</summary>
    Public Sub Handler(target As Object, name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, args)
        Ui.Pump(50)
    End Sub

    Public Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>A product added through Control de productos, unless it is there.</summary>
    Public Sub Product(name As String, price As String, category As Integer)
        If Ui.Scalar("select count(*) from Productos where Nombre = @p0", name) > 0 Then Return
        Dim form = Forms.NuevoProducto
        form.Show()
        form.TextBoxNombre.Text = name
        form.TextBoxprecio.Text = price
        form.ComboBoxCategoria.SelectedValue = category
        form.Buttonguardar.PerformClick()
        form.Hide()
        Assert.True(Ui.Scalar("select count(*) from Productos where Nombre = @p0", name) > 0, String.Join("; ", Ui.Messages))
    End Sub

    ''' <summary>A product ticked "U" (in use), which the counter screen lists.</summary>
    Public Sub CounterProduct(name As String, price As String)
        Product(name, price, 1)
        If CInt(Ui.Scalar("select EnUso from Productos where Nombre = @p0", name)) = 1 Then Return
        Dim form = Forms.NuevoProducto
        form.Show()
        form.CheckBoxuso.Checked = False
        form.TextBoxBuscar.Text = name
        Dim row = form.DataGridViewProductos.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("nombre").Value) = name)
        form.DataGridViewProductos.CurrentCell = row.Cells("Uso")
        Handler(form, "DataGridViewProductos_CellClick", form.DataGridViewProductos, New DataGridViewCellEventArgs(row.Cells("Uso").ColumnIndex, row.Index))
        form.Close()
    End Sub

    ''' <summary>A screen of the main menu, opened by the manager after logging in.</summary>
    Public Function FromMenu(Of T As Form)(caption As String) As T
        Ui.LogIn("gerente")
        Click(Forms.NuevoMenu, caption)
        Return Shown(Of T)()
    End Function

    ''' <summary>The counter screen.</summary>
    Public Function Counter() As Venta
        Return FromMenu(Of Venta)("Venta en barra")
    End Function

    ''' <summary>The table map with the waiter and the dining room chosen.</summary>
    Public Function TableMap() As mesasventa
        Ui.LogIn("camarero")
        Click(Forms.NuevoMenu, "Venta de productos")
        Dim map = Forms.mesasventa
        Ui.OnModal(GetType(CambioUsuario)) = Sub(f) Click(f, "Camarero")
        map.Button1.PerformClick()
        Ui.OnModal(GetType(Salones)) = Sub(f)
                                           Dim grid = CType(f, Salones).DataGridViewsalones
                                           Handler(f, "DataGridViewsalones_CellMouseClick", grid, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                                       End Sub
        map.ButtonSalones.PerformClick()
        Ui.Pump(100)
        Return map
    End Function

    ''' <summary>A daily menu type added through Nuevo Menú, unless it is there.</summary>
    Public Sub MenuType(name As String, price As String)
        If Ui.Scalar("select count(*) from TIPOMENU2 where MU2NOMBRE = @p0", name) > 0 Then Return
        Dim form = Forms.DiseñarMenus
        form.Show()
        form.TextBoxNuevoMenu.Text = name
        form.TextBoxnmprecio.Text = price
        form.CheckBoxtpmdia.Checked = True
        form.BtnAñadirMenu.PerformClick()
        form.Close()
    End Sub

    ''' <summary>A product given to a menu type as a dish of a course.</summary>
    Public Sub MenuDish(menu As String, course As String, product As String)
        Dim form = Forms.ConfigurarMenus
        form.Show()
        Click(form, course)
        For Each row As DataGridViewRow In form.dgvDPatos.Rows
            row.Cells("Selpla").Value = row.Cells("Nombre").Value = product
        Next
        For Each row As DataGridViewRow In form.dgvDMenusC.Rows
            row.Cells("Selmen").Value = row.Cells("MU2NOMBRE").Value = menu
        Next
        form.Button1.PerformClick()
        form.Close()
    End Sub

    ''' <summary>A table's order screen, opened from the map.</summary>
    Public Function OpenTable(number As Integer) As Ventas
        Dim map = TableMap()
        Click(map.PanelBotones, number.ToString())
        Return Shown(Of Ventas)()
    End Function

    ''' <summary>The order screen moved to another table number.</summary>
    Public Function OpenTableNumber(number As Integer) As Ventas
        Dim ventas = OpenTable(1)
        ventas.BtnCambioMesa.PerformClick()
        For Each digit In number.ToString()
            Click(ventas, digit.ToString())
        Next
        ventas.BtnOKCamMes.PerformClick()
        Return ventas
    End Function

    ''' <summary>A product of a category added to the order.</summary>
    Public Sub Order(ventas As Ventas, category As String, product As String)
        Click(ventas.flpCategorias, category)
        Click(ventas.flpProductos, product)
    End Sub
End Module
