Imports System.Reflection

''' <summary>The shell: database creation, logins, language, window and tray, console, settings, printer.</summary>
Public Class Ventana
    ''' <summary>Raises a control's event as the user's mouse would (OnClick, OnMouseDown...).</summary>
    Private Shared Sub Lanzar(ByVal control As Object, ByVal evento As String, ByVal e As EventArgs)
        ' Reflection finds the non-public On… method by name and calls it with e, which raises the
        ' control's event handlers with no real input. A wrong name makes GetMethod return
        ' Nothing, and the Invoke call then throws.
        control.GetType().GetMethod(evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Private Shared Function Descifrar(ByVal archivo As String) As String
        ' Only the first line of the settings file is decrypted; any further lines are ignored.
        Return New encriptador().DesEncriptarCadena(IO.File.ReadAllLines("c:\infodcpr2\configuracion\" & archivo)(0))
    End Function

    ''' <summary>Opens the settings window by TSB16, does what the user does there and closes it (Button1). Runs in EnUI.</summary>
    Private Shared Sub EnAjustes(ByVal accion As Action)
        ' An exception from accion is held until Button1 has closed the window and is rethrown
        ' afterwards. A failing assert therefore still leaves the settings window closed.
        Dim fallo As Exception = Nothing
        Responder("configuracion", Sub(f)
                                          Try
                                              accion()
                                          Catch ex As Exception
                                              fallo = ex
                                          End Try
                                          Forms.configuracion.Button1.PerformClick()
                                      End Sub, Sub() Forms.Form1.ToolStripButton16.PerformClick())
        If fallo IsNot Nothing Then Throw fallo
    End Sub

    ''' <summary>Answers the next message boxes with Yes (AcceptButton) or No (CancelButton); Nothing restores closing.</summary>
    Private Shared Sub ResponderSiNo(ByVal si As Boolean?)
        ' Nothing closes the box without pressing a button. True clicks AcceptButton and False
        ' clicks CancelButton. The answer stays registered, so callers set Nothing again in
        ' Finally.
        Respuestas("MessageBox") = Sub(f)
                                       If si Is Nothing Then f.Close() Else CType(If(si, f.AcceptButton, f.CancelButton), Button).PerformClick()
                                   End Sub
    End Sub

    <Fact>
    Sub J2_crear_bd_en_modo_web_guarda_sus_ajustes_y_sobre_una_bd_existente_avisa_y_sigue_abierta()
        Dim sigue_abierta As Boolean
        ' DCPR2_web is dropped first so the creation starts from nothing. It is dropped again in
        ' Finally so a later run never meets it.
        Valor("DROP DATABASE IF EXISTS DCPR2_web")
        Try
            EnUI(Sub()
                     ' CrearBDWeb fills in the window for web mode with a database name and an FTP
                     ' user and password. DBCon must then point at the new database.
                     Responder("CrearBD", Sub(f) CrearBDWeb("DCPR2_web", "huellas", "clave"), Sub() Forms.Form1.ToolStripButton19.PerformClick())
                     Assert.Equal("DCPR2_web", Forms.Form1.DBCon.Database)
                 End Sub)
            ' A freshly built database has 1.12 in CONFIGURACION row 4, the same row that holds
            ' 1.215 in DCPR2.
            Assert.Equal("1.12", Valor("SELECT valor FROM DCPR2_web.CONFIGURACION WHERE id = 4"))
            ' Each setting is checked in its own encrypted file: sisW.dp "1" for web mode, then
            ' the database user and name, then the FTP path, user and password.
            Assert.Equal("1", Descifrar("sisW.dp"))
            Assert.Equal("root", Descifrar("usu_bd.dp"))
            Assert.Equal("DCPR2_web", Descifrar("nom_bd.dp"))
            Assert.Equal("ftp://localhost/", Descifrar("rut_ftp.dp"))
            Assert.Equal("huellas", Descifrar("usu_ftp.dp"))
            Assert.Equal("clave", Descifrar("pass_ftp.dp"))
        Finally
            ' Back to the local DCPR2, which exists: the script fails, the window says so and stays open.
            EnUI(Sub()
                     Responder("CrearBD", Sub(f)
                                                 ' With CheckBox2 off the window builds the local
                                                 ' database, and sisW.dp reads "0" afterwards.
                                                 Forms.CrearBD.CheckBox2.Checked = False
                                                 Forms.CrearBD.Button1.PerformClick()
                                                 ' Visibility is read before Close, because after
                                                 ' Close it would be False whatever had happened.
                                                 sigue_abierta = f.Visible
                                                 f.Close()
                                             End Sub, Sub() Forms.Form1.ToolStripButton19.PerformClick())
                     Assert.Equal("DCPR2", Forms.Form1.DBCon.Database)
                 End Sub)
            Valor("DROP DATABASE IF EXISTS DCPR2_web")
        End Try
        Assert.True(sigue_abierta)
        ' The last message shown must be the server's error that the database already exists.
        Assert.Contains("already exists", Mensajes.Last())
        Assert.Equal("0", Descifrar("sisW.dp"))
    End Sub

    <Fact>
    Sub J3_codigos_bloqueo_y_entrada_de_usuario_y_de_administrador()
        EnUI(Sub()
                 EnAjustes(Sub()
                               ' CheckBox1 with Button2 brings up the code-entry group. iden.dp
                               ' reads "1" below and "0" once the box is unticked at the end.
                               Forms.configuracion.CheckBox1.Checked = True
                               Forms.configuracion.Button2.PerformClick()
                           End Sub)
                 With Forms.Form1
                     Assert.True(.Enabled)
                     If .GroupBox4.Visible Then .Button5.PerformClick() ' someone is logged in: lock first
                     Assert.True(.GroupBox3.Visible)
                     ' The admin codes do not match at first, so Button4 must refuse them with a
                     ' message. The group is hidden only once the two fields agree.
                     .pwa1.Text = "adm-j3"
                     .pwa2.Text = "otro"
                     .pwy1.Text = "usu-j3"
                     .pwu2.Text = "usu-j3"
                     .Button4.PerformClick()
                     Assert.Equal("Los passwords no coinciden", Mensajes.Last())
                     .pwa2.Text = "adm-j3"
                     .Button4.PerformClick()
                     Assert.False(.GroupBox3.Visible)

                     ' Rb2 selects user login. A user session enables the toolbar but not TSB16,
                     ' the button that opens settings.
                     .Rb2.Checked = True
                     .pass_usu_Ad.Text = "usu-j3"
                     .Button3.PerformClick()
                     Assert.Equal("Sistema de Usuario", .est_Sis.Text)
                     Assert.True(.ToolStrip1.Enabled)
                     Assert.False(.ToolStripButton16.Enabled)

                     ' Button5 locks the program and disables the whole toolbar.
                     .Button5.PerformClick()
                     Assert.Equal("Sistema Bloqueado", .est_Sis.Text)
                     Assert.False(.ToolStrip1.Enabled)
                     ' Rb1 selects admin login, so the user's code must be refused and the toolbar
                     ' must stay disabled.
                     .Rb1.Checked = True
                     .pass_usu_Ad.Text = "usu-j3"
                     .Button3.PerformClick()
                     Assert.Equal("Codigo de Adminstrador erroneo", Mensajes.Last())
                     Assert.False(.ToolStrip1.Enabled)
                     .pass_usu_Ad.Text = "adm-j3"
                     .Button3.PerformClick()
                     Assert.Equal("Sistema de Administrador", .est_Sis.Text)
                     Assert.True(.ToolStripButton16.Enabled)
                 End With
             End Sub)
        ' CONFIGURACION row 7 holds the admin code and row 9 the user code, both as typed.
        Assert.Equal("adm-j3", Valor("SELECT valor FROM CONFIGURACION WHERE id = 7"))
        Assert.Equal("usu-j3", Valor("SELECT valor FROM CONFIGURACION WHERE id = 9"))
        ' The automatic close of incidents has an entry of its own: ticking it keeps the admin code.
        EnUI(Sub() EnAjustes(Sub() Forms.configuracion.CheckBox8.Checked = True))
        ' Row 7 is read again to show that ticking CheckBox8 wrote only row 8.
        Assert.Equal("adm-j3", Valor("SELECT valor FROM CONFIGURACION WHERE id = 7"))
        Assert.Equal("1", Valor("SELECT valor FROM CONFIGURACION WHERE id = 8"))
        EnUI(Sub() EnAjustes(Sub() Forms.configuracion.CheckBox8.Checked = False))
        ' The codes are also kept in the encrypted files coda.dp and codu.dp.
        Assert.Equal("adm-j3", Descifrar("coda.dp"))
        Assert.Equal("usu-j3", Descifrar("codu.dp"))
        Assert.Equal("1", Descifrar("iden.dp"))
        EnUI(Sub() EnAjustes(Sub() Forms.configuracion.CheckBox1.Checked = False))
        Assert.Equal("0", Descifrar("iden.dp"))
    End Sub

    <Fact>
    Sub J3b_un_codigo_mas_corto_que_el_anterior_queda_entero_en_su_fichero()
        EnUI(Sub()
                 For Each codigo In {"codigo-largo-j3b", "j3b"}
                     ' Button2 in settings reopens the code-entry group for each round.
                     EnAjustes(Sub() Forms.configuracion.Button2.PerformClick())
                     With Forms.Form1
                         ' The a and u prefixes keep the admin and user codes different from each
                         ' other.
                         .pwa1.Text = "a" & codigo
                         .pwa2.Text = "a" & codigo
                         .pwy1.Text = "u" & codigo
                         .pwu2.Text = "u" & codigo
                         .Button4.PerformClick()
                         Assert.False(.GroupBox3.Visible)
                     End With
                 Next
             End Sub)
        Assert.Equal("aj3b", Descifrar("coda.dp"))
        Assert.Equal("uj3b", Descifrar("codu.dp"))
    End Sub
    <Fact>
    Sub J4_cada_bandera_y_la_configuracion_cambian_el_idioma_de_todas_las_ventanas_y_lo_guardan()
        ' Each flag writes its language number to idiomadcpr.dp and retitles both the main window
        ' and CrearBD. The settings radio buttons do the same. Finally returns to Spanish, "0".
        Dim fichero = "c:\infoDCPR2\idiomadcpr.dp"
        Try
            EnUI(Sub()
                     For Each caso In {Tuple.Create("PictureBox3", "1", "Printer", "Build Database"),
                                       Tuple.Create("PictureBox4", "2", "Drucker Teile", "Datenbank erstellen"),
                                       Tuple.Create("PictureBox5", "3", "Impressora de parts", "Crea base de dades"),
                                       Tuple.Create("PictureBox2", "0", "Impresora de partes", "Crear Base de Datos")}
                         ' Find with True also searches nested containers, and (0) takes the first
                         ' match. The click is raised through Lanzar because a PictureBox has no
                         ' PerformClick.
                         Lanzar(Forms.Form1.Controls.Find(caso.Item1, True)(0), "OnClick", EventArgs.Empty)
                         Assert.Equal(caso.Item2, IO.File.ReadAllText(fichero))
                         Assert.Equal(caso.Item3, Forms.Form1.ToolStripButton18.Text)
                         ' CrearBD's title is checked too, to show the language change reaches a
                         ' window other than the main one.
                         Assert.Equal(caso.Item4, Forms.CrearBD.Text)
                     Next
                     ' RadioButton2 with Button7 selects language "1", whose texts are the English
                     ' ones.
                     EnAjustes(Sub()
                                   Forms.configuracion.RadioButton2.Checked = True
                                   Forms.configuracion.Button7.PerformClick()
                               End Sub)
                     Assert.Equal("Printer", Forms.Form1.ToolStripButton18.Text)
                 End Sub)
            Assert.Equal("1", IO.File.ReadAllText(fichero))
        Finally
            EnUI(Sub()
                     EnAjustes(Sub()
                                   Forms.configuracion.RadioButton1.Checked = True
                                   Forms.configuracion.Button7.PerformClick()
                               End Sub)
                     Assert.Equal("Impresora de partes", Forms.Form1.ToolStripButton18.Text)
                 End Sub)
        End Try
        ' The file is read after the settings window has closed and must hold "0" again.
        Assert.Equal("0", IO.File.ReadAllText(fichero))
    End Sub

    <Fact>
    Sub J5_ocultar_a_la_bandeja_restaurar_y_arrancar_minimizado()
        EnUI(Sub()
                 With Forms.Form1
                     ' The tray icon must carry the form's own context menu, so the items clicked
                     ' below are the icon's items.
                     Assert.Same(.ContextMenuStrip1, .NotifyIcon1.ContextMenuStrip)
                     Lanzar(.Label5, "OnClick", EventArgs.Empty)
                     Assert.False(.Visible)
                     .RestaurarVELTEVIKRetailToolStripMenuItem.PerformClick()
                     Assert.True(.Visible)
                     ' A second click on the same item hides the window again, so the item
                     ' toggles.
                     .RestaurarVELTEVIKRetailToolStripMenuItem.PerformClick()
                     Assert.False(.Visible)
                     Lanzar(.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                     Assert.True(.Visible)
                     EnAjustes(Sub() Forms.configuracion.CheckBox15.Checked = True)
                     .Timer7.Enabled = True
                 End With
             End Sub)
        ' The sleep happens outside EnUI so that Timer7 can tick on the UI thread.
        Threading.Thread.Sleep(1500)
        Try
            EnUI(Sub()
                     Assert.False(Forms.Form1.Visible)
                     Assert.False(Forms.Form1.Timer7.Enabled)
                     Assert.Equal("1", RalroTor.My.MySettings.Default.arrancar_minimizado)
                 End Sub)
        Finally
            EnUI(Sub()
                     ' Finally shows the window again and unticks the option, so the setting
                     ' returns to "0" even if the checks failed.
                     Lanzar(Forms.Form1.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                     EnAjustes(Sub() Forms.configuracion.CheckBox15.Checked = False)
                     Assert.Equal("0", RalroTor.My.MySettings.Default.arrancar_minimizado)
                 End Sub)
        End Try
    End Sub

    <Fact>
    Sub J5b_arrastrar_la_barra_vaciar_el_registro_y_salir_respondiendo_no()
        EnUI(Sub()
                 With Forms.Form1
                     Dim inicio = .Location
                     ' The drag on PictureBox15 goes down at (10,5) and moves to (14,7), so the
                     ' form must move by the difference: 4 right and 2 down.
                     Lanzar(.PictureBox15, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                     Lanzar(.PictureBox15, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 14, 7, 0))
                     Assert.Equal(New Drawing.Point(inicio.X + 4, inicio.Y + 2), .Location)
                     Lanzar(.PictureBox15, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 14, 7, 0))
                     ' After the mouse is released, a move with no button pressed must not move
                     ' the form.
                     Lanzar(.PictureBox15, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 40, 40, 0))
                     Assert.Equal(New Drawing.Point(inicio.X + 4, inicio.Y + 2), .Location)
                     ' The window is moved back to its starting place for later tests.
                     .Location = inicio

                     .ListBox1.Items.Add("J5b")
                     ' A double click on the log list must empty it.
                     Lanzar(.ListBox1, "OnDoubleClick", EventArgs.Empty)
                     Assert.Equal(0, .ListBox1.Items.Count)

                     ' The exit question is answered No. Finally sets Nothing again so later
                     ' message boxes are closed rather than answered.
                     ResponderSiNo(False)
                     Try
                         Lanzar(.Label4, "OnClick", EventArgs.Empty)
                     Finally
                         ResponderSiNo(Nothing)
                     End Try
                     Assert.Equal("¿Esta seguro de que desea salir?", Mensajes.Last())
                     ' After No, the form must still be shown and not disposed.
                     Assert.True(.Visible AndAlso Not .IsDisposed)
                 End With
             End Sub)
    End Sub

    <Fact>
    Sub J5c_el_menu_de_la_bandeja_marca_fichaje_y_abre_las_incidencias()
        Dim id = AltaEmpleado("Bandeja", "5501", "bandeja-indice")
        Dim incidencias As Integer
        PonerDedo("bandeja-indice")
        EnUI(Sub()
                 Forms.Form1.MarcarFichajeToolStripMenuItem.PerformClick()
                 Responder("listinci", Sub(f)
                                              incidencias = Forms.listinci.linci.Items.Count
                                              Forms.listinci.Button2.PerformClick()
                                          End Sub, Sub() Forms.Form1.MarcarIncidenciaToolStripMenuItem.PerformClick())
             End Sub)
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM fichajes WHERE codusuario = @p0", id))
        Assert.True(incidencias >= 9)
    End Sub

    <Fact>
    Sub J6_la_consola_rechaza_un_codigo_erroneo_y_atiende_sus_comandos()
        Dim salida = ""
        EnUI(Sub()
                 ' The plain Form answer types the wrong console code "mal". The console answer
                 ' runs three commands and keeps the output text.
                 Respuestas("Form") = Sub(f)
                                          f.Controls.OfType(Of TextBox)().First().Text = "mal"
                                          CType(f.AcceptButton, Button).PerformClick()
                                      End Sub
                 Respuestas("consola") = Sub(f)
                                             With Forms.consola
                                                 ' The three commands are: one that prints the
                                                 ' database password, the help list, and an unknown
                                                 ' one that must produce the unknown-command reply.
                                                 For Each orden In {"password mysql", "ayuda", "borrar todo"}
                                                     .comando.Text = orden
                                                     .Button1.PerformClick()
                                                 Next
                                                 salida = .TextBox2.Text
                                                 .Button2.PerformClick()
                                             End With
                                         End Sub
                 Try
                     Forms.Form1.ToolStripSplitButton1.PerformButtonClick()
                     ' After the wrong code the console must not open, so salida is still empty.
                     Assert.Equal("Codigo de Acceso a Consola Erroneo", Mensajes.Last())
                     Assert.Equal("", salida)
                     ' The maker gives the right code; the window it opens is opened here as it does.
                     Forms.consola.ShowDialog()
                 Finally
                     ' Both answers are removed so no later window is filled by them.
                     Respuestas.Remove("Form")
                     Respuestas.Remove("consola")
                 End Try
             End Sub)
        Assert.Contains("El password de mysql es: x", salida)
        Assert.Contains("eliminar base de datos = Elimina la base de datos y huellas", salida)
        Assert.Contains("Comando desconocido", salida)
    End Sub

    <Fact>
    Sub J25_configuracion_guarda_empresa_precios_y_no_enviar_nada()
        Dim enviar As String = ""
        EnUI(Sub()
                 EnAjustes(Sub()
                               With Forms.configuracion
                                   ' Sending on: the company data also goes to the maker's server (its stand-in).
                                   .CheckBox5.Checked = False
                                   ' noenviarnada is read right after CheckBox5 is unticked, so it
                                   ' must be "0" then, and "1" once the box is ticked again at the
                                   ' end.
                                   enviar = RalroTor.My.MySettings.Default.noenviarnada
                                   .nempresa.Text = "Talleres J25"
                                   .nif.Text = "B25252525"
                                   .direccion.Text = "Calle Mayor 25"
                                   .ciudad.Text = "Soria"
                                   .telefono.Text = "975000025"
                                   ' With the email empty, Button6 must refuse with a fill-in
                                   ' message. Once the address is given, it saves.
                                   .email.Text = ""
                                   .Button6.PerformClick()
                                   .email.Text = "j25@example.com"
                                   .Button6.PerformClick()
                                   ' Button10 stores the two prices in CONFIGURACION rows 5 and 6.
                                   .phn.Text = "12.5"
                                   .phe.Text = "18"
                                   .Button10.PerformClick()
                                   .CheckBox5.Checked = True
                               End With
                           End Sub)
             End Sub)
        ' The last three messages, in order, must be the refusal, the company save and the prices
        ' memorised.
        Assert.Equal({"Por favor rellene todos los datos", "Guardado", "Memorizado"}, Mensajes.Skip(Mensajes.Count - 3))
        Assert.Equal("Talleres J25", Valor("SELECT empresa FROM empresa WHERE id = 1"))
        Assert.Equal("j25@example.com", Valor("SELECT EMAIL FROM empresa WHERE id = 1"))
        Assert.Equal("Soria", Valor("SELECT ciudad FROM empresa WHERE id = 1"))
        Assert.Equal("12.5", Valor("SELECT valor FROM CONFIGURACION WHERE id = 5"))
        Assert.Equal("18", Valor("SELECT valor FROM CONFIGURACION WHERE id = 6"))
        Assert.Equal("0", enviar)
        Assert.Equal("1", RalroTor.My.MySettings.Default.noenviarnada)
    End Sub

    <Fact>
    Sub J25b_configuracion_guarda_bienvenida_ordenes_ruta_de_huellas_y_recarga()
        Dim ajustes = RalroTor.My.MySettings.Default
        ' Eight settings are saved here. The toggled ones are checked as flipped against these
        ' values, and all of them are restored in Finally.
        Dim antes = {ajustes.mostrar_bienv, ajustes.temp, ajustes.tiempo_bienv, ajustes.comando_entrada, ajustes.comando_salida, ajustes.ruta_bd_h, ajustes.recarga_huellas, ajustes.reconstruir_huellas}
        Try
            EnUI(Sub()
                     EnAjustes(Sub()
                                   With Forms.configuracion
                                       .CheckBox4.Checked = Not .CheckBox4.Checked
                                       .CheckBox3.Checked = Not .CheckBox3.Checked
                                       .tiempo.Text = "7"
                                       .Button5.PerformClick()
                                       .comando_Entrada.Text = "echo entra"
                                       .Button13.PerformClick()
                                       .comando_Salida.Text = "echo sale"
                                       .Button14.PerformClick()
                                       .ruta_bd_h.Text = IO.Path.Combine(Carpeta, "huellas-j25")
                                       .Button3.PerformClick()
                                       ' CheckBox63 flips reconstruir_huellas (antes(7)).
                                       ' CheckBox7 turns on reloading every t_rec_huellas seconds,
                                       ' so 45 must give a 45000 ms timer.
                                       .CheckBox63.Checked = Not .CheckBox63.Checked
                                       .t_rec_huellas.Text = "45"
                                       .CheckBox7.Checked = True
                                   End With
                               End Sub)
                     Assert.Equal(45000, Forms.Form1.Timer_Reconexion_huellas.Interval)
                     Assert.True(Forms.Form1.Timer_Reconexion_huellas.Enabled)
                 End Sub)
            ' A flipped value means "1" becomes "0" and any other value becomes "1".
            Assert.Equal(If(antes(0) = "1", "0", "1"), ajustes.mostrar_bienv)
            Assert.Equal(If(antes(1) = "1", "0", "1"), ajustes.temp)
            Assert.Equal("7", ajustes.tiempo_bienv)
            Assert.Equal("echo entra", ajustes.comando_entrada)
            Assert.Equal("echo sale", ajustes.comando_salida)
            ' The fingerprint path is kept in the encrypted rut_hue.dp, not in the settings.
            Assert.Equal(IO.Path.Combine(Carpeta, "huellas-j25"), Descifrar("rut_hue.dp"))
            Assert.Equal(If(antes(7) = "1", "0", "1"), ajustes.reconstruir_huellas)
            Assert.Equal("1", ajustes.recarga_huellas)
        Finally
            EnUI(Sub()
                     EnAjustes(Sub()
                                   With Forms.configuracion
                                       .CheckBox4.Checked = antes(0) = "1"
                                       .CheckBox3.Checked = antes(1) = "1"
                                       .tiempo.Text = antes(2)
                                       .Button5.PerformClick()
                                       .comando_Entrada.Text = antes(3)
                                       .Button13.PerformClick()
                                       .comando_Salida.Text = antes(4)
                                       .Button14.PerformClick()
                                       .ruta_bd_h.Text = antes(5)
                                       .Button3.PerformClick()
                                       ' CheckBox7 is restored from recarga_huellas, which is
                                       ' antes(6).
                                       .CheckBox7.Checked = antes(6) = "1"
                                       .CheckBox63.Checked = antes(7) = "1"
                                   End With
                               End Sub)
                 End Sub)
        End Try
    End Sub

    <Fact>
    Sub J25c_vaciar_fichajes_pide_confirmacion_y_solo_con_si_los_borra()
        Valor("DROP TABLE IF EXISTS fichajes_j25")
        ' Every clocking is copied to fichajes_j25 first and put back in Finally, because the Yes
        ' answer below empties the whole table.
        Valor("CREATE TABLE fichajes_j25 AS SELECT * FROM fichajes")
        ' One row is added so the count checked after No is above zero, which means any deletion
        ' would show.
        Valor("INSERT INTO fichajes(codusuario, usuario, fecha, hora, ES) VALUES('9925', 'J25c', CURDATE(), '10:00', 'E')")
        Dim antes As Long = Valor("SELECT COUNT(*) FROM fichajes")
        Try
            EnUI(Sub()
                     EnAjustes(Sub()
                                   Try
                                       ResponderSiNo(False)
                                       Forms.configuracion.Button19.PerformClick()
                                       Assert.Equal(antes, Valor("SELECT COUNT(*) FROM fichajes"))
                                       ResponderSiNo(True)
                                       Forms.configuracion.Button19.PerformClick()
                                   Finally
                                       ResponderSiNo(Nothing)
                                   End Try
                               End Sub)
                 End Sub)
            Assert.Equal(0L, Valor("SELECT COUNT(*) FROM fichajes"))
            ' The confirmation is the second-to-last message because one more message follows the
            ' deletion.
            Assert.Equal("¿Esta seguro de que desea eliminar todos los fichajes?", Mensajes(Mensajes.Count - 2))
        Finally
            Valor("DELETE FROM fichajes")
            Valor("INSERT INTO fichajes SELECT * FROM fichajes_j25")
            Valor("DROP TABLE fichajes_j25")
        End Try
    End Sub

    <Fact>
    Sub J25d_arrancar_con_windows_anota_y_quita_el_programa_en_el_registro()
        Dim valor As Object = Nothing
        EnUI(Sub()
                 EnAjustes(Sub()
                               Forms.configuracion.Button8.PerformClick()
                               ' The Run value named after the product is read between adding and
                               ' removing it, and must equal the executable's path.
                               valor = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").GetValue(System.Windows.Forms.Application.ProductName)
                               Forms.configuracion.Button9.PerformClick()
                               ' Button9 is pressed twice. The second removal finds no value and
                               ' must report that the program did not start with Windows.
                               Forms.configuracion.Button9.PerformClick()
                           End Sub)
             End Sub)
        Assert.Equal(System.Windows.Forms.Application.ExecutablePath, valor)
        Assert.Equal({"Ok .. clave añadida", "Ok .. clave eliminada", "No se eliminó , por que el programa no iniciaba con windows"}, Mensajes.Skip(Mensajes.Count - 3))
    End Sub

    <Fact>
    Sub J26_la_impresora_de_partes_se_elige_en_el_dialogo_y_solo_se_guarda_al_aceptar()
        Dim ajustes = RalroTor.My.MySettings.Default
        Dim elegida = "?"
        ' Clicks the first button in the dialog whose text matches exactly, such as "Cancel" or
        ' "OK".
        Dim pulsar = Sub(f As Form, boton As String) f.Controls.OfType(Of Button)().First(Function(b) b.Text = boton).PerformClick()
        EnUI(Sub()
                 ' A printer is preset so the test can see that the cancelled dialog changes
                 ' nothing.
                 ajustes.impresora_facturas = "anterior-j26" ' a printer chosen before
                 Forms.Form1.impre.Text = "anterior-j26"
                 Responder("DialogForm", Sub(f) pulsar(f, "Cancel"), Sub() Forms.Form1.ToolStripButton18.PerformClick())
                 Assert.Equal("anterior-j26", Forms.Form1.impre.Text)
                 Assert.Equal("anterior-j26", ajustes.impresora_facturas)
                 Responder("DialogForm", Sub(f)
                                               ' The printer list sits one level down, so
                                               ' SelectMany searches each child's controls.
                                               Dim lista = f.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of ComboBox)()).First()
                                               ' The last printer in the list is picked. With an
                                               ' empty list nothing is selected, and elegida takes
                                               ' whatever text the box holds.
                                               If lista.Items.Count > 0 Then lista.SelectedIndex = lista.Items.Count - 1
                                               elegida = lista.Text
                                               pulsar(f, "OK")
                                           End Sub, Sub() Forms.Form1.ToolStripButton18.PerformClick())
                 Assert.Equal(elegida, Forms.Form1.impre.Text)
             End Sub)
        ' This check runs after EnUI returns: OK must both show the choice and store it.
        Assert.Equal(elegida, ajustes.impresora_facturas)
    End Sub
End Class
