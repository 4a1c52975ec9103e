''' <summary>Licence window, the maker's server (stand-ins from tests/run.sh), help, backup and web mode.</summary>
Public Class Servicios
    ''' <summary>
    ''' The file is read back whole by J32b and J33f. Those tests check only that a subject or a
    ''' body text appears in it, so earlier messages left in the same file do not affect them.
    ''' </summary>
    Private Const Correos As String = "/tmp/ralrotor-correos.txt"
    Private Const CarpetaFtp As String = "/srv/ftp_ralrotor"
    ''' <summary>
    ''' Tests change fields such as noenviarnada, puerto_correo or password and put the old values
    ''' back in Finally blocks. Every assignment to this instance in this class is made inside EnUI.
    ''' </summary>
    Private Shared ReadOnly Ajustes As RalroTor.My.MySettings = RalroTor.My.MySettings.Default

    ''' <summary>Runs accion talking to the maker's server: noenviarnada "0" and the connection Form1_Load opens.</summary>
    Private Shared Sub ConServidor(ByVal accion As Action)
        ' The result of EXISTE_licencia is thrown away, so accion runs against the server even
        ' when no licence exists. J33b depends on this: it asserts False for the same call.
        EnUI(Sub()
                 Ajustes.noenviarnada = "0"
                 Forms.Form1.EXISTE_licencia(Ajustes.maquina, Ajustes.n_serie, Ajustes.email, Ajustes.empresa)
             End Sub)
        ' Finally puts noenviarnada back to "1" even when accion throws a failed assertion.
        ' Without it, one failing test would leave sending on for the tests after it.
        Try
            accion()
        Finally
            EnUI(Sub() Ajustes.noenviarnada = "1")
        End Try
    End Sub

    ''' <summary>Answers the next InputBox (a plain Form under Mono) with texto.</summary>
    Private Shared Sub Teclear(ByVal texto As String)
        ' Assigning by key replaces any earlier answer for "Form". The entry is not removed here,
        ' so callers remove "Form" themselves when they are done, as J33 does after its second
        ' prompt.
        Respuestas("Form") = Sub(f)
                                 f.Controls.OfType(Of TextBox)().First().Text = texto
                                 CType(f.AcceptButton, Button).PerformClick()
                             End Sub
    End Sub

    ''' <summary>
    ''' The values are copied out inside the Responder handler because the registration window is
    ''' closed before control returns. The asserts then run outside EnUI on the copies.
    ''' </summary>
    <Fact>
    Sub J32_el_registro_muestra_el_numero_de_maquina_y_la_instalacion_sigue_sin_registrar()
        ' Each value starts as the opposite of what is expected (empty, True, True). If the answer
        ' handler never runs, the asserts fail instead of passing by default.
        Dim maquina = "", serieVisible = True, continuar = True
        EnUI(Sub()
                 Responder("registro", Sub(f)
                                              maquina = Forms.registro.nmaquina.Text
                                              serieVisible = Forms.registro.Label9.Visible
                                              continuar = Forms.registro.Button3.Enabled
                                              f.Close()
                                          End Sub, Sub() Forms.Form1.ToolStripButton26.PerformClick())
             End Sub)
        ' The pattern means eight groups of four digits joined by hyphens, such as 1234-5678-…,
        ' which is 4×8 + 7 = 39 characters in all.
        Assert.Matches("^\d{4}(-\d{4}){7}$", maquina)
        Assert.False(serieVisible)
        Assert.False(continuar)
        ' Neither the setting nor the encrypted reg.dp may hold "1", so opening the window must
        ' not register the installation.
        Assert.NotEqual("1", Ajustes.registrado)
        ' Trim removes a line ending the file may carry before the text is decrypted.
        Dim reg = IO.File.ReadAllText("c:\infodcpr2\configuracion\reg.dp").Trim()
        Assert.NotEqual("1", New encriptador().DesEncriptarCadena(reg))
    End Sub

    ''' <summary>
    ''' Port 1 makes the first send fail, so the body is kept in email_pendiente and enviado_email
    ''' is "False". With the port restored, resending that stored text must reach the mail file.
    ''' </summary>
    <Fact>
    Sub J32b_el_correo_que_no_sale_queda_pendiente_y_su_reenvio_llega()
        ' The GUID makes the body unique, so the test finds its own message in a mail file shared
        ' with other tests.
        Dim texto = "Aviso " & Guid.NewGuid().ToString("N")
        ' The original port and sender address are saved here so that Finally can restore both,
        ' whatever assertion fails.
        Dim puerto = Ajustes.puerto_correo, remite = ""
        Try
            EnUI(Sub()
                     remite = Forms.configuracion.email.Text
                     Forms.configuracion.email.Text = "empresa@prueba.example"
                     ' The send on the next line is expected to fail on this port, and the asserts
                     ' below expect the text to be kept as pending.
                     Ajustes.puerto_correo = "1"
                     Forms.registro.enviar_Email("Prueba", texto)
                 End Sub)
            ' The settings hold strings, so the sent flag is compared with the text "False" and
            ' not with a Boolean.
            Assert.Equal(texto, Ajustes.email_pendiente)
            Assert.Equal("False", Ajustes.enviado_email)
            EnUI(Sub()
                     Ajustes.puerto_correo = puerto
                     ' Passing email_pendiente back in shows that the stored text is the whole
                     ' body: the mail file must contain the GUID text under the new subject.
                     Forms.registro.enviar_Email("reenvio con conexion", Ajustes.email_pendiente)
                 End Sub)
            Assert.Equal("True", Ajustes.enviado_email)
            Dim correo = IO.File.ReadAllText(Correos)
            Assert.Contains("Subject: reenvio con conexion", correo)
            Assert.Contains(texto, correo)
        Finally
            ' The port is set again here because an assert before the resend could fail while it
            ' is still "1".
            EnUI(Sub()
                     Ajustes.puerto_correo = puerto
                     Forms.configuracion.email.Text = remite
                 End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' TSB27 asks for a licence id and TSB28 for an error text. Both prompts are answered through
    ''' Teclear before each button is clicked. The server row is then found by its exact
    ''' description.
    ''' </summary>
    <Fact>
    Sub J33_el_aviso_de_error_llega_al_servidor_con_el_id_de_licencia_introducido()
        ' Random.Next excludes its upper bound, so the result is 100000 to 999998 and the id
        ' always has six digits.
        Dim licencia = CStr(New Random().Next(100000, 999999))
        Dim texto = "Fallo " & Guid.NewGuid().ToString("N")
        ' The licence id in force before the prompt is put back in Finally, so the id typed here
        ' stays local to this test.
        Dim antes = Ajustes.ID_licencia
        Try
            ConServidor(Sub()
                            EnUI(Sub()
                                     ' Each Teclear call replaces the "Form" answer before the
                                     ' button that shows the prompt is clicked. The first prompt
                                     ' gets the licence id and the second gets the error text.
                                     Teclear(licencia)
                                     Forms.Form1.ToolStripButton27.PerformClick()
                                     Teclear(texto)
                                     Forms.Form1.ToolStripButton28.PerformClick()
                                     ' Removing the answer stops a later plain Form from being
                                     ' filled with this test's text.
                                     Respuestas.Remove("Form")
                                 End Sub)
                        End Sub)
            ' This is the description as the server stores it: a fixed prefix, " - ", then the
            ' typed text. It is passed as @p0.
            Dim aviso = "VELTEVIK Retail 2 - " & texto
            Assert.Equal(licencia, Valor("SELECT id_licencia FROM velnenix_interna.incidencias_licenciabdc946111b3 WHERE descripcion_error = @p0", aviso))
            ' The server holds no licence, so the lookup by that id finds no user.
            Assert.IsType(Of DBNull)(Valor("SELECT id_usuario FROM velnenix_interna.incidencias_licenciabdc946111b3 WHERE descripcion_error = @p0", aviso))
            ' The status label belongs to the UI thread, so it is read inside EnUI.
            EnUI(Sub() Assert.StartsWith("Fue enviado un informe", Forms.Form1.aviso.Text))
        Finally
            EnUI(Sub() Ajustes.ID_licencia = antes)
        End Try
    End Sub

    ''' <summary>
    ''' With ID_IAE emptied, existo_en_IAD must add this machine on the server even though
    ''' EXISTE_licencia reports no licence. The test then writes command '1' with a message into
    ''' that row and expects the program to show the message and acknowledge it.
    ''' </summary>
    <Fact>
    Sub J33b_el_IAD_da_de_alta_el_equipo_sin_licencia_y_muestra_el_mensaje_que_ordena()
        Dim mensaje = "Mensaje " & Guid.NewGuid().ToString("N")
        ' Both the device id and the last command seen are changed by this test, so they are saved
        ' for Finally.
        Dim antes = Ajustes.ID_IAE, comando = Ajustes.ULT_COM_IAD
        Try
            ConServidor(Sub()
                            EnUI(Sub()
                                     ' An empty id is the not-yet-registered case. The assert
                                     ' after the UI call expects a non-empty id.
                                     Ajustes.ID_IAE = ""
                                     Assert.False(Forms.Form1.EXISTE_licencia(Ajustes.maquina, Ajustes.n_serie, Ajustes.email, Ajustes.empresa))
                                     Forms.Form1.existo_en_IAD()
                                 End Sub)
                            ' This check runs outside EnUI, after the registration call on the UI
                            ' thread has returned.
                            Assert.NotEqual("", Ajustes.ID_IAE)
                            ' The new server row must belong to this machine: its mac column must
                            ' equal the MAC shown in the settings window.
                            EnUI(Sub() Assert.Equal(Forms.configuracion.mac.Text, Valor("SELECT mac FROM velnenix_interna.iadbdc946111b3 WHERE id = @p0", Ajustes.ID_IAE)))
                            ' IAD_recibe_intrucciones must act on command '1' and its message,
                            ' which are written here. The parameters bind by position: @p0 is the
                            ' message and @p1 is the id.
                            Valor("UPDATE velnenix_interna.iadbdc946111b3 SET comando = '1', mensaje = @p0 WHERE id = @p1", mensaje, Ajustes.ID_IAE)
                            EnUI(Sub() Forms.Form1.IAD_recibe_intrucciones())
                        End Sub)
            EnUI(Sub()
                     Assert.Equal(mensaje, Forms.Form1.msgIAD.Text)
                     Assert.True(Forms.Form1.msgIAD.Visible)
                 End Sub)
            ' ult_com_rec "1" is the server's record that command 1 was received.
            Assert.Equal("1", Valor("SELECT ult_com_rec FROM velnenix_interna.iadbdc946111b3 WHERE id = @p0", Ajustes.ID_IAE))
        Finally
            ' Command and message are blanked so later tests start from a row with no pending
            ' order.
            Valor("UPDATE velnenix_interna.iadbdc946111b3 SET comando = '', mensaje = '' WHERE id = @p0", Ajustes.ID_IAE)
            EnUI(Sub()
                     Forms.Form1.msgIAD.Visible = False
                     Ajustes.ID_IAE = antes
                     Ajustes.ULT_COM_IAD = comando
                 End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' The server's version row is set above, then equal to, then above with a letter, compared
    ''' with the program's 2.03.08. The update panel must appear only in the two greater cases.
    ''' </summary>
    <Fact>
    Sub J33c_solo_una_version_mayor_en_el_servidor_ofrece_la_actualizacion()
        Try
            ConServidor(Sub()
                            ' 2.03.09 is one step above 2.03.08, the version J34 reads in the
                            ' about window. The panel must appear with the server's version and
                            ' notes.
                            Valor("UPDATE velnenix_interna.versiones_software SET version = '2.03.09', mejoras = 'Mejoras de prueba' WHERE id = 1")
                            EnUI(Sub()
                                     Forms.Form1.revisar_Actualizacion()
                                     Assert.True(Forms.Form1.P_Act.Visible)
                                     Assert.Equal("2.03.09", Forms.Actualizacion.ver.Text)
                                     Assert.Equal("Mejoras de prueba", Forms.Actualizacion.mej.Text)
                                 End Sub)
                            ' An equal version is not greater, so the same check must hide the
                            ' panel again.
                            Valor("UPDATE velnenix_interna.versiones_software SET version = '2.03.08' WHERE id = 1")
                            EnUI(Sub()
                                     Forms.Form1.revisar_Actualizacion()
                                     Assert.False(Forms.Form1.P_Act.Visible)
                                 End Sub)
                            ' A version with a letter, as the program's own "2.01J", is read by its digits.
                            Valor("UPDATE velnenix_interna.versiones_software SET version = '2.03.09J' WHERE id = 1")
                            ' The version label must still show the stored text, letter included.
                            EnUI(Sub()
                                     Forms.Form1.revisar_Actualizacion()
                                     Assert.True(Forms.Form1.P_Act.Visible)
                                     Assert.Equal("2.03.09J", Forms.Actualizacion.ver.Text)
                                 End Sub)
                        End Sub)
        Finally
            ' The row is put back to the program's own version with a neutral note, so later
            ' checks find no update.
            Valor("UPDATE velnenix_interna.versiones_software SET version = '2.03.08', mejoras = 'Version actual.' WHERE id = 1")
        End Try
    End Sub

    <Fact>
    Sub J33d_el_equipo_solo_esta_anulado_si_su_MAC_figura_en_el_servidor()
        Dim mac = ""
        ' The MAC is read once from the settings window. The same value is inserted into
        ' mac_anulada and deleted from it in Finally.
        EnUI(Sub() mac = Forms.configuracion.mac.Text)
        Try
            ConServidor(Sub()
                            ' Before the insert, this machine must not count as cancelled.
                            EnUI(Sub() Assert.False(Forms.Form1.existo_en_MAC_ANU()))
                            Valor("INSERT INTO velnenix_interna.mac_anulada(mac) VALUES(@p0)", mac)
                            EnUI(Sub() Assert.True(Forms.Form1.existo_en_MAC_ANU()))
                        End Sub)
        Finally
            ' The delete matches by value, so every row with this MAC is removed, including one
            ' left by an earlier failed run.
            Valor("DELETE FROM velnenix_interna.mac_anulada WHERE mac = @p0", mac)
        End Try
    End Sub

    ''' <summary>
    ''' With an id the server does not know and a 100 ms interval, Timer6 can tick about ten times
    ''' during the one-second wait. The window and the timer must both still be running afterwards.
    ''' </summary>
    <Fact>
    Sub J33e_el_vigilante_de_puesto_unico_no_cierra_si_el_servidor_no_conoce_la_licencia()
        Dim id = ""
        ConServidor(Sub()
                        EnUI(Sub()
                                 id = Forms.Form1.ID_L.Text
                                 Forms.Form1.ID_L.Text = "987654"
                                 Forms.Form1.Timer6.Interval = 100
                                 Forms.Form1.Timer6.Enabled = True
                             End Sub)
                        ' The sleep happens outside EnUI, so the UI thread stays free to run the
                        ' timer's ticks.
                        Threading.Thread.Sleep(1000)
                        EnUI(Sub()
                                 Assert.True(Forms.Form1.Timer6.Enabled)
                                 Assert.True(Forms.Form1.Visible)
                                 ' The timer is stopped, set back to 60000 ms (one minute) and
                                 ' given back its original id, so the check does not keep running
                                 ' in later tests.
                                 Forms.Form1.Timer6.Enabled = False
                                 Forms.Form1.Timer6.Interval = 60000
                                 Forms.Form1.ID_L.Text = id
                             End Sub)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A single report sent from the translation-error fields in settings must land on the server
    ''' and in the mail file. The sender address is swapped only around Button11 and is back in
    ''' place before Button1 closes the window.
    ''' </summary>
    <Fact>
    Sub J33f_el_aviso_de_error_de_traduccion_llega_al_servidor_y_por_correo()
        ' The misspelt word plus a GUID makes the report unique, so the COUNT below can expect
        ' exactly one row.
        Dim palabra = "Buscarr" & Guid.NewGuid().ToString("N")
        Dim remite = ""
        ConServidor(Sub()
                        EnUI(Sub()
                                 Responder("configuracion", Sub(f)
                                                                   With Forms.configuracion
                                                                       remite = .email.Text
                                                                       .email.Text = "empresa@prueba.example"
                                                                       .VENT_ERR_T.Text = "Fichajes"
                                                                       .PAL_ERR_T.Text = palabra
                                                                       .TRAD_cOR_ERR_T.Text = "Buscar"
                                                                       .Button11.PerformClick()
                                                                       ' The address is restored inside the handler because
                                                                       ' Button1 closes the window on the next line.
                                                                       .email.Text = remite
                                                                       .Button1.PerformClick()
                                                                   End With
                                                               End Sub, Sub() Forms.Form1.ToolStripButton16.PerformClick())
                             End Sub)
                    End Sub)
        ' The expected sentence joins the window name, the wrong word and the right word. The
        ' server copy carries the same " - " prefix seen in J33.
        Dim aviso = "Error Traduccion VELTEVIK Retail 2 en ventana Fichajes la palabra incorrecta es " & palabra & " la correcta seria Buscar"
        ' MySQL returns COUNT(*) as a 64-bit value, hence 1L.
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM velnenix_interna.incidencias_licenciabdc946111b3 WHERE descripcion_error = @p0", "VELTEVIK Retail 2 - " & aviso))
        Assert.Contains(aviso, IO.File.ReadAllText(Correos))
        Assert.Equal("True", Ajustes.enviado_email)
    End Sub

    ''' <summary>
    ''' The about window is opened from TSB24 and closed with its Button1, and its two version
    ''' labels are copied before it closes.
    ''' </summary>
    <Fact>
    Sub J34_acerca_de_muestra_las_versiones_y_la_importacion_su_ayuda()
        Dim version = "", versionbd = "", tema = "", explicacion = ""
        EnUI(Sub()
                 ' The answer is set directly in Respuestas because the button that opens the
                 ' window is clicked as a separate step.
                 Respuestas("acercade") = Sub(f)
                                              version = Forms.acercade.version.Text
                                              versionbd = Forms.acercade.versiondb.Text
                                              Forms.acercade.Button1.PerformClick()
                                          End Sub
                 Forms.Form1.ToolStripButton24.PerformClick()
                 Respuestas("Ayuda") = Sub(f)
                                           tema = Forms.Ayuda.tema.Text
                                           explicacion = Forms.Ayuda.explicacion.Text
                                           f.Close()
                                       End Sub
                 ' The help, import and users answers are all registered before TSB3 is clicked,
                 ' so whichever of those windows opens along the way gets answered. Only the help
                 ' window's texts are asserted.
                 Respuestas("Importar_desde_excel") = Sub(f)
                                                          Forms.Importar_desde_excel.Button5.PerformClick()
                                                          f.Close()
                                                      End Sub
                 Respuestas("usuarios") = Sub(f)
                                              Forms.usuarios.Button2.PerformClick()
                                              f.Close()
                                          End Sub
                 Forms.Form1.ToolStripButton3.PerformClick()
                 ' All four answers are removed so they cannot answer windows in later tests.
                 For Each nombre In {"acercade", "Ayuda", "Importar_desde_excel", "usuarios"}
                     Respuestas.Remove(nombre)
                 Next
             End Sub)
        ' 1.215 is the database version here. J35 also expects it as row 4 in the backup.
        Assert.Equal("2.03.08", version)
        Assert.Equal("1.215", versionbd)
        Assert.StartsWith("¿ Como Importar", tema)
        Assert.Contains("'Explorar'", explicacion)
    End Sub

    ''' <summary>TSB20's window: Button1, with the save dialog answered with archivo.</summary>
    Private Shared Sub CopiaEn(ByVal archivo As String)
        ' The handlers are nested. Clicking TSB20 opens the copia window, whose handler clicks
        ' Button1. That opens the save dialog, which gets archivo and is accepted. Only then is
        ' copia closed.
        EnUI(Sub()
                 Responder("DialogForm", Sub(f)
                                                ' The file-name box is taken to be the first
                                                ' ComboBox whose text already ends in .sql. First
                                                ' throws if none does.
                                                f.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".sql")).Text = archivo
                                                CType(f.AcceptButton, Button).PerformClick()
                                            End Sub, Sub() Responder("copia", Sub(f)
                                                                                 Forms.copia.Button1.PerformClick()
                                                                                 f.Close()
                                                                             End Sub, Sub() Forms.Form1.ToolStripButton20.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Sub J35_la_copia_de_seguridad_guarda_las_tablas_y_sus_datos()
        ' A GUID in the file name keeps runs from overwriting each other's backups under Carpeta.
        Dim archivo = IO.Path.Combine(Carpeta, "copia-" & Guid.NewGuid().ToString("N") & ".sql")
        ' Skip(antes) limits the message check to messages shown after this copy started.
        Dim antes = Mensajes.Count
        CopiaEn(archivo)
        Dim copia = IO.File.ReadAllText(archivo)
        Assert.Contains("CREATE TABLE `USUARIOS`", copia)
        Assert.Contains("INSERT INTO `CONFIGURACION` VALUES", copia)
        ' CONFIGURACION row 4 holds the database version; J2 reads it with WHERE id = 4 too.
        Assert.Contains("(4,'1.215')", copia)
        Assert.Contains("Copia de seguridad realizada correctamente en " & archivo, Mensajes.Skip(antes))
    End Sub

    <Fact>
    Sub J35b_si_mysqldump_no_puede_entrar_la_copia_avisa_del_fallo()
        ' A wrong database password makes mysqldump fail. The saved password goes back in Finally,
        ' before the message is checked.
        Dim clave = Ajustes.password
        Dim antes = Mensajes.Count
        Try
            EnUI(Sub() Ajustes.password = "mala")
            CopiaEn(IO.Path.Combine(Carpeta, "copia-" & Guid.NewGuid().ToString("N") & ".sql"))
        Finally
            EnUI(Sub() Ajustes.password = clave)
        End Try
        ' Only the start of the message is fixed. The exit code that follows it is not asserted.
        Assert.Contains(Mensajes.Skip(antes), Function(m) m.StartsWith("No se pudo realizar la copia de seguridad (mysqldump termino con codigo "))
    End Sub

    ''' <summary>
    ''' With web mode on and FTP pointing at localhost, adding an employee must upload the local
    ''' fingerprint store byte for byte. After the local file is deleted, cmdLoadDB_Click must bring
    ''' it back identical.
    ''' </summary>
    <Fact>
    Sub J36_en_modo_web_el_almacen_de_huellas_se_envia_y_se_recoge_por_FTP()
        Dim local = IO.Path.Combine(Carpeta, "c:\huellasweb\VELTEVIKRhubc.fdb")
        Dim remoto = CarpetaFtp & "/huellas.fdb"
        ' The six settings are saved in one array and restored by the same indexes in Finally.
        Dim antes = {Ajustes.sist_web, Ajustes.rut_ftp, Ajustes.usu_ftp, Ajustes.pass_ftp, Ajustes.reconstruir_huellas, Ajustes.ruta_bd_h}
        Try
            EnUI(Sub()
                     Ajustes.sist_web = "1"
                     Ajustes.rut_ftp = "ftp://localhost/"
                     Ajustes.usu_ftp = "ralrotor"
                     Ajustes.pass_ftp = "ralrotor"
                     Ajustes.reconstruir_huellas = "0"
                     Ajustes.ruta_bd_h = "c:\huellasweb"
                 End Sub)
            ' Deleting the remote copy first ensures the file compared below was uploaded by this
            ' test.
            IO.File.Delete(remoto)
            AltaEmpleado("Web", "3636", "web-indice")
            Assert.Equal(IO.File.ReadAllBytes(local), IO.File.ReadAllBytes(remoto))
            ' The index text is stored as the hex of each character code. For example, "w" gives
            ' 77, "e" gives 65 and "b" gives 62, so "web-indice" begins 776562.
            Assert.Contains(String.Concat("web-indice".Select(Function(c) Hex(AscW(c)))), IO.File.ReadAllText(remoto))
            ' The local copy is removed so the load on the next line can only get it from the FTP
            ' server.
            IO.File.Delete(local)
            EnUI(Sub() Forms.Form1.cmdLoadDB_Click())
            Assert.Equal(IO.File.ReadAllBytes(remoto), IO.File.ReadAllBytes(local))
        Finally
            EnUI(Sub()
                     Ajustes.sist_web = antes(0)
                     Ajustes.rut_ftp = antes(1)
                     Ajustes.usu_ftp = antes(2)
                     Ajustes.pass_ftp = antes(3)
                     Ajustes.reconstruir_huellas = antes(4)
                     Ajustes.ruta_bd_h = antes(5)
                 End Sub)
        End Try
    End Sub
End Class
