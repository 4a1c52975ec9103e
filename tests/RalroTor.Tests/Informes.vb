''' <summary>Reports (J27-J31), over clockings and incidents with known times.</summary>
Public Class Informes
    Private Shared Sub Fichaje(ByVal id As Integer, ByVal fecha As String, ByVal hora As String, ByVal es As String, Optional ByVal retraso As String = "0:00:00", Optional ByVal anticipo As String = "0:00:00")
        Valor("INSERT INTO fichajes(codusuario, usuario, fecha, hora, ES, retraso, anticipo) VALUES(@p0, (SELECT CONCAT(nombre, ' ', apellidos) FROM USUARIOS WHERE id = @p0), @p1, @p2, @p3, @p4, @p5)", CStr(id), fecha, hora, es, retraso, anticipo)
    End Sub

    ''' <summary>Opens a report window with its toolbar button and works it while it is shown.</summary>
    Private Shared Sub Abrir(ByVal nombre As String, ByVal boton As Func(Of ToolStripButton), ByVal accion As Action(Of Form))
        ' The action runs inside a window answer, which Programa's timer calls from a queued call
        ' that catches its own exceptions, so a failure is kept here and rethrown after the window
        ' is gone instead of being retried and lost.
        Dim fallo As Exception = Nothing
        EnUI(Sub()
                 ' Responder registers the action under the window's type name until the click
                 ' returns; the timer in Programa calls it once that window is visible.
                 Responder(nombre, Sub(f)
                                          Try
                                              accion(f)
                                          Catch ex As Exception
                                              fallo = ex
                                          End Try
                                          ' The window is hidden even after a failure, so the
                                          ' click that showed it can return and EnUI does not wait
                                          ' forever.
                                          f.Hide()
                                      End Sub, Sub() boton().PerformClick())
                 ' Closed by its Cerrar (Hide), the report gives the main window back.
                 If fallo Is Nothing Then Assert.True(Forms.Form1.Enabled)
             End Sub)
        ' Rethrown on the test thread through ExceptionDispatchInfo, so the failing assertion
        ' keeps its own stack trace.
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    ''' <summary>
    ''' Returns one string per grid row: the displayed (formatted) values of the named columns
    ''' joined by single spaces. An empty cell still adds a separator, so a total row with empty
    ''' Entrada, Salida and Horas_Trabajadas reads "   12:45:00 ..." with three leading spaces.
    ''' </summary>
    Private Shared Function Filas(ByVal g As DataGridView, ByVal ParamArray columnas() As String) As List(Of String)
        Return Enumerable.Range(0, g.RowCount).Select(Function(r) String.Join(" ", columnas.Select(Function(c) CStr(g.Rows(r).Cells(c).FormattedValue)))).ToList()
    End Function

    ''' <summary>Answers Exportar's file-name prompt (a plain Form) and returns the file it writes.</summary>
    Private Shared Function Exportar(ByVal boton As Button, ByVal nombre As String) As String()
        ' Exportar's file-name prompt is a plain Form, answered by typing the name in its first
        ' TextBox and pressing its accept button.
        Responder("Form", Sub(g)
                                 g.Controls.OfType(Of TextBox).First().Text = nombre
                                 CType(g.AcceptButton, Button).PerformClick()
                             End Sub, Sub() boton.PerformClick())
        ' Path.Combine returns a rooted second path unchanged, and otherwise places it under
        ' Carpeta, the current directory set by Arrancar; either way this reads the file the
        ' program wrote for that name.
        Return IO.File.ReadAllLines(IO.Path.Combine(Carpeta, "c:\Informes\Informe - " & nombre & ".csv"))
    End Function

    ''' <summary>Sets the hour prices (configuracion phn 10, phe 20) and returns what puts the earlier ones back.</summary>
    Private Shared Function Precios() As Action
        ' The old texts are read on the UI thread because the configuration controls belong to it;
        ' the returned action also runs through EnUI for the same reason.
        Dim antes As String() = Nothing
        EnUI(Sub()
                 antes = {Forms.configuracion.phn.Text, Forms.configuracion.phe.Text}
                 Forms.configuracion.phn.Text = "10"
                 Forms.configuracion.phe.Text = "20"
             End Sub)
        Return Sub() EnUI(Sub()
                              Forms.configuracion.phn.Text = antes(0)
                              Forms.configuracion.phe.Text = antes(1)
                          End Sub)
    End Function

    ''' <summary>
    ''' Adds a department, takes MAX(id) as its new id (tests run one at a time, so no other insert
    ''' comes between), moves each given employee into it, and returns the "id - name" text that the
    ''' report's department list shows.
    ''' </summary>
    Private Shared Function NuevoDepartamento(ByVal nombre As String, ByVal ParamArray empleados() As Integer) As String
        Valor("INSERT INTO DEPARTAMENTOS(descripcion) VALUES(@p0)", nombre)
        Dim dep = CStr(Valor("SELECT MAX(id) FROM DEPARTAMENTOS"))
        For Each e In empleados
            Valor("UPDATE USUARIOS SET departamento = @p0 WHERE id = @p1", dep, e)
        Next
        Return dep & " - " & nombre
    End Function

    <Fact>
    Sub J27_listado_de_fichajes_busca_exporta_e_imprime()
        Dim id = AltaEmpleado("Lista27", "27001")
        Fichaje(id, "2031-01-06", "8:00:00", "Entrada")
        Fichaje(id, "2031-01-06", "12:30:00", "Salida")
        ' Messages already shown are counted so the later check looks only at those this test
        ' causes.
        Dim vistos = Mensajes.Count
        Abrir("listfich", Function() Forms.Form1.ToolStripButton7,
              Sub(f)
                  With Forms.listfich
                      .MC1.SetDate(New Date(2031, 1, 6))
                      .MC2.SetDate(New Date(2031, 1, 6))
                      ' FindString matches by prefix, so "id - " picks the entry of this employee
                      ' whatever name follows.
                      .usuarioslistados.SelectedIndex = .usuarioslistados.FindString(id & " - ")
                      .Button1.PerformClick()
                      ' FormattedValue gives the date as day/month/year, as the grid shows it.
                      Assert.Equal({"06/01/2031 8:00:00 Entrada", "06/01/2031 12:30:00 Salida"}, Filas(.DataGrid4, "fecha", "hora", "ES"))
                      ' The export is semicolon separated with a header line, one line per
                      ' clocking and the employee's full name first.
                      Assert.Equal({"usuario;fecha;hora;ES", "Lista27 Prueba;06/01/2031;8:00:00;Entrada", "Lista27 Prueba;06/01/2031;12:30:00;Salida"},
                                   Exportar(.Button2, "J27-" & id))
                      .Button3.PerformClick()
                      ' Button3 prints and Button5 closes; closing only hides the window, which
                      ' the visibility check confirms.
                      .Button5.PerformClick()
                      Assert.False(f.Visible)
                  End With
              End Sub)
        ' With no printer chosen (Form1.impre "Ninguna") Imprimir asks for one.
        Assert.Contains("Por favor, primero seleccione impresora", Mensajes.Skip(vistos))
    End Sub

    <Fact>
    Sub J28_fichajes_emparejados_con_horas_retrasos_e_importes()
        Dim id = AltaEmpleado("Pares28", "28001")
        ' The entry carries 10 minutes of delay and the exit 20 minutes of early leave; these feed
        ' the lost and added totals below.
        Fichaje(id, "2031-02-03", "8:00:00", "Entrada", "0:10:00", "0:00:00")
        Fichaje(id, "2031-02-03", "12:30:00", "Salida", "0:00:00", "0:20:00")
        Fichaje(id, "2031-02-04", "9:00:00", "Entrada")
        Fichaje(id, "2031-02-04", "17:15:00", "Salida")
        Dim restaurar = Precios()
        Abrir("fichemp", Function() Forms.Form1.ToolStripButton8,
              Sub(f)
                  With Forms.fichemp
                      .MC1.SetDate(New Date(2031, 2, 3))
                      .MC2.SetDate(New Date(2031, 2, 4))
                      .usuariosempa.SelectedIndex = .usuariosempa.FindString(id & " - ")
                      .n_hora.Text = "12:00:00"
                      .Button1.PerformClick()
                      ' Traced: 8:00 to 12:30 is 4:30, 9:00 to 17:15 is 8:15, total 12:45; against
                      ' the 12:00 in n_hora the extra is 00:45. The last row holds only the
                      ' totals, so its first three cells are empty.
                      Assert.Equal({"8:00:00 12:30:00 4:30:00   ", "9:00:00 17:15:00 8:15:00   ", "   12:45:00 12:00:00 00:45:00"},
                                   Filas(.DataGrid4, "Entrada", "Salida", "Horas_Trabajadas", "Total_Horas_Trabajadas", "Horas_LaborabLes", "Horas_Extra"))
                      Assert.Equal("Total Horas Trabajadas : 12:45:00", .thoras.Text)
                      Assert.Equal("Total Horas Perdidas del Horario: 00:10:00", .tretraso.Text)
                      Assert.Equal("Total Horas Añadidas al Horario: 00:20:00", .tanticipo.Text)
                      ' 10 x 12 h 45 min; 20 x (20 min added - 10 min lost).
                      Assert.Equal("127,5", .imphn.Text)
                      ' 10 minutes is 1/6 of an hour; 20 x 1/6 = 3,333..., shown with two decimals
                      ' and a comma.
                      Assert.Equal("3,33", .imphe.Text)
                      ' The export keeps the total row, its empty cells becoming empty fields
                      ' between semicolons.
                      Assert.Contains(" Total horas trabajadas Pares28 Prueba;;;;;;12:45:00;12:00:00;00:45:00", String.Join(vbLf, Exportar(.Button2, "J28-" & id)))
                      ' A quarter of an hour short of the contract: the extra hours are negative.
                      .n_hora.Text = "13:00:00"
                      .Button1.PerformClick()
                      ' 12:45 worked minus 13:00 contracted gives -00:15:00 in the last row.
                      Assert.Equal("-00:15:00", Filas(.DataGrid4, "Horas_Extra").Last())
                      .Button3.PerformClick()
                      .Button5.PerformClick()
                      Assert.False(f.Visible)
                  End With
              End Sub)
        restaurar()
    End Sub

    <Fact>
    Sub J28b_por_departamento_cada_empleado_y_turno_de_noche()
        Dim noche = AltaEmpleado("Noche28", "28002")
        Dim libre = AltaEmpleado("Libre28", "28003")
        ' This employee stays outside the department, so the list and the report must leave it
        ' out.
        Dim fuera = AltaEmpleado("Fuera28", "28004")
        Dim departamento = NuevoDepartamento("Noches28", noche, libre)
        Fichaje(noche, "2031-02-10", "22:00:00", "Entrada")
        ' The shift starts at 22:00 and ends at 6:15 the next day, so it is 8:15 long only if
        ' paired across midnight.
        Fichaje(noche, "2031-02-11", "6:15:00", "Salida")
        Abrir("fichemp", Function() Forms.Form1.ToolStripButton8,
              Sub(f)
                  With Forms.fichemp
                      .MC1.SetDate(New Date(2031, 2, 10))
                      .MC2.SetDate(New Date(2031, 2, 11))
                      .departamento.SelectedIndex = .departamento.FindStringExact(departamento)
                      ' Choosing the department refills the employee list with an all-users entry
                      ' and only its members.
                      Assert.Equal({"0 - Todos los usuarios", noche & " - Noche28 Prueba", libre & " - Libre28 Prueba"}, .usuariosempa.Items.Cast(Of String))
                      .n_hora.Text = "08:00:00"
                      .Button1.PerformClick()
                      ' Every member gets a total row, even one with no clockings in the range,
                      ' which totals 00:00:00.
                      Assert.Equal({"Noche28 Prueba 10/02/2031 22:00:00 11/02/2031 6:15:00 8:15:00 ",
                                    " Total horas trabajadas Noche28 Prueba      08:15:00",
                                    " Total horas trabajadas Libre28 Prueba      00:00:00"},
                                   Filas(.DataGrid4, "usuario", "Fecha_entrada", "Entrada", "Fecha_Salida", "Salida", "Horas_Trabajadas", "Total_Horas_Trabajadas"))
                  End With
              End Sub)
    End Sub

    <Fact>
    Sub J28c_por_departamento_totales_de_todos_y_de_mas_de_un_mes()
        Dim dia = AltaEmpleado("Meses28", "28007")
        Dim noche = AltaEmpleado("Nocturno28", "28008")
        Dim departamento = NuevoDepartamento("Totales28", dia, noche)
        ' 120 days of 12 hours: the first with 10 min lost and 20 min added, the second with none recorded (NULL).
        For d = 0 To 119
            ' Days 0 to 119 from 1 March 2032 run to 28 June 2032, the last day the report asks
            ' for.
            Dim fecha = New Date(2032, 3, 1).AddDays(d).ToString("yyyy-MM-dd")
            ' Nothing goes to the database as NULL, so on the second day both delay and early
            ' leave are NULL.
            Dim nada = If(d = 1, Nothing, "0:00:00")
            Fichaje(dia, fecha, "8:00:00", "Entrada", If(d = 0, "0:10:00", nada), nada)
            Fichaje(dia, fecha, "20:00:00", "Salida", nada, If(d = 0, "0:20:00", nada))
        Next
        Fichaje(noche, "2032-03-01", "22:00:00", "Entrada")
        Fichaje(noche, "2032-03-02", "6:15:00", "Salida")
        Dim restaurar = Precios()
        Abrir("fichemp", Function() Forms.Form1.ToolStripButton8,
              Sub(f)
                  With Forms.fichemp
                      .MC1.SetDate(New Date(2032, 3, 1))
                      .MC2.SetDate(New Date(2032, 6, 28))
                      .departamento.SelectedIndex = .departamento.FindStringExact(departamento)
                      .n_hora.Text = "08:00:00"
                      .Button1.PerformClick()
                      ' 120 days x 12 hours = 1440:00:00; hours keep counting past 24 and past a
                      ' month instead of wrapping into days.
                      Assert.Equal({" Total horas trabajadas Meses28 Prueba 1440:00:00", " Total horas trabajadas Nocturno28 Prueba 08:15:00"},
                                   Filas(.DataGrid4, "usuario", "Total_Horas_Trabajadas").Where(Function(t) t.StartsWith(" Total")))
                      ' The labels and the pay cover both employees.
                      Assert.Equal("Total Horas Trabajadas : 1448:15:00", .thoras.Text)
                      ' The NULL second day adds nothing, so the lost and added totals match the
                      ' single 10 and 20 minutes of the first day.
                      Assert.Equal("Total Horas Perdidas del Horario: 00:10:00", .tretraso.Text)
                      Assert.Equal("Total Horas Añadidas al Horario: 00:20:00", .tanticipo.Text)
                      ' 10 x 1448 h 15 min; 20 x (20 min added - 10 min lost).
                      Assert.Equal("14482,5", .imphn.Text)
                      Assert.Equal("3,33", .imphe.Text)
                  End With
              End Sub)
        restaurar()
    End Sub

    <Fact>
    Sub J29_total_de_horas_e_importe_por_empleado()
        Dim id = AltaEmpleado("Total29", "29001")
        Dim sigue = AltaEmpleado("Sigue29", "29002")
        Fichaje(id, "2031-03-03", "8:00:00", "Entrada")
        Fichaje(id, "2031-03-03", "10:00:00", "Salida")
        Fichaje(id, "2031-03-03", "10:30:00", "Entrada")
        Fichaje(id, "2031-03-03", "12:30:00", "Salida")
        Fichaje(id, "2031-03-04", "22:00:00", "Entrada")
        ' Total29 works 8:00-10:00, 10:30-12:30 and 22:00-6:15 across midnight: 2:00 + 2:00 + 8:15
        ' = 12:15, and 12,25 x 10 = 122,5.
        Fichaje(id, "2031-03-05", "6:15:00", "Salida")
        ' The next employee's first clocking in the range closes a shift begun before it.
        Fichaje(sigue, "2031-03-05", "8:00:00", "Salida")
        Fichaje(sigue, "2031-03-05", "9:00:00", "Entrada")
        ' Only 9:00-10:30 pairs for Sigue29: 1:30 at 10 per hour gives 15.
        Fichaje(sigue, "2031-03-05", "10:30:00", "Salida")
        Dim restaurar = Precios()
        Abrir("fichtotal", Function() Forms.Form1.ToolStripButton9,
              Sub(f)
                  With Forms.fichtotal
                      .MC1.SetDate(New Date(2031, 3, 3))
                      .MC2.SetDate(New Date(2031, 3, 5))
                      ' No employee is chosen here; the report lists one total row per employee,
                      ' with dates as year-month-day.
                      .Button1.PerformClick()
                      Dim total = Filas(.DataGrid4, "Codusuario", "Usuario", "Fecha_Inicio", "Fecha_Fin", "Horas_Trabajadas", "Importe_Horas")
                      Assert.Contains(id & " Total29 2031-03-03 2031-03-05 12:15:00 122,5", total)
                      ' That clock-out is not paired with Total29's clock-in.
                      Assert.Contains(sigue & " Sigue29 2031-03-03 2031-03-05 01:30:00 15", total)
                      .Button5.PerformClick()
                      Assert.False(f.Visible)
                  End With
              End Sub)
        restaurar()
    End Sub

    <Fact>
    Sub J30_listado_de_incidencias_cerradas_y_abiertas()
        Dim id = AltaEmpleado("Inci30", "30001")
        Valor("INSERT INTO incidencias(codusuario, usuario, fecha, hora_inicio, hora_final, incidencia, nombre_incidencia) VALUES(@p0, 'Inci30 Prueba', '2031-04-07', '9:00:00', '10:45:00', '1', 'Médico')", CStr(id))
        ' An empty hora_final leaves this incident open.
        Valor("INSERT INTO incidencias(codusuario, usuario, fecha, hora_inicio, hora_final, incidencia, nombre_incidencia) VALUES(@p0, 'Inci30 Prueba', '2031-04-08', '11:00:00', '', '3', 'Comida')", CStr(id))
        Valor("INSERT INTO incidencias(codusuario, usuario, fecha, hora_inicio, hora_final, incidencia, nombre_incidencia) VALUES(@p0, 'Inci30 Prueba', '2031-04-14', '8:00:00', '23:00:00', '2', 'Baja')", CStr(id))
        ' Ends at 8:00 on the next day, so its length is 11:00 rather than negative.
        Valor("INSERT INTO incidencias(codusuario, usuario, fecha, hora_inicio, hora_final, incidencia, nombre_incidencia) VALUES(@p0, 'Inci30 Prueba', '2031-04-15', '21:00:00', '8:00:00', '2', 'Baja')", CStr(id))
        Abrir("Listadoinci", Function() Forms.Form1.ToolStripButton12,
              Sub(f)
                  With Forms.Listadoinci
                      .MC1.SetDate(New Date(2031, 4, 7))
                      .MC2.SetDate(New Date(2031, 4, 8))
                      .usuariosempa.SelectedIndex = .usuariosempa.FindString(id & " - ")
                      .Button1.PerformClick()
                      ' 9:00 to 10:45 gives 1:45; the open incident shows Abierta and ---, and
                      ' adds nothing to the total.
                      Assert.Equal({"07/04/2031 Médico 9:00:00 10:45:00 1:45:00", "08/04/2031 Comida 11:00:00 Abierta ---"},
                                   Filas(.DataGrid4, "fecha", "nombre_incidencia", "Entrada", "Salida", "Horas_de_Incidencia"))
                      Assert.Equal("Total Horas en Incidencias: 1:45:00", .thoras.Text)
                      ' The second incident goes past midnight; together they pass a day.
                      .MC1.SetDate(New Date(2031, 4, 14))
                      .MC2.SetDate(New Date(2031, 4, 15))
                      .Button1.PerformClick()
                      ' 8:00 to 23:00 is 15:00 and 21:00 to 8:00 is 11:00; together 26:00:00, not
                      ' wrapped into a day.
                      Assert.Equal({"15:00:00", "11:00:00"}, Filas(.DataGrid4, "Horas_de_Incidencia"))
                      Assert.Equal("Total Horas en Incidencias: 26:00:00", .thoras.Text)
                      .Button5.PerformClick()
                  End With
              End Sub)
    End Sub

    <Fact>
    Sub J31_quien_trabaja_ahora_y_actualizar()
        Dim dentro = AltaEmpleado("Dentro31", "31001", "dentro31-indice")
        Dim luego = AltaEmpleado("Luego31", "31002", "luego31-indice")
        ' The string given to AltaEmpleado is passed to PonerDedo before Form1's Button1 is
        ' clicked; the report then expects Dentro31 in ListBox1 and Luego31 in ListBox2.
        PonerDedo("dentro31-indice")
        EnUI(Sub() Forms.Form1.Button1.PerformClick())
        Abrir("empleact", Function() Forms.Form1.ToolStripButton10,
              Sub(f)
                  With Forms.empleact
                      Assert.Contains("Dentro31 Prueba", .ListBox1.Items.Cast(Of String))
                      Assert.Contains("Luego31 Prueba", .ListBox2.Items.Cast(Of String))
                      ' emplet shows how many people are in ListBox1.
                      Assert.Equal(CStr(.ListBox1.Items.Count), .emplet.Text)
                      ' Someone clocks in from the tray menu while the window is open.
                      PonerDedo("luego31-indice")
                      ' Clicked directly: the action already runs on the UI thread while the
                      ' report is open.
                      Forms.Form1.MarcarFichajeToolStripMenuItem.PerformClick()
                      ' Button1 reloads both lists; without it the report keeps showing Luego31 in
                      ' ListBox2.
                      .Button1.PerformClick()
                      Assert.Contains("Luego31 Prueba", .ListBox1.Items.Cast(Of String))
                      Assert.DoesNotContain("Luego31 Prueba", .ListBox2.Items.Cast(Of String))
                      .Button2.PerformClick()
                  End With
              End Sub)
    End Sub

    <Fact>
    Sub J31b_en_incidencia_solo_las_abiertas()
        Dim id = AltaEmpleado("Comida31", "31003", "comida31-indice")
        Dim cerrada = AltaEmpleado("Cerrada31", "31004")
        ' This incident has a hora_final, so it is closed and must not be listed.
        Valor("INSERT INTO incidencias(codusuario, usuario, fecha, hora_inicio, hora_final, incidencia, nombre_incidencia) VALUES(@p0, 'Cerrada31 Prueba', '2031-05-05', '9:00:00', '9:30:00', '1', 'Médico')", CStr(cerrada))
        ' Each marking answers the listinci window by choosing the entry starting "3 - " and
        ' removes that answer after the click, so later listinci windows are not answered by it.
        Dim incidencia = Sub(clic As Action)
                             PonerDedo("comida31-indice")
                             Respuestas("listinci") = Sub(f)
                                                          Forms.listinci.linci.SelectedIndex = Forms.listinci.linci.FindString("3 - ")
                                                          Forms.listinci.Button1.PerformClick()
                                                      End Sub
                             clic()
                             Respuestas.Remove("listinci")
                         End Sub
        ' The first marking, through Form1's Button2, leaves the incident open.
        EnUI(Sub() incidencia(AddressOf Forms.Form1.Button2.PerformClick))
        Abrir("empleinci", Function() Forms.Form1.ToolStripButton13,
              Sub(f)
                  With Forms.empleinci
                      ' Entries read as the employee's full name, a tab and the incident name.
                      Assert.Contains("Comida31 Prueba" & vbTab & "Comida", .ListBox1.Items.Cast(Of String))
                      Assert.DoesNotContain("Cerrada31 Prueba" & vbTab & "Médico", .ListBox1.Items.Cast(Of String))
                      ' The same incident marked again (from the tray menu) ends it.
                      incidencia(AddressOf Forms.Form1.MarcarIncidenciaToolStripMenuItem.PerformClick)
                      ' Button1 reloads the list, where the ended incident no longer appears.
                      .Button1.PerformClick()
                      Assert.DoesNotContain("Comida31 Prueba" & vbTab & "Comida", .ListBox1.Items.Cast(Of String))
                      .Button2.PerformClick()
                  End With
              End Sub)
    End Sub
End Class
