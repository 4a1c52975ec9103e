Imports System.Threading

''' <summary>
''' Tests for incidences, manual clocking, automatic clock-out and the user zone; window handlers
''' registered in Respuestas answer each dialog as it opens.
''' </summary>
Public Class Incidencias
    ''' <summary>
    ''' Set on the UI thread by a failing window handler and read on the test thread by Comprobar; a
    ''' new instance for each test starts it as Nothing.
    ''' </summary>
    Private fallo As Exception

    ''' <summary>Answers a window with accion and closes it even when accion fails (the failure is rethrown by Comprobar).</summary>
    Private Function Atender(ByVal accion As Action) As Action(Of Form)
        ' The failure is stored instead of raised, so it does not escape into the form's event
        ' code; the window is closed only if accion left it open.
        Return Sub(f)
                   Try
                       accion()
                   Catch ex As Exception
                       fallo = ex
                   Finally
                       If f.Visible Then f.Close()
                   End Try
               End Sub
    End Function

    Private Sub Comprobar()
        ' Raises the stored failure after the UI work, with the original exception kept as the
        ' inner one.
        If fallo IsNot Nothing Then Throw New Exception("Fallo en la ventana", fallo)
    End Sub

    ''' <summary>
    ''' columna can be an expression, and the tests pass COUNT(*) to count the employee's
    ''' incidences.
    ''' </summary>
    Private Function Incidencia(ByVal id As Integer, ByVal columna As String) As Object
        Return Valor("SELECT " & columna & " FROM incidencias WHERE codusuario = @p0", CStr(id))
    End Function

    ''' <summary>
    ''' Registers a handler for the incidence list that selects the item, puts the finger after the
    ''' list has opened, and accepts with Button1 or cancels with Button2.
    ''' </summary>
    Private Sub ElegirIncidencia(ByVal indice As Integer, ByVal dedo As String, ByVal aceptar As Boolean)
        Respuestas("listinci") = Atender(Sub()
                                             Forms.listinci.linci.SelectedIndex = indice
                                             PonerDedo(dedo)
                                             CType(If(aceptar, Forms.listinci.Button1, Forms.listinci.Button2), Button).PerformClick()
                                         End Sub)
    End Sub

    <Fact>
    Sub J13_la_incidencia_por_huella_se_abre_y_la_segunda_la_cierra()
        Dim id = AltaEmpleado("Irene", "1301", "irene-indice")
        EnUI(Sub()
                 ElegirIncidencia(3, "irene-indice", True)
                 ' Button2 opens the incidence list, which the registered handler answers.
                 Forms.Form1.Button2.PerformClick()
                 Assert.Equal("3", Forms.Form1.inci)
                 Assert.Equal("Incidencia", Forms.Form1.tipo)
             End Sub)
        Comprobar()
        Assert.Equal("3", Incidencia(id, "incidencia"))
        ' An open incidence has an empty end time.
        Assert.Equal("", Incidencia(id, "hora_final"))
        EnUI(Sub()
                 ' The second marking, from the menu, reuses the same handler and is expected to
                 ' close the open incidence.
                 Forms.Form1.MarcarIncidenciaToolStripMenuItem.PerformClick()
                 Respuestas.Remove("listinci")
             End Sub)
        Comprobar()
        ' Still one row: closing fills in the end time of the existing incidence and adds no new
        ' one.
        Assert.Equal(1L, CLng(Incidencia(id, "COUNT(*)")))
        Assert.NotEqual("", Incidencia(id, "hora_final"))
    End Sub

    <Fact>
    Sub J13b_cancelar_o_un_dedo_desconocido_no_anotan_incidencia()
        Dim id = AltaEmpleado("Ismael", "1302", "ismael-indice")
        EnUI(Sub()
                 ' A cancelled choice records nothing.
                 ElegirIncidencia(2, "ismael-indice", False)
                 Forms.Form1.Button2.PerformClick()
                 ' An unknown finger is accepted, yet it must record nothing and show
                 ' "Desconocido".
                 ElegirIncidencia(2, "nadie-pulgar", True)
                 Forms.Form1.Button2.PerformClick()
                 Respuestas.Remove("listinci")
                 Assert.Equal("Desconocido", Forms.Form1.textcompro2.Text)
             End Sub)
        Comprobar()
        Assert.Equal(0L, CLng(Incidencia(id, "COUNT(*)")))
    End Sub

    <Fact>
    Sub J13c_tras_una_incidencia_el_boton_fichar_anota_un_fichaje()
        Dim id = AltaEmpleado("Iker", "1303", "iker-indice")
        EnUI(Sub()
                 ElegirIncidencia(1, "iker-indice", True)
                 Forms.Form1.Button2.PerformClick()
                 ' The handler is removed first, so the Fichar button does not meet a list window.
                 Respuestas.Remove("listinci")
                 PonerDedo("iker-indice")
                 Forms.Form1.Button1.PerformClick()
             End Sub)
        Comprobar()
        Assert.Equal("Entrada", Valor("SELECT ES FROM fichajes WHERE codusuario = @p0", CStr(id)))
        ' The clocking did not add another incidence.
        Assert.Equal(1L, CLng(Incidencia(id, "COUNT(*)")))
    End Sub

    <Fact>
    Sub J14_fichaje_e_incidencia_manuales_y_su_listado()
        Dim id = AltaEmpleado("Julia", "1401")
        Dim hoy = Date.Today.ToString("yyyy-MM-dd")
        Dim vistos As New List(Of String)
        EnUI(Sub()
                 Respuestas("fich_man") = Atender(Sub()
                                                      With Forms.fich_man
                                                          ' The list items read "id - name", so the employee
                                                          ' is found by the id prefix.
                                                          .usuarioslistados.SelectedItem = .usuarioslistados.Items.Cast(Of String).First(Function(u) u.StartsWith(id & " - "))
                                                          ' The state shown before and after Button1 must go
                                                          ' from "Fuera" to "Dentro".
                                                          vistos.Add(.estadoact.Text)
                                                          .Button1.PerformClick()
                                                          vistos.Add(.estadoact.Text)
                                                          ' Button2 records incidence 4 for the selected
                                                          ' employee.
                                                          .linci.SelectedIndex = 4
                                                          .Button2.PerformClick()
                                                          ' All four date fields are set to today, in the
                                                          ' yyyy-MM-dd format, so both listings cover only
                                                          ' this test's records.
                                                          .fechalistados1.Text = hoy
                                                          .fechalistados2.Text = hoy
                                                          .fechalistados3.Text = hoy
                                                          .fechalistados4.Text = hoy
                                                          .Button6.PerformClick()
                                                          vistos.Add(.DataGrid4.RowCount & " " & .DataGrid4.Rows(0).Cells("ES").Value.ToString())
                                                          ' Column 5 of the incidence listing holds the state,
                                                          ' and a new incidence is "Abierta".
                                                          vistos.Add(.DGinci.RowCount & " " & .DGinci.Rows(0).Cells(5).Value.ToString())
                                                      End With
                                                  End Sub)
                 Forms.Form1.ToolStripButton17.PerformClick()
                 Respuestas.Remove("fich_man")
             End Sub)
        Comprobar()
        Assert.Equal({"Fuera", "Dentro", "1 Entrada", "1 Abierta"}, vistos)
        Assert.Equal("d", Valor("SELECT DF FROM USUARIOS WHERE id = @p0", id))
        Assert.Equal("4", Incidencia(id, "incidencia"))
    End Sub

    ''' <summary>Sets up the automatic clock-out in the settings window (TSB16) and lets its timer run.</summary>
    Private Sub SalidaAutomatica(ByVal activa As Boolean, ByVal departamento As String)
        EnUI(Sub()
                 ' Responder opens the settings window with ToolStripButton16 and answers it with
                 ' this handler; Comprobar then raises any failure from inside the handler.
                 Responder("configuracion", Atender(Sub()
                                                           With Forms.configuracion
                                                               If departamento IsNot Nothing Then
                                                                   ' Picks the department by its "id - " prefix;
                                                                   ' Button18 is expected to apply the choice.
                                                                   .departamento.SelectedItem = .departamento.Items.Cast(Of String).First(Function(d) d.StartsWith(departamento & " - "))
                                                                   .Button18.PerformClick()
                                                               End If
                                                               .CheckBox13.Checked = departamento IsNot Nothing
                                                               ' 23:45 is the time written to the automatic exit,
                                                               ' and the trigger time is set to the current minute
                                                               ' so the exit is due now.
                                                               .n_hora_fich.Text = "23:45"
                                                               .n_hora.Text = Now.ToString("HH:mm")
                                                               ' The timer's 50 s step, shortened so the test does not wait for it.
                                                               .Timer1.Interval = If(activa, 100, 50000)
                                                               ' The interval is set before the box is checked, so
                                                               ' the timer starts at the short step.
                                                               .CheckBox9.Checked = activa
                                                           End With
                                                       End Sub), Sub() Forms.Form1.ToolStripButton16.PerformClick())
             End Sub)
        Comprobar()
    End Sub

    Private Sub Fichar(ByVal dedo As String)
        EnUI(Sub()
                 PonerDedo(dedo)
                 Forms.Form1.Button1.PerformClick()
             End Sub)
    End Sub

    ''' <summary>
    ''' Polls up to 50 times, 100 ms apart, about 5 s, and returns True as soon as the count is
    ''' above zero.
    ''' </summary>
    Private Function Esperar(ByVal sql As String, ParamArray parametros() As Object) As Boolean
        For i = 1 To 50
            If CLng(Valor(sql, parametros)) > 0 Then Return True
            Thread.Sleep(100)
        Next
        Return False
    End Function

    <Fact>
    Sub J15_la_salida_automatica_saca_a_quien_esta_dentro_y_se_lista()
        Dim id = AltaEmpleado("Jaime", "1501", "jaime-indice")
        Fichar("jaime-indice")
        ' The trigger time only holds the current minute, so near a minute change the test waits
        ' for the next one; at 10:15:58 it starts around 10:16:01.
        If Now.Second > 57 Then Thread.Sleep(3000)
        Try
            SalidaAutomatica(True, Nothing)
            EnUI(Sub() Assert.True(Forms.Form1.Panel2.Visible))
            Assert.True(Esperar("SELECT COUNT(*) FROM fichajes_automaticos WHERE codusuario = @p0", CStr(id)))
        Finally
            ' Runs even if the wait fails, turning the timer off and putting back its 50 s step.
            SalidaAutomatica(False, Nothing)
        End Try
        Assert.Equal("f", Valor("SELECT DF FROM USUARIOS WHERE id = @p0", id))
        ' The automatic exit is stored with the configured 23:45, not the real time.
        Assert.Equal("Salida 23:45:00", Valor("SELECT CONCAT(ES, ' ', hora) FROM fichajes_automaticos WHERE codusuario = @p0", CStr(id)))
        Dim filas = 0
        EnUI(Sub()
                 ' The settings handler registers the listing's handler first and then opens the
                 ' listing with Button17, so the listing is answered inside the settings window.
                 Respuestas("configuracion") = Atender(Sub()
                                                           Respuestas("listfich_Auto") = Atender(Sub()
                                                                                                     With Forms.listfich_Auto
                                                                                                         .fechalistados1.Text = Date.Today.ToString("yyyy-MM-dd")
                                                                                                         .fechalistados2.Text = .fechalistados1.Text
                                                                                                         .usuarioslistados.SelectedItem = .usuarioslistados.Items.Cast(Of String).First(Function(u) u.StartsWith(id & " - "))
                                                                                                         .Button1.PerformClick()
                                                                                                         ' The grid's placeholder row for new entries is not
                                                                                                         ' counted.
                                                                                                         filas = .DataGrid4.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                                                                                                     End With
                                                                                                 End Sub)
                                                           Forms.configuracion.Button17.PerformClick()
                                                       End Sub)
                 Forms.Form1.ToolStripButton16.PerformClick()
                 ' The replacement handler only presses Button1 in later settings windows.
                 Respuestas("configuracion") = Sub(f) Forms.configuracion.Button1.PerformClick()
                 Respuestas.Remove("listfich_Auto")
             End Sub)
        Comprobar()
        Assert.Equal(1, filas)
    End Sub

    <Fact>
    Sub J15b_limitada_a_un_departamento_solo_saca_a_los_de_ese_departamento()
        Dim fuera = AltaEmpleado("Jacinto", "1502", "jacinto-indice")
        Dim dentro = AltaEmpleado("Jimena", "1503", "jimena-indice")
        ' Its id skips one, as after a deletion; the settings window opens again with it stored.
        Dim dep = CStr(CInt(Valor("SELECT MAX(id) FROM DEPARTAMENTOS")) + 2)
        Valor("INSERT INTO DEPARTAMENTOS(id, descripcion) VALUES(@p0, 'Almacen J15b')", dep)
        ' Only Jacinto belongs to the new department.
        Valor("UPDATE USUARIOS SET departamento = @p0 WHERE id = @p1", dep, fuera)
        Fichar("jacinto-indice")
        Fichar("jimena-indice")
        If Now.Second > 57 Then Thread.Sleep(3000)
        Try
            SalidaAutomatica(True, dep)
            Assert.True(Esperar("SELECT COUNT(*) FROM fichajes_automaticos WHERE codusuario = @p0", CStr(fuera)))
        Finally
            SalidaAutomatica(False, Nothing)
        End Try
        ' Jimena is outside the chosen department, so she must stay in and have no automatic exit.
        Assert.Equal("d", Valor("SELECT DF FROM USUARIOS WHERE id = @p0", dentro))
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM fichajes_automaticos WHERE codusuario = @p0", CStr(dentro))))
    End Sub

    <Fact>
    Sub J16_la_zona_de_usuario_fija_los_listados_hasta_el_segundo_clic()
        Dim id = AltaEmpleado("Jorge", "1601", "jorge-indice")
        Dim vistos As New List(Of String)
        ' The control is fetched through a function only when the window opens; each handler
        ' records whether the combo box is enabled and the text it shows.
        Dim ver = Function(lista As Func(Of ComboBox)) Atender(Sub() vistos.Add(lista().Enabled & " " & lista().Text))
        Try
            EnUI(Sub()
                     Respuestas("listfich") = ver(Function() Forms.listfich.usuarioslistados)
                     Respuestas("fichemp") = ver(Function() Forms.fichemp.usuariosempa)
                     Respuestas("fichtotal") = ver(Function() Forms.fichtotal.usuarioslistados)
                     Respuestas("Listadoinci") = ver(Function() Forms.Listadoinci.usuariosempa)
                     PonerDedo("jorge-indice")
                     ' With a known finger, Button12 opens the user zone.
                     Forms.Form1.Button12.PerformClick()
                     ' If the listing buttons are hidden, ToolStripLabel4 is expected to show
                     ' them.
                     If Not Forms.Form1.ToolStripButton12.Visible Then Forms.Form1.ToolStripLabel4.PerformClick()
                     ' Each listing opens with the employee fixed and its combo box disabled, and
                     ' the handler records that.
                     For Each b In {Forms.Form1.ToolStripButton7, Forms.Form1.ToolStripButton8, Forms.Form1.ToolStripButton9, Forms.Form1.ToolStripButton12}
                         b.PerformClick()
                     Next
                     Assert.Equal("Fichaje", Forms.Form1.tipo)
                     ' The second click leaves the zone, so the next listing is expected to offer
                     ' every user and be enabled.
                     Forms.Form1.Button12.PerformClick()
                     ' Leaving the zone locks the toolbar (Button12_Click), as logging in again would unlock it.
                     Forms.Form1.ToolStrip1.Enabled = True
                     Forms.Form1.ToolStripButton7.PerformClick()
                 End Sub)
        Finally
            EnUI(Sub()
                     ' Runs even on failure so the toolbar and handlers do not carry into other
                     ' tests.
                     Forms.Form1.ToolStrip1.Enabled = True
                     For Each n In {"listfich", "fichemp", "fichtotal", "Listadoinci"}
                         Respuestas.Remove(n)
                     Next
                 End Sub)
        End Try
        Comprobar()
        Dim fijado = "False " & id & " - Jorge Prueba"
        Assert.Equal({fijado, fijado, fijado, fijado, "True Todos los usuarios"}, vistos)
    End Sub

    <Fact>
    Sub J16b_un_dedo_desconocido_no_abre_la_zona()
        EnUI(Sub()
                 PonerDedo("nadie-corazon")
                 Forms.Form1.Button12.PerformClick()
                 ' An unknown finger leaves the zone closed and the button's text unchanged.
                 Assert.False(Forms.Form1.zona_Activa)
                 Assert.Equal("Entrar en 'Zona Usuario'", Forms.Form1.Button12.Text)
             End Sub)
    End Sub
End Class
