Imports System.Reflection

''' <summary>
''' Tests for clocking by fingerprint, typed card, pop-up windows and serial reader, each driving
''' the real forms on the UI thread through EnUI and then reading the result back from the database;
''' xUnit makes a new instance for each test and calls Dispose after it.
''' </summary>
Public Class Fichajes
    Implements IDisposable
    ''' <summary>
    ''' Flags for reaching non-public instance members by reflection, here OnKeyPress, the
    ''' CancelCapture field and inciar_lectorMifare.
    ''' </summary>
    Private Const Oculto As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Reads the given column from the employee's most recent clocking, the row with the highest
    ''' id, so after several clockings only the last one is checked.
    ''' </summary>
    Private Function Ultimo(ByVal id As Integer, ByVal campo As String) As String
        Return CStr(Valor("SELECT " & campo & " FROM fichajes WHERE codusuario = @p0 ORDER BY id DESC LIMIT 1", CStr(id)))
    End Function

    ''' <summary>
    ''' Counts all clocking rows of the employee, so a test can show that an action added exactly
    ''' one row or none.
    ''' </summary>
    Private Function Cuantos(ByVal id As Integer) As Integer
        Return CInt(Valor("SELECT COUNT(*) FROM fichajes WHERE codusuario = @p0", CStr(id)))
    End Function

    ''' <summary>A schedule with the same four times every day, given to the employee.</summary>
    Private Sub DarHorario(ByVal id As Integer, ByVal e1 As String, ByVal s1 As String, ByVal e2 As String, ByVal s2 As String)
        ' Builds five columns for each day letter, 35 in all; for "l" that gives lhe1, lhs1, lhe2,
        ' lhs2, ll.
        Dim dias = "lmxjvsd".Select(Function(d) d & "he1," & d & "hs1," & d & "he2," & d & "hs2," & d & "l")
        ' Seven groups of five values that line up with the 35 columns: every day reuses the same
        ' four parameters, and its fifth column gets '1'.
        Dim valores = Enumerable.Repeat("@p0,@p1,@p2,@p3,'1'", 7)
        Valor("INSERT INTO Horarios(" & String.Join(",", dias) & ") VALUES(" & String.Join(",", valores) & ")", e1, s1, e2, s2)
        ' Links the employee to the newest Horarios row, which is taken to be the one just
        ' inserted, so nothing else may insert a schedule between these two statements.
        Valor("UPDATE USUARIOS SET HORARIO = (SELECT MAX(id) FROM Horarios) WHERE id = @p0", id)
    End Sub

    ''' <summary>
    ''' Calls the protected OnKeyPress by reflection so the control's KeyPress handlers run as if
    ''' the key had been typed; ChrW(13) stands for Enter.
    ''' </summary>
    Private Sub Tecla(ByVal control As Control, ByVal tecla As Char)
        control.GetType().GetMethod("OnKeyPress", Oculto).Invoke(control, {New KeyPressEventArgs(tecla)})
    End Sub

    ''' <summary>Closes the clocking's balloon while the display is up: Mono crashes at exit closing it from the finalizer.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs on the UI thread, which owns the form's NotifyIcon; hiding the icon and showing it
        ' again is how the balloon gets closed, and the icon ends up visible.
        EnUI(Sub()
                 Forms.Form1.NotifyIcon1.Visible = False
                 Forms.Form1.NotifyIcon1.Visible = True
             End Sub)
    End Sub

    <Fact>
    Sub J7_la_huella_ficha_entrada_y_la_segunda_vez_salida()
        Dim id = AltaEmpleado("Fichador7", "7001", "fichador7-indice")
        PonerDedo("fichador7-indice")
        ' A new employee has no clockings yet, so this first press is expected to record an entry.
        EnUI(Sub() Forms.Form1.Button1.PerformClick())
        ' DF holds the in or out state: "d" after an entry, "f" after an exit, as this test and
        ' the one after the second press check.
        Assert.Equal("d", Valor("SELECT DF FROM USUARIOS WHERE id = @p0", id))
        Assert.Equal("Entrada", Ultimo(id, "ES"))
        ' The stored user is the name followed by the surname "Prueba", which AltaEmpleado gives
        ' every employee here.
        Assert.Equal("Fichador7 Prueba", Ultimo(id, "usuario"))
        EnUI(Sub()
                 ' The status label adds the time after "a las", so only the start of the text is
                 ' compared.
                 Assert.StartsWith("Ultimo registro Entrada Fichador7 Prueba a las ", Forms.Form1.ToolStripStatusLabel1.Text)
                 Assert.StartsWith("Ultimo registro Entrada Fichador7 Prueba", Forms.Form1.NotifyIcon1.BalloonTipText)
                 Assert.EndsWith("entrada.wav", Forms.Form1.axwindowsmediaplayer1.URL)
             End Sub)
        PonerDedo("fichador7-indice")
        ' The second clocking goes through the menu item, not the button, so it shows both paths
        ' clock and that the state alternates to an exit.
        EnUI(Sub() Forms.Form1.MarcarFichajeToolStripMenuItem.PerformClick())
        Assert.Equal("f", Valor("SELECT DF FROM USUARIOS WHERE id = @p0", id))
        Assert.Equal("Salida", Ultimo(id, "ES"))
        ' The exit adds a second row and leaves the entry row in place.
        Assert.Equal(2, Cuantos(id))
    End Sub

    <Fact>
    Sub J7b_retraso_y_anticipo_segun_el_horario_del_empleado()
        Dim id = AltaEmpleado("Tardon7", "7002", "tardon7-indice")
        ' An entry at 00:01 makes almost any run time late; clocking at 10:30 must store a retraso
        ' of 10:29 and no anticipo.
        DarHorario(id, "00:01", "23:59", "23:59", "23:59")
        PonerDedo("tardon7-indice")
        EnUI(Sub() Forms.Form1.Button1.PerformClick())
        ' The stored hora is read back instead of using Now, so the difference is computed from
        ' the same value the application used.
        Dim hora = TimeSpan.Parse(Ultimo(id, "hora"))
        Assert.Equal(hora - TimeSpan.Parse("00:01"), TimeSpan.Parse(Ultimo(id, "retraso")))
        Assert.Equal(TimeSpan.Zero, TimeSpan.Parse(Ultimo(id, "anticipo")))
        ' The employee is inside now, so this press is an exit; its anticipo is expected to be
        ' measured from the first shift's end at 00:01, and at 10:30 that gives 10:29.
        DarHorario(id, "00:00", "00:01", "23:58", "23:59")
        PonerDedo("tardon7-indice")
        EnUI(Sub() Forms.Form1.Button1.PerformClick())
        hora = TimeSpan.Parse(Ultimo(id, "hora"))
        Assert.Equal("Salida", Ultimo(id, "ES"))
        Assert.Equal(hora - TimeSpan.Parse("00:01"), TimeSpan.Parse(Ultimo(id, "anticipo")))
        Assert.Equal(TimeSpan.Zero, TimeSpan.Parse(Ultimo(id, "retraso")))
        ' An entry after the second shift has ended is out of schedule: nothing is carried over from the exit.
        DarHorario(id, "00:00", "00:01", "00:01", "00:02")
        PonerDedo("tardon7-indice")
        EnUI(Sub() Forms.Form1.Button1.PerformClick())
        ' After the exit, the next press is an entry again.
        Assert.Equal("Entrada", Ultimo(id, "ES"))
        Assert.Equal(TimeSpan.Zero, TimeSpan.Parse(Ultimo(id, "anticipo")))
        Assert.Equal(TimeSpan.Zero, TimeSpan.Parse(Ultimo(id, "retraso")))
    End Sub

    <Fact>
    Sub J7e_con_el_mes_delante_en_la_configuracion_regional_usa_el_horario_de_hoy()
        ' Today's columns (Monday first) start at 00:00, every other day's at 23:58: only today's gives retraso.
        Dim id = AltaEmpleado("Regional7", "7006", "regional7-indice")
        ' Weekday with Monday first returns 1 to 7, and subtracting one indexes the day letters; a
        ' Wednesday gives 3, index 2, "x".
        Dim hoy = "lmxjvsd"(Weekday(Today, FirstDayOfWeek.Monday) - 1)
        Dim dias = "lmxjvsd".Select(Function(d) d & "he1," & d & "hs1," & d & "he2," & d & "hs2," & d & "l")
        ' Literals are used here instead of DarHorario's parameters because today's values differ
        ' from every other day's.
        Dim valores = "lmxjvsd".Select(Function(d) If(d = hoy, "'00:00'", "'23:58'") & ",'23:59','23:59','23:59','1'")
        Valor("INSERT INTO Horarios(" & String.Join(",", dias) & ") VALUES(" & String.Join(",", valores) & ")")
        Valor("UPDATE USUARIOS SET HORARIO = (SELECT MAX(id) FROM Horarios) WHERE id = @p0", id)
        ' en-US writes the month before the day, so a day-first reading of a date would pick the
        ' wrong weekday's columns.
        Dim eeuu = Globalization.CultureInfo.GetCultureInfo("en-US")
        PonerDedo("regional7-indice")
        EnUI(Sub()
                 ' The culture is changed only around the click and restored in Finally, so later
                 ' code on the UI thread keeps its original culture even if the click throws.
                 Dim antes = Threading.Thread.CurrentThread.CurrentCulture
                 Threading.Thread.CurrentThread.CurrentCulture = eeuu
                 Try
                     Forms.Form1.Button1.PerformClick()
                 Finally
                     Threading.Thread.CurrentThread.CurrentCulture = antes
                 End Try
             End Sub)
        Assert.Equal("Entrada", Ultimo(id, "ES"))
        ' Only today's 00:00 start can give a positive retraso before 23:58; the raw value is
        ' passed as the failure message so a wrong format is visible.
        Assert.True(Date.Parse(Ultimo(id, "retraso"), eeuu).TimeOfDay > TimeSpan.Zero, Ultimo(id, "retraso"))
    End Sub

    <Fact>
    Sub J7c_huella_desconocida_o_sin_dedo_no_ficha()
        ' Counts rows for all employees, because an unknown finger has no id to filter by.
        Dim antes = CInt(Valor("SELECT COUNT(*) FROM fichajes"))
        PonerDedo("nadie-conocido")
        EnUI(Sub()
                 Forms.Form1.Button1.PerformClick()
                 ' An unmatched print shows "----" as the id and "Desconocido" as the name.
                 Assert.Equal("----", Forms.Form1.textcompro.Text)
                 Assert.Equal("Desconocido", Forms.Form1.textcompro2.Text)
                 Assert.EndsWith("error.wav", Forms.Form1.axwindowsmediaplayer1.URL)
                 ' Pressing again without a new PonerDedo covers the case of no finger, and it
                 ' must still show "Desconocido".
                 Forms.Form1.Button1.PerformClick()
                 Assert.Equal("Desconocido", Forms.Form1.textcompro2.Text)
             End Sub)
        ' Neither press may have added a row to any employee.
        Assert.Equal(antes, CInt(Valor("SELECT COUNT(*) FROM fichajes")))
    End Sub

    <Fact>
    Sub J7d_bienvenida_que_se_cierra_sola_y_ordenes_de_entrada_y_salida()
        Dim id = AltaEmpleado("Bienvenido7", "7003", "bienvenido7-indice")
        ' Stays Nothing if the welcome window never becomes visible, which makes the final
        ' comparison fail.
        Dim visto As String = Nothing
        Dim reloj = Diagnostics.Stopwatch.StartNew()
        EnUI(Sub()
                 With Forms.configuracion
                     .CheckBox4.Checked = True
                     .CheckBox3.Checked = True
                     ' With tiempo at "1", the elapsed-time check below requires the click to last
                     ' at least 900 ms while the welcome window is up.
                     .tiempo.Text = "1"
                     ' touch creates the named file, so the file checks in Carpeta at the end show
                     ' which command ran.
                     .comando_Entrada.Text = "touch orden_entrada"
                     .comando_Salida.Text = "touch orden_salida"
                 End With
                 ' Seen as it appears: its own timer may close it before a slow machine answers it.
                 Dim aparece As EventHandler = Sub(o, e) If Forms.bienv.Visible AndAlso visto Is Nothing Then visto = "True/" & Forms.bienv.nombre.Text & "/" & Forms.bienv.entrada.Visible & "/" & Forms.bienv.salida.Visible
                 AddHandler Forms.bienv.VisibleChanged, aparece
                 PonerDedo("bienvenido7-indice")
                 ' Restarted just before the click so that only the click's duration is timed.
                 reloj.Restart()
                 Forms.Form1.Button1.PerformClick()
                 reloj.Stop()
                 ' Removed so that welcome windows in later tests cannot change visto.
                 RemoveHandler Forms.bienv.VisibleChanged, aparece
                 With Forms.configuracion
                     ' The welcome window and the entry command are turned off before the second
                     ' press; the exit command stays set so that the exit runs it, and it is
                     ' cleared afterwards.
                     .CheckBox4.Checked = False
                     .CheckBox3.Checked = False
                     .comando_Entrada.Text = ""
                 End With
                 PonerDedo("bienvenido7-indice")
                 Forms.Form1.Button1.PerformClick()
                 Forms.configuracion.comando_Salida.Text = ""
             End Sub)
        ' Taken at the moment it appeared: the name shown, the entry mark visible and the exit
        ' mark hidden.
        Assert.Equal("True/Bienvenido7/True/False", visto)
        Assert.InRange(reloj.ElapsedMilliseconds, 900, 15000)
        EnUI(Sub() Assert.False(Forms.bienv.Visible))
        ' Gives the commands time to create their files, since they may finish after the click
        ' returns.
        Threading.Thread.Sleep(500)
        Assert.True(IO.File.Exists(IO.Path.Combine(Carpeta, "orden_entrada")))
        Assert.True(IO.File.Exists(IO.Path.Combine(Carpeta, "orden_salida")))
        Assert.Equal("Salida", Ultimo(id, "ES"))
    End Sub

    <Fact>
    Sub J7f_la_bienvenida_muestra_vacios_los_datos_nulos_tras_otro_empleado()
        AltaEmpleado("Visto7e", "7004", "visto7e-indice")
        Dim id = AltaEmpleado("Nulos7e", "7005", "nulos7e-indice")
        ' Leaves the second employee with NULL surname, phone and card number.
        Valor("UPDATE USUARIOS SET apellidos = NULL, telefono = NULL, n_tarjeta = NULL WHERE id = @p0", id)
        Dim vistos As New List(Of String)
        EnUI(Sub()
                 Forms.configuracion.CheckBox4.Checked = True
                 ' While this handler is registered under "bienv", each welcome window that opens
                 ' is recorded and then closed.
                 Respuestas("bienv") = Sub(f)
                                           vistos.Add(Forms.bienv.nombre.Text & "|" & Forms.bienv.apellidos.Text & "|" & Forms.bienv.n_tarjeta.Text)
                                           f.Close()
                                       End Sub
                 ' The order matters: the first employee fills every field, so the second, with
                 ' NULLs, shows whether old values are left behind; it must show blanks.
                 For Each dedo In {"visto7e-indice", "nulos7e-indice"}
                     PonerDedo(dedo)
                     Forms.Form1.Button1.PerformClick()
                 Next
                 Respuestas.Remove("bienv")
                 Forms.configuracion.CheckBox4.Checked = False
             End Sub)
        Assert.Equal({"Visto7e|Prueba|7004", "Nulos7e||"}, vistos)
    End Sub

    <Fact>
    Sub J8_lector_continuo_ficha_cada_dedo_hasta_cancelar()
        Dim id = AltaEmpleado("Continuo8", "8001", "continuo8-indice")
        ' The private CancelCapture field; setting it to True is how the test ends continuous
        ' reading.
        Dim cancelar = GetType(Form1).GetField("CancelCapture", Oculto)
        EnUI(Sub()
                 ' The timer runs on the UI thread and checks every 200 ms; once the first row
                 ' exists it stops itself, cancels reading and puts an unknown finger so that any
                 ' later read matches nobody.
                 Dim vigia As New Timer With {.Interval = 200}
                 AddHandler vigia.Tick, Sub()
                                            If Cuantos(id) = 0 Then Return
                                            vigia.Stop()
                                            cancelar.SetValue(Forms.Form1, True)
                                            PonerDedo("nadie-conocido")
                                        End Sub
                 PonerDedo("continuo8-indice")
                 vigia.Start()
                 ' Checking the box starts continuous reading, and unchecking it right after
                 ' leaves reading off for later tests; the list must show the reader's start
                 ' message.
                 Forms.Form1.CheckBox1.Checked = True
                 Forms.Form1.CheckBox1.Checked = False
                 Assert.True(Forms.Form1.ListBox1.Items.Contains("Se inicio correctamente el Lector de Huellas Hamster II !"))
             End Sub)
        ' Removes the sensor file so the unknown finger set by the timer does not carry into
        ' another test.
        IO.File.Delete(IO.Path.Combine(Carpeta, "huella_sensor.txt"))
        Assert.Equal("Entrada", Ultimo(id, "ES"))
        ' Exactly one row: the finger was clocked once before the cancel took effect.
        Assert.Equal(1, Cuantos(id))
    End Sub

    <Fact>
    Sub J9_comprobar_huella_muestra_id_y_nombre_sin_fichar()
        Dim id = AltaEmpleado("Comprobado9", "9001", "comprobado9-indice")
        PonerDedo("comprobado9-indice")
        EnUI(Sub()
                 With Forms.Form1
                     ' This button only identifies the finger: it shows the id and name in
                     ' GroupBox1, and ok hides the box again.
                     .ToolStripButton4.PerformClick()
                     Assert.True(.GroupBox1.Visible)
                     Assert.Equal(CStr(id), .textcompro.Text)
                     Assert.Equal("Comprobado9 Prueba", .textcompro2.Text)
                     .ok.PerformClick()
                     Assert.False(.GroupBox1.Visible)
                 End With
             End Sub)
        Assert.Equal(0, Cuantos(id))
        ' No clocking took place, so a new employee keeps the "f" state.
        Assert.Equal("f", Valor("SELECT DF FROM USUARIOS WHERE id = @p0", id))
    End Sub

    <Fact>
    Sub J10_tarjeta_tecleada_ficha_con_CheckBox2_y_si_no_solo_comprueba()
        ' Registered without a finger, so only the card number identifies this employee.
        Dim id = AltaEmpleado("Tarjeta10", "10001")
        EnUI(Sub()
                 With Forms.Form1
                     ' Set to False and then clicked so the card panel is shown whatever its
                     ' earlier state was; the second click at the end is expected to hide
                     ' GroupBox5.
                     .MostrarEnPrincipalToolStripMenuItem.Checked = False
                     .MostrarEnPrincipalToolStripMenuItem.PerformClick()
                     ' With CheckBox2 off, searching for a card only shows who owns it and records
                     ' nothing.
                     .CheckBox2.Checked = False
                     .n_tarj_abuscar.Text = "10001"
                     .Button9.PerformClick()
                     Assert.True(.GroupBox1.Visible)
                     Assert.Equal("Tarjeta10 Prueba", .textcompro2.Text)
                     ' The search field is cleared after each search.
                     Assert.Equal("", .n_tarj_abuscar.Text)
                     .ok.PerformClick()
                     Assert.Equal(0, Cuantos(id))
                     ' With CheckBox2 on, the same card number records a clocking.
                     .CheckBox2.Checked = True
                     .n_tarj_abuscar.Text = "10001"
                     .Button9.PerformClick()
                     .CheckBox2.Checked = False
                     .MostrarEnPrincipalToolStripMenuItem.PerformClick()
                     Assert.False(.GroupBox5.Visible)
                 End With
             End Sub)
        Assert.Equal("Entrada", Ultimo(id, "ES"))
        Assert.Equal(1, Cuantos(id))
    End Sub

    <Fact>
    Sub J10c_la_ventana_emergente_pasa_la_tarjeta_tecleada_a_entrdat()
        Dim id = AltaEmpleado("Emergente10", "10003")
        EnUI(Sub()
                 Forms.Form1.CheckBox2.Checked = True
                 ' With CheckBox2 on, checking CheckBox11 is expected to show the pop-up window.
                 Forms.configuracion.CheckBox11.Checked = True
                 Assert.True(Forms.Ventana_emergente.Visible)
                 Forms.Ventana_emergente.TextBox1.Text = "10003"
                 ' Enter in the pop-up clocks the typed card and clears the box.
                 Tecla(Forms.Ventana_emergente.TextBox1, ChrW(13))
                 Assert.Equal("", Forms.Ventana_emergente.TextBox1.Text)
                 Forms.configuracion.CheckBox11.Checked = False
                 Forms.Form1.CheckBox2.Checked = False
                 ' Unchecking both boxes must hide the pop-up again.
                 Assert.False(Forms.Ventana_emergente.Visible)
             End Sub)
        Assert.Equal("Entrada", Ultimo(id, "ES"))
    End Sub

    <Fact>
    Sub J10b_menu_Buscar_comprueba_y_Ctrl_O_ficha_la_tarjeta()
        Dim id = AltaEmpleado("Buscado10", "10002")
        EnUI(Sub()
                 With Forms.Form1
                     .tarjetaa_buscar.Text = "10002"
                     .BuscarToolStripMenuItem.PerformClick()
                     ' The Buscar menu item only checks the card: it shows the id and clears the
                     ' field.
                     Assert.Equal(CStr(id), .textcompro.Text)
                     Assert.Equal("", .tarjetaa_buscar.Text)
                     .ok.PerformClick()
                     .BuscarToolStripMenuItem.PerformClick()
                     ' Searching with the field empty shows a message, read here as the last entry
                     ' in Mensajes.
                     Assert.Equal("Por favor introduzca el Nº ó Codigo de Tarjeta", Mensajes.Last())
                     .tarjetaa_buscar.Text = "99999"
                     .BuscarToolStripMenuItem.PerformClick()
                     Assert.Equal("Desconocido", .textcompro2.Text)
                     Assert.Equal("Tarjeta Mifare desconocida: 99999", .ListBox1.Items(.ListBox1.Items.Count - 1))
                     ' An unknown card is logged and copied into the user-registration form's card
                     ' field.
                     Assert.Equal("99999", Forms.altausuario.n_tarjeta.Text)
                     Assert.Equal(0, Cuantos(id))
                     .CheckBox2.Checked = True
                     ' OnKeyDown is a protected member inherited by Form, so it is looked up on
                     ' Form and invoked on Form1; Ctrl+O with CheckBox2 on is expected to open
                     ' entrdat.
                     GetType(Form).GetMethod("OnKeyDown", Oculto).Invoke(Forms.Form1, {New KeyEventArgs(Keys.Control Or Keys.O)})
                     Assert.True(Forms.entrdat.Visible)
                     Forms.entrdat.TextBox1.Text = "10002"
                     ' Enter in entrdat clocks the card and closes the window.
                     Tecla(Forms.entrdat.TextBox1, ChrW(13))
                     Assert.False(Forms.entrdat.Visible)
                     .CheckBox2.Checked = False
                 End With
             End Sub)
        Assert.Equal("Entrada", Ultimo(id, "ES"))
    End Sub

    <Fact>
    Sub J11_lector_serie_lleva_la_tarjeta_segun_reclamado()
        Dim id = AltaEmpleado("Serie11", "11001")
        ' Sends one whole frame, STX, the number and CR, to the serial handler with reclamado set,
        ' then waits 1.5 s off the UI thread so the reader's timer can handle it.
        Dim leer = Sub(tarjeta As String, reclamado As String)
                       EnUI(Sub()
                                Forms.configuracion.reclamado = reclamado
                                Forms.configuracion.DATA_RECI_3(ChrW(2) & tarjeta & vbCr)
                            End Sub)
                       Threading.Thread.Sleep(1500)
                   End Sub
        ' Keeps the current settings-window handler so it can be put back after each change.
        Dim ajustes = Respuestas("configuracion")
        EnUI(Sub()
                 Forms.Form1.CheckBox2.Checked = True
                 ' Sets the card size to 5, saves it with Button53, turns on CheckBox85 and closes
                 ' with Button1; the checks show the size saved and Timer2 running.
                 Respuestas("configuracion") = Sub(f)
                                                   Forms.configuracion.tam_tarj.Text = "5"
                                                   Forms.configuracion.Button53.PerformClick()
                                                   Forms.configuracion.CheckBox85.Checked = True
                                                   Forms.configuracion.Button1.PerformClick()
                                               End Sub
                 Forms.Form1.ToolStripButton16.PerformClick()
                 Respuestas("configuracion") = ajustes
                 Assert.Equal("5", RalroTor.My.MySettings.Default.tam_tarj)
                 Assert.True(Forms.configuracion.Timer2.Enabled)
             End Sub)
        ' An empty reclamado means no form is waiting for the card, so the read records a
        ' clocking.
        leer("11001", "")
        Assert.Equal("Entrada", Ultimo(id, "ES"))
        ' A reader that sends a frame in pieces, its CR after the number was taken: the next number comes whole.
        Dim llega = Sub(datos As String) EnUI(Sub() Forms.configuracion.DATA_RECI_3(datos))
        EnUI(Sub() Forms.configuracion.reclamado = "alta")
        llega(ChrW(2) & "44004")
        ' The pause lets the reader act on "44004" before its CR arrives; the later split "5500"
        ' plus "5" must then come out as 55005.
        Threading.Thread.Sleep(1500)
        llega(vbCr)
        llega(ChrW(2) & "5500")
        llega("5" & vbCr)
        Threading.Thread.Sleep(1500)
        EnUI(Sub() Assert.Equal("55005", Forms.altausuario.n_tarjeta.Text))
        ' With the card size saved empty, whole frames are still read.
        EnUI(Sub()
                 Respuestas("configuracion") = Sub(f)
                                                   Forms.configuracion.tam_tarj.Text = ""
                                                   Forms.configuracion.Button53.PerformClick()
                                                   Forms.configuracion.Button1.PerformClick()
                                               End Sub
                 Forms.Form1.ToolStripButton16.PerformClick()
                 Respuestas("configuracion") = ajustes
             End Sub)
        ' "alta" sends the card to the user-registration form and "list" to the user list, which
        ' also shows it as the last reading; neither of these reads clocks.
        leer("22002", "alta")
        leer("33003", "list")
        EnUI(Sub()
                 Assert.Equal("22002", Forms.altausuario.n_tarjeta.Text)
                 Assert.Equal("33003", Forms.listusu.n_tarjeta.Text)
                 Assert.Equal("33003", Forms.configuracion.Ult_lectura3.Text)
                 Forms.configuracion.reclamado = ""
                 ' Turning off CheckBox85 must stop Timer2.
                 Forms.configuracion.CheckBox85.Checked = False
                 Assert.False(Forms.configuracion.Timer2.Enabled)
                 Forms.Form1.CheckBox2.Checked = False
             End Sub)
        ' Only the first read, the one with no form waiting, recorded a clocking.
        Assert.Equal(1, Cuantos(id))
    End Sub

    <Fact>
    Sub J12_sin_lector_PCSC_el_inicio_del_lector_falla_sin_activar_la_lectura()
        EnUI(Sub()
                 Forms.configuracion.CheckBox6.Checked = True
                 ' Checking CheckBox6 saves usa_omikey as "1".
                 Assert.Equal("1", RalroTor.My.MySettings.Default.usa_omikey)
                 ' A call through reflection wraps the method's exception in a
                 ' TargetInvocationException, so the DllNotFoundException raised when the PC/SC
                 ' library cannot be loaded is its InnerException.
                 Dim fallo = Record.Exception(Sub() GetType(Form1).GetMethod("inciar_lectorMifare", Oculto).Invoke(Forms.Form1, Nothing))
                 Assert.IsType(Of DllNotFoundException)(fallo.InnerException)
                 ' After the failed start, Timer4 must still be stopped.
                 Assert.False(Forms.Form1.Timer4.Enabled)
                 ' Unchecked again so later tests do not try to use that reader.
                 Forms.configuracion.CheckBox6.Checked = False
             End Sub)
    End Sub
End Class
