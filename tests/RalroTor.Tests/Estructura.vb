''' <summary>
''' Tests for the department, section, schedule and incident-type screens. Each test opens its
''' screen from Form1 with Responder, then fills it in, saves and closes it inside an EnUI block,
''' and afterwards checks the result with Valor queries. Unico gives each run new names, so queries
''' by name find only this run's rows. ClicFila raises a grid's cell click to load a row into the
''' form's edit fields. Several tests insert rows whose ids skip one, so a combo position and a
''' database id differ and a save that used the position would fail the asserts.
''' </summary>
Public Class Estructura
    ''' <summary>
    ''' A prefix plus the first 8 hex digits of a new Guid, such as "Dep" followed by 8 characters,
    ''' so MAX(id) queries by name match only this run's row.
    ''' </summary>
    Private Shared Function Unico(ByVal prefijo As String) As String
        Return prefijo & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Clicks the grid row whose first column holds id, as a user's click raises CellClick.</summary>
    Private Shared Sub ClicFila(ByVal grid As DataGridView, ByVal id As Integer)
        ' Ids are compared as text, so the cell's type does not matter; First throws when the id
        ' is not in the grid.
        Dim fila = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(id)).Index
        ' OnCellClick is protected, so reflection invokes it for column 1 of that row, as a user's
        ' click would.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, fila)})
    End Sub

    <Fact>
    Sub J21_departamento_nuevo_y_renombrado()
        Semilla()
        Dim nombre = Unico("Dep"), id = 0, siguiente = "", panel = "", enLista = False, activo = True
        EnUI(Sub()
                 Responder("departamentos", Sub(f)
                                                   With Forms.departamentos
                                                       .descdepartamento.Text = nombre
                                                       .Button1.PerformClick()
                                                       id = CInt(Valor("SELECT MAX(id) FROM DEPARTAMENTOS WHERE descripcion = @p0", nombre))
                                                       ' After the add, coddepartamento shows the next
                                                       ' code, which the asserts expect to be the new id
                                                       ' plus one.
                                                       siguiente = .coddepartamento.Text
                                                       ' The employee form's department combo must already
                                                       ' hold the new entry as "id - name".
                                                       enLista = Forms.altausuario.departamentoALTA.Items.Contains(id & " - " & nombre)
                                                       ClicFila(.DataGrid2, id)
                                                       ' The clicked row fills the edit fields whose names
                                                       ' end in n with its id and name.
                                                       panel = .coddepartamenton.Text & "|" & .descdepartamenton.Text
                                                       .descdepartamenton.Text = nombre & "b"
                                                       .guardep.PerformClick()
                                                       ' guardep is expected to be disabled once the rename
                                                       ' is saved.
                                                       activo = .guardep.Enabled
                                                       .Button2.PerformClick()
                                                   End With
                                               End Sub, Sub() Forms.Form1.ToolStripButton5.PerformClick())
             End Sub)
        Assert.Equal(CStr(id + 1), siguiente)
        Assert.True(enLista)
        Assert.Equal(id & "|" & nombre, panel)
        Assert.Equal(nombre & "b", Valor("SELECT descripcion FROM DEPARTAMENTOS WHERE id = @p0", id))
        Assert.False(activo)
    End Sub

    <Fact>
    Sub J21b_departamento_sin_descripcion_no_se_guarda()
        Semilla()
        ' ultimo keeps the raw query value so it can be passed back as a parameter and compared
        ' with a later MAX(id); antes marks where this test's messages begin.
        Dim ultimo = Valor("SELECT MAX(id) FROM DEPARTAMENTOS"), antes = Mensajes.Count
        Dim nombre = Valor("SELECT descripcion FROM DEPARTAMENTOS WHERE id = @p0", ultimo)
        EnUI(Sub()
                 Responder("departamentos", Sub(f)
                                                   With Forms.departamentos
                                                       .descdepartamento.Text = ""
                                                       .Button1.PerformClick()
                                                       ClicFila(.DataGrid2, ultimo)
                                                       .descdepartamenton.Text = ""
                                                       ' An empty rename of the last department must be
                                                       ' refused, just like the empty add above.
                                                       .guardep.PerformClick()
                                                       .Button2.PerformClick()
                                                   End With
                                               End Sub, Sub() Forms.Form1.ToolStripButton5.PerformClick())
             End Sub)
        ' Exactly two messages appear, one for each refusal.
        Assert.Equal({"Introduzca Descripcion del Departamento, por favor", "Introduzca Descripcion del Departamento, por favor"}, Mensajes.Skip(antes))
        Assert.Equal(ultimo, Valor("SELECT MAX(id) FROM DEPARTAMENTOS"))
        Assert.Equal(nombre, Valor("SELECT descripcion FROM DEPARTAMENTOS WHERE id = @p0", ultimo))
    End Sub

    <Fact>
    Sub J22_seccion_nueva_y_cambiada()
        Semilla()
        Dim nombre = Unico("Sec"), id = 0, panel = "", departamento = ""
        EnUI(Sub()
                 Responder("secciones", Sub(f)
                                               With Forms.secciones
                                                   ' Index 1 is the first real department; the assert
                                                   ' expects Semilla's, with id 1.
                                                   .depsec.SelectedIndex = 1
                                                   departamento = CStr(.depsec.SelectedItem)
                                                   .descseccion.Text = nombre
                                                   .Button1.PerformClick()
                                                   id = CInt(Valor("SELECT MAX(id) FROM secciones WHERE seccion = @p0", nombre))
                                                   ClicFila(.DataGrid3, id)
                                                   ' The edit panel shows the section's id, its
                                                   ' department as depsecn lists it, and its name.
                                                   panel = .codseccionn.Text & "|" & CStr(.depsecn.SelectedItem) & "|" & .descseccionn.Text
                                                   .descseccionn.Text = nombre & "b"
                                                   .guarsec.PerformClick()
                                                   .Button2.PerformClick()
                                               End With
                                           End Sub, Sub() Forms.Form1.ToolStripButton6.PerformClick())
             End Sub)
        Assert.StartsWith("1 - ", departamento)
        Assert.Equal(id & "|" & departamento & "|" & nombre, panel)
        ' The ndepartamento = 1 condition checks that the rename kept the section under its
        ' department.
        Assert.Equal(nombre & "b", Valor("SELECT seccion FROM secciones WHERE id = @p0 AND ndepartamento = 1", id))
    End Sub

    <Fact>
    Sub J22b_seccion_sin_departamento_o_sin_descripcion_no_se_guarda()
        Semilla()
        Dim ultimo = Valor("SELECT MAX(id) FROM secciones"), antes = Mensajes.Count
        EnUI(Sub()
                 Responder("secciones", Sub(f)
                                               With Forms.secciones
                                                   ' Index 0 means no department, so this add must be
                                                   ' refused even though it has a description.
                                                   .depsec.SelectedIndex = 0
                                                   .descseccion.Text = "Sin departamento"
                                                   .Button1.PerformClick()
                                                   .depsec.SelectedIndex = 1
                                                   .descseccion.Text = ""
                                                   .Button1.PerformClick()
                                                   .Button2.PerformClick()
                                               End With
                                           End Sub, Sub() Forms.Form1.ToolStripButton6.PerformClick())
             End Sub)
        Assert.Equal({"Seleccione Departamento, por favor", "Introduzca Descripccion de la Seccion, por favor"}, Mensajes.Skip(antes))
        Assert.Equal(ultimo, Valor("SELECT MAX(id) FROM secciones"))
    End Sub

    <Fact>
    Sub J22c_seccion_de_un_departamento_con_id_salteado()
        Semilla()
        ' Adding 2 leaves a gap: with a max id of 4, dep is 6, so no combo position equals it.
        Dim dep = CInt(Valor("SELECT MAX(id) FROM DEPARTAMENTOS")) + 2, nombre = Unico("Sec"), enGrid = False
        Valor("INSERT INTO DEPARTAMENTOS(id, descripcion) VALUES(@p0, 'Salteado22c')", dep)
        EnUI(Sub()
                 Responder("secciones", Sub(f)
                                               With Forms.secciones
                                                   ' Selecting by its "id - descripcion" text only
                                                   ' works if the combo lists departments by their real
                                                   ' id.
                                                   .depsec.SelectedItem = dep & " - Salteado22c"
                                                   .descseccion.Text = nombre
                                                   .Button1.PerformClick()
                                                   enGrid = .DataGrid3.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("seccion").Value) = nombre)
                                                   .Button2.PerformClick()
                                               End With
                                           End Sub, Sub() Forms.Form1.ToolStripButton6.PerformClick())
             End Sub)
        ' ndepartamento must hold the real id (6 in the example), not the combo position.
        Assert.Equal(dep, CInt(Valor("SELECT ndepartamento FROM secciones WHERE seccion = @p0", nombre)))
        Assert.True(enGrid)
    End Sub

    <Fact>
    Sub J23_horario_nuevo_y_cambiado()
        Dim numero = "", cargado = ""
        EnUI(Sub()
                 Responder("Nhorario", Sub(f)
                                              With Forms.Nhorario
                                                  ' Numnhorario is read before saving, and it must
                                                  ' equal the id the new schedule receives.
                                                  numero = .Numnhorario.Text
                                                  ' Suffix _0 is Monday and _6 is Sunday: the assert
                                                  ' below maps hentr1_0 to LHE1, labo_0 to LL,
                                                  ' hentr1_6 to DHE1 and labo_6 to DL.
                                                  .hentr1_0.Text = "08:00" : .hsal1_0.Text = "14:00" : .hentr2_0.Text = "16:00" : .hsal2_0.Text = "19:00"
                                                  .labo_0.Checked = True
                                                  .hentr1_6.Text = "10:00" : .labo_6.Checked = False
                                                  .Button1.PerformClick()
                                              End With
                                          End Sub, Sub() Forms.Form1.ToolStripButton14.PerformClick())
             End Sub)
        Dim id = CInt(Valor("SELECT MAX(id) FROM Horarios"))
        Assert.Equal(CStr(id), numero)
        Assert.Equal("08:00|14:00|16:00|19:00|1|10:00|0", Valor("SELECT CONCAT_WS('|', LHE1, LHS1, LHE2, LHS2, LL, DHE1, DL) FROM Horarios WHERE id = @p0", id))
        EnUI(Sub()
                 Responder("listhorarios", Sub(f)
                                                  With Forms.listhorarios
                                                      ' Both fields are cleared first, so the values read
                                                      ' next come from selecting the schedule and not from
                                                      ' leftovers.
                                                      .hentr1_0.Text = "" : .hentr1_6.Text = ""
                                                      .snhorario.SelectedIndex = .snhorario.Items.IndexOf(id)
                                                      cargado = .hentr1_0.Text & "|" & .hsal2_0.Text & "|" & .labo_0.Checked & "|" & .hentr1_6.Text & "|" & .labo_6.Checked
                                                      .Button5.PerformClick()
                                                      .hsal2_0.Text = "20:00" : .labo_6.Checked = True
                                                      .Button2.PerformClick()
                                                  End With
                                              End Sub, Sub() Forms.Form1.ToolStripButton15.PerformClick())
             End Sub)
        Assert.Equal("08:00|19:00|True|10:00|False", cargado)
        Assert.Equal("08:00|20:00|1|10:00|1", Valor("SELECT CONCAT_WS('|', LHE1, LHS2, LL, DHE1, DL) FROM Horarios WHERE id = @p0", id))
    End Sub

    <Fact>
    Sub J23b_fichar_tarde_segun_el_horario_del_dia_de_hoy()
        ' Today's columns (Monday first) start at 00:00, every other day at 23:58: only today's gives retraso.
        Dim hoy = "lmxjvsd"(Weekday(Today, FirstDayOfWeek.Monday) - 1)
        Dim dias = "lmxjvsd".Select(Function(d) d & "he1," & d & "hs1," & d & "he2," & d & "hs2," & d & "l")
        ' Every exit is 23:59 and every day is a working day; only the entry time differs.
        Dim valores = "lmxjvsd".Select(Function(d) If(d = hoy, "'00:00'", "'23:58'") & ",'23:59','23:59','23:59','1'")
        Valor("INSERT INTO Horarios(" & String.Join(",", dias) & ") VALUES(" & String.Join(",", valores) & ")")
        Dim horario = Valor("SELECT MAX(id) FROM Horarios")
        ' A new finger and a card number taken from the clock's ticks keep this employee apart
        ' from earlier runs.
        Dim dedo = Unico("dedo"), id = AltaEmpleado(Unico("Hor"), CStr(Now.Ticks Mod 100000000), dedo)
        ' The schedule is set directly in USUARIOS, because AltaEmpleado always chooses the one at
        ' index 1.
        Valor("UPDATE USUARIOS SET HORARIO = @p0 WHERE id = @p1", horario, id)
        PonerDedo(dedo)
        EnUI(Sub()
                 ' The bienv window opened by clocking in is closed at once so that Button1's
                 ' click can return.
                 Respuestas("bienv") = Sub(f) f.Close()
                 Forms.Form1.Button1.PerformClick()
                 Respuestas.Remove("bienv")
             End Sub)
        Assert.Equal("Entrada", Valor("SELECT ES FROM fichajes WHERE codusuario = @p0", id))
        Dim retraso = CStr(Valor("SELECT retraso FROM fichajes WHERE codusuario = @p0", id))
        Dim anticipo = CStr(Valor("SELECT anticipo FROM fichajes WHERE codusuario = @p0", id))
        ' Any time after 00:00 is late against today's entry; if the check fails, the stored value
        ' is shown.
        Assert.True(TimeSpan.Parse(retraso) > TimeSpan.Zero, retraso)
        Assert.Equal(TimeSpan.Zero, TimeSpan.Parse(anticipo))
    End Sub

    <Fact>
    Sub J24_tipos_de_incidencia_renombrados_aparecen_al_registrar()
        ' The current text of type 9 is kept so that Finally can restore it.
        Dim nuevo = Unico("Tipo"), antiguo = CStr(Valor("SELECT descripcion FROM Tipos_Incidencia WHERE id = 9"))
        Dim mostrados As String() = Nothing, lista As String() = Nothing
        Try
            EnUI(Sub()
                     Responder("tipoinici", Sub(f)
                                                   With Forms.tipoinici
                                                       ' Boxes t1 to t9 show types 1 to 9 in order, so
                                                       ' mostrados(8) is type 9.
                                                       mostrados = { .t1, .t2, .t3, .t4, .t5, .t6, .t7, .t8, .t9}.Select(Function(t) t.Text).ToArray()
                                                       .t9.Text = nuevo
                                                       .Button1.PerformClick()
                                                   End With
                                               End Sub, Sub() Forms.Form1.ToolStripButton11.PerformClick())
                     Responder("listinci", Sub(f)
                                                  lista = Forms.listinci.linci.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
                                                  Forms.listinci.Button2.PerformClick()
                                              End Sub, Sub() Forms.Form1.Button2.PerformClick())
                 End Sub)
            Assert.Equal(antiguo, mostrados(8))
            For i = 1 To 9
                ' Only type 9 changed; ids 1 to 8 still hold what the boxes showed.
                Assert.Equal(If(i = 9, nuevo, mostrados(i - 1)), Valor("SELECT descripcion FROM Tipos_Incidencia WHERE id = @p0", i))
            Next
            Assert.Contains("9 - " & nuevo, lista)
        Finally
            ' Runs even when an assert fails, so other tests see type 9's original text.
            Valor("UPDATE Tipos_Incidencia SET descripcion = @p0 WHERE id = 9", antiguo)
        End Try
    End Sub
End Class
