''' <summary>Start, log in, main menu.</summary>
Public Class AccesoTests

    <Fact>
    Public Sub Start_without_a_server_says_so_and_closes()
        ' Both connection strings live in shared module fields, so the test keeps their values,
        ' rewrites the number 50152 to 50199 in each, and expects startup to find neither server
        ' reachable.
        Ui.Run(Sub()
                   Dim lan = Module1.CadenaConexionCalrirel, wan = Module1.CadenaConexionCalrirel2
                   Module1.CadenaConexionCalrirel = lan.Replace("50152", "50199")
                   Module1.CadenaConexionCalrirel2 = wan.Replace("50152", "50199")
                   Try
                       Dim acceso As New Acceso()
                       acceso.Show()
                       ' Lets the form's startup work run before the checks, so the connection
                       ' message has been raised by the time it is looked for.
                       Ui.Pump()
                       Assert.Contains("No se ha podido conectar al servidor por internet ni por lan", Ui.Messages)
                       ' Either outcome counts: the form may dispose itself or only hide after the
                       ' failed connection.
                       Assert.True(acceso.IsDisposed OrElse Not acceso.Visible)
                   Finally
                       ' Restoring in Finally matters because later tests read the same module
                       ' fields; an assertion failing above would otherwise leave every following
                       ' test pointed at the rewritten strings.
                       Module1.CadenaConexionCalrirel = lan
                       Module1.CadenaConexionCalrirel2 = wan
                   End Try
               End Sub)
    End Sub
End Class

Public Class LoginTests

    <Fact>
    Public Sub Manager_logs_in_to_both_panels_and_the_access_is_stored()
        Ui.Run(Sub()
                   ' Counts access records for worker id 1 before logging in; the later check
                   ' expects exactly one new row, so logging in as gerente must record one access
                   ' for id 1.
                   Dim before = CInt(Ui.Scalar("select count(*) from ControlAcceso where CAIDTrabajador = 1"))
                   Ui.LogIn("gerente")
                   Assert.Empty(Ui.Messages)
                   Dim menu = Global.TalvaTix.My.MyProject.Forms.NuevoMenu
                   Assert.True(menu.Visible)
                   Assert.True(menu.PanelGestores.Visible)
                   Assert.Equal(before + 1, CInt(Ui.Scalar("select count(*) from ControlAcceso where CAIDTrabajador = 1")))
                   ' At least two images must be counted in the module after a manager log in.
                   Assert.True(Module1.cuantasImagenes >= 2)
                   menu.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Waiter_sees_no_manager_panel()
        Ui.Run(Sub()
                   Ui.LogIn("camarero")
                   Dim menu = Global.TalvaTix.My.MyProject.Forms.NuevoMenu
                   Assert.True(menu.Visible)
                   ' Same menu form as for the manager, but the role decides whether the managers'
                   ' panel is shown.
                   Assert.False(menu.PanelGestores.Visible)
                   menu.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Wrong_password_empty_password_and_unknown_user_are_refused()
        Ui.Run(Sub()
                   Dim acceso As New Acceso()
                   acceso.Show()
                   acceso.TextBoxanom.Text = "gerente"
                   acceso.TextBoxpass.Text = "mal"
                   ' Three attempts on one open form, each reading whatever the boxes hold at that
                   ' moment: wrong password, then empty password, then an unknown user.
                   acceso.Buttonentrar.PerformClick()
                   acceso.TextBoxpass.Text = ""
                   acceso.Buttonentrar.PerformClick()
                   acceso.TextBoxanom.Text = "nadie"
                   acceso.TextBoxpass.Text = "1234"
                   acceso.Buttonentrar.PerformClick()
                   ' Only the first two messages are checked in order; the unknown user's message
                   ' is checked separately as the last one shown.
                   Assert.Equal({"CONTRASEÑA INCORRECTA", "ESCRIBE EL NOMBRE DE USUARIO"}, Ui.Messages.Take(2))
                   Assert.Equal("No se puede encontrar el usuario: nadie", Ui.Messages.Last())
                   ' A refused log in leaves the access form open.
                   Assert.True(acceso.Visible)
               End Sub)
    End Sub
End Class

Public Class MainMenuTests

    <Fact>
    Public Sub Each_caption_opens_its_screen()
        Ui.Run(Sub()
                   ' Maps each button caption on the main menu to the form type it is expected to
                   ' open; the captions must match the button text exactly.
                   Dim screens = New Dictionary(Of String, Type) From {
                       {"Venta de productos", GetType(mesasventa)}, {"Control de productos", GetType(NuevoProducto)},
                       {"Cierre diario", GetType(Cierre)}, {"Venta en barra", GetType(Venta)}, {"Venta en comedor", GetType(Ventas2)},
                       {"Trazas", GetType(Trazas)},
                       {"Cuadrante por meses", GetType(ControlVentas)}, {"Control de cierres", GetType(ControlCaja)},
                       {"Control de Tickets", GetType(TicketsMal)}, {"Control de Pagos", GetType(ControlPagos)},
                       {"Tickets sin contabilizar", GetType(elimninarPresencias)},
                       {"Configuración Platos menú", GetType(ConfigurarMenus)}, {"Nuevo Menú", GetType(DiseñarMenus)}}
                   Ui.LogIn("gerente")
                   For Each caption In screens.Keys
                       Dim menu = Global.TalvaTix.My.MyProject.Forms.NuevoMenu
                       ' The menu is shown again on every pass, since opening a screen may leave
                       ' the menu hidden.
                       menu.Show()
                       ' Searches nested controls, not only the menu's direct children, and takes
                       ' the first button whose text equals the caption; First throws if none
                       ' matches.
                       Ui.AllControls(menu).OfType(Of Button)().First(Function(b) b.Text = caption).PerformClick()
                       Ui.Pump(100)
                       ' The opened screen is found by type among open forms that are still
                       ' visible, so a hidden instance from an earlier pass never counts.
                       Dim opened = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is screens(caption) AndAlso f.Visible)
                       Assert.True(opened IsNot Nothing, caption & " did not open")
                       ' Hiding rather than closing keeps the form alive while moving it out of
                       ' the way for the next caption.
                       opened.Hide()
                   Next
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
