Imports System.Drawing

''' <summary>
''' Each test works through the application's own forms and then checks USUARIOS with Valor and the
''' reader with Identificar. Names and cards carry the test's code (Hugo19, 1901), so queries by
''' name find only that test's rows.
''' </summary>
Public Class Empleados
    <Fact>
    Sub J17_alta_de_empleado_con_tarjeta_y_huella()
        ' AltaEmpleado writes "ana-indice" to the sensor file before pressing Button1, so that
        ' string becomes the enrolled print; it returns the highest id saved under this name.
        Dim id = AltaEmpleado("Ana", "1001", "ana-indice")
        Assert.Equal("1001", Valor("SELECT n_tarjeta FROM USUARIOS WHERE id = @p0", id))
        Assert.Equal("1", CStr(Valor("SELECT huella_tomada FROM USUARIOS WHERE id = @p0", id)))
        ' Identificar puts the same finger on the reader and returns the matched id as text, so
        ' equality proves the print was enrolled for this employee.
        Assert.Equal(CStr(id), Identificar("ana-indice"))
    End Sub

    <Fact>
    Sub J17b_la_foto_elegida_se_guarda_reducida_en_imagen()
        Semilla()
        Dim foto = IO.Path.Combine(Carpeta, "foto17b.png")
        ' A 400x300 bitmap is not square, so the 220x220 size checked below can only come from
        ' resizing on save.
        Using b As New Bitmap(400, 300)
            b.Save(foto)
        End Using
        ' The foto argument makes AltaEmpleado answer the open-file dialog with this path through
        ' Button4.
        Dim id = AltaEmpleado("Bea17b", "", foto:=foto)
        Assert.Equal(foto, Valor("SELECT filename FROM USUARIOS WHERE id = @p0", id))
        ' The imagen column comes back as a Byte array; decoding it through a MemoryStream gives
        ' the stored picture.
        Using imagen = Image.FromStream(New IO.MemoryStream(CType(Valor("SELECT imagen FROM USUARIOS WHERE id = @p0", id), Byte())))
            Assert.Equal(New Size(220, 220), imagen.Size)
        End Using
    End Sub

    <Fact>
    Sub J17c_sin_nombre_no_guarda_y_al_cerrar_vuelve_el_lector()
        Semilla()
        ' Both values are read inside the handler while the window is open; reconexion starts
        ' True, so its assert fails if the handler never reached that line.
        Dim abierto As String = "", reconexion As Boolean = True
        EnUI(Sub()
                 Responder("altausuario", Sub(f)
                                                 With Forms.altausuario
                                                     .apellidosalta.Text = "SinNombre17c"
                                                     .departamentoALTA.SelectedIndex = 1
                                                     .seccionalta.SelectedIndex = 1
                                                     .horarioALTA.SelectedIndex = 1
                                                     ' No nombre is typed, so saving must be refused with
                                                     ' the mandatory-fields message and no row written.
                                                     .Button1.PerformClick()
                                                     .Button2.PerformClick()
                                                     ' A visible window means the save was refused;
                                                     ' reclamado is then expected to be "alta", and a
                                                     ' closed window yields "cerrado", which fails the
                                                     ' assert.
                                                     abierto = If(.Visible, Forms.configuracion.reclamado, "cerrado")
                                                     reconexion = Forms.Form1.Timer_Reconexion_huellas.Enabled
                                                     ' Button3 closes the window; after it, reclamado
                                                     ' must be cleared and the reconnect timer running
                                                     ' again.
                                                     .Button3.PerformClick()
                                                 End With
                                             End Sub, Sub() Forms.Form1.ToolStripButton2.PerformClick())
             End Sub)
        Assert.Equal("( * ) = Campos obligatorios", Mensajes.Last())
        Assert.Equal("alta", abierto)
        Assert.False(reconexion)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM USUARIOS WHERE apellidos = 'SinNombre17c'")))
        EnUI(Sub()
                 Assert.Equal("", Forms.configuracion.reclamado)
                 Assert.True(Forms.Form1.Timer_Reconexion_huellas.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub J17d_tras_reiniciar_la_huella_se_identifica_reconstruyendo_o_desde_el_fichero()
        Dim id = AltaEmpleado("Olga17d", "1708", "olga17d-indice")
        ' cmdLoadDB_Click_inicio is not public, so it is fetched by reflection and invoked on
        ' Form1.
        Dim inicio = GetType(Form1).GetMethod("cmdLoadDB_Click_inicio", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            ' "1" makes the start rebuild prints from USUARIOS, and "0" makes it load the saved
            ' file; both must identify the same employee.
            For Each reconstruir In {"1", "0"}
                ' A restarted reader starts empty; the start rebuilds from USUARIOS or loads the saved file.
                EnUI(Sub()
                         RalroTor.My.MySettings.Default.reconstruir_huellas = reconstruir
                         ' For "0" the reader's prints are saved first, because the start will
                         ' read them back from that file.
                         If reconstruir = "0" Then Forms.Form1.cmdSaveDB_Click()
                         ' Without this clearing, the print from AltaEmpleado would still match
                         ' and the assert would pass even if the start restored nothing.
                         NSDK.NSDK_DelAll()
                         inicio.Invoke(Forms.Form1, Nothing)
                     End Sub)
                Assert.Equal(CStr(id), Identificar("olga17d-indice"))
            Next
        Finally
            ' Restores "1" even when an assert fails, so later tests do not start with the file
            ' setting.
            RalroTor.My.MySettings.Default.reconstruir_huellas = "1"
        End Try
    End Sub

    <Fact>
    Sub J17e_departamento_seccion_y_horario_se_guardan_por_su_id()
        Semilla()
        ' A department with its section, and a schedule, whose ids skip one, as after a deletion.
        Dim dep = CInt(Valor("SELECT MAX(id) FROM DEPARTAMENTOS")) + 2
        Valor("INSERT INTO DEPARTAMENTOS(id, descripcion) VALUES(@p0, 'Almacen17e')", dep)
        Valor("INSERT INTO secciones(ndepartamento, seccion) VALUES(@p0, 'Carga17e')", dep)
        Dim sec = CInt(Valor("SELECT MAX(id) FROM secciones"))
        ' Adding 2 leaves a gap: with a max id of 3, hor is 5, so the schedule's id differs from
        ' its list position.
        Dim hor = CInt(Valor("SELECT MAX(id) FROM Horarios")) + 2
        Valor("INSERT INTO Horarios(id) VALUES(@p0)", hor)
        Dim listadas = ""
        EnUI(Sub()
                 Responder("altausuario", Sub(f)
                                                 With Forms.altausuario
                                                     .nombrealta.Text = "Rosa17e"
                                                     ' The department is chosen by its "id - descripcion"
                                                     ' text, since with skipped ids the index and the id
                                                     ' differ.
                                                     .departamentoALTA.SelectedItem = dep & " - Almacen17e"
                                                     ' Skip(1) drops the list's first entry; the assert
                                                     ' expects only the new section to remain, so the
                                                     ' list must be filtered by the department's real id.
                                                     listadas = String.Join("|", .seccionalta.Items.Cast(Of Object).Skip(1))
                                                     .seccionalta.SelectedIndex = .seccionalta.Items.Count - 1
                                                     .horarioALTA.SelectedItem = hor
                                                     .Button1.PerformClick()
                                                     .Button2.PerformClick()
                                                     ' Closes the window only if saving left it open, so
                                                     ' the handler always ends with alta closed.
                                                     If .Visible Then .Button3.PerformClick()
                                                 End With
                                             End Sub, Sub() Forms.Form1.ToolStripButton2.PerformClick())
             End Sub)
        Assert.Equal(sec & " - Carga17e", listadas)
        ' The saved columns must hold ids: with dep 3, sec 2 and hor 5 the row reads "3|2|5", not
        ' combo positions.
        Dim guardado = dep & "|" & sec & "|" & hor
        Assert.Equal(guardado, Valor("SELECT CONCAT_WS('|', departamento, seccion, horario) FROM USUARIOS WHERE nombre = 'Rosa17e'"))
        ' Opened and saved again in listusu, the same items are shown and the same ids kept.
        Dim mostrado = ""
        EnFicha(CInt(Valor("SELECT id FROM USUARIOS WHERE nombre = 'Rosa17e'")), Sub(l)
                                                                                   mostrado = l.departamento.Text & "|" & l.seccion.Text & "|" & l.horario.Text
                                                                                   ' modi saves the record unchanged, so the ids must
                                                                                   ' survive a round trip through listusu.
                                                                                   l.modi.PerformClick()
                                                                               End Sub)
        Assert.Equal(dep & " - Almacen17e|" & sec & " - Carga17e|" & hor, mostrado)
        Assert.Equal(guardado, Valor("SELECT CONCAT_WS('|', departamento, seccion, horario) FROM USUARIOS WHERE nombre = 'Rosa17e'"))
    End Sub

    <Fact>
    Sub J18_listado_busca_por_nombre_y_abre_el_empleado()
        Dim id = AltaEmpleado("Fermin18", "1801")
        Dim conhuella = AltaEmpleado("Gema18", "1802", "gema18-indice")
        ' Values are copied out inside the handlers, because the forms are closed before the
        ' asserts run.
        Dim filas As New List(Of String), nombre = "", tarjeta = "", colores As New Dictionary(Of Integer, Color), errores = 0
        EnUI(Sub()
                 ' listusu opens from the double-click in AbrirFila, not from a click given to
                 ' Responder, so its handler is set in Respuestas directly.
                 Respuestas("listusu") = Sub(l)
                                             nombre = Forms.listusu.nombre.Text
                                             tarjeta = Forms.listusu.n_tarjeta.Text
                                             Forms.listusu.Button1.PerformClick()
                                         End Sub
                 EnUsuarios(Sub(u)
                                u.TextBox1.Text = "Fermin18"
                                u.Button1.PerformClick()
                                filas.AddRange(From r As DataGridViewRow In u.DataGrid1.Rows Select CStr(r.Cells(0).Value))
                                ' Row 0 is Fermin18's, the only result; opening it fills nombre
                                ' and tarjeta through the listusu handler.
                                AbrirFila(u, 0)
                                ' Rows without a print in red, the others white, with no error in the log.
                                Dim antes = Forms.Form1.ListBox1.Items.Count
                                u.CheckBox1.Checked = True
                                u.TextBox1.Text = ""
                                u.Button1.PerformClick()
                                For Each r As DataGridViewRow In u.DataGrid1.Rows
                                    ' Colours are keyed by id, so the lookups below do not depend
                                    ' on row order.
                                    colores(CInt(r.Cells(0).Value)) = r.DefaultCellStyle.BackColor
                                Next
                                errores = Forms.Form1.ListBox1.Items.Cast(Of String).Skip(antes).Count(Function(l) l.StartsWith("Error"))
                            End Sub)
                 ' Removing the handler keeps later tests that open listusu from running it.
                 Respuestas.Remove("listusu")
             End Sub)
        Assert.Equal({CStr(id)}, filas)
        Assert.Equal(Color.Red, colores(id))
        Assert.Equal(Color.White, colores(conhuella))
        Assert.Equal(0, errores)
        Assert.Equal("Fermin18", nombre)
        Assert.Equal("1801", tarjeta)
    End Sub

    <Fact>
    Sub J19_modificar_conserva_tarjeta_y_huella_y_borrar_quita_la_huella()
        Dim id = AltaEmpleado("Hugo19", "1901", "hugo19-indice")
        Dim reclamado = ""
        EnFicha(id, Sub(l)
                        ' Read while the record is open: listusu is expected to claim the reader
                        ' as "list".
                        reclamado = Forms.configuracion.reclamado
                        l.telefono.Text = "600100200"
                        l.modi.PerformClick()
                    End Sub)
        Assert.Equal("list", reclamado)
        Assert.Equal("600100200", Valor("SELECT telefono FROM USUARIOS WHERE id = @p0", id))
        Assert.Equal("1901", Valor("SELECT n_tarjeta FROM USUARIOS WHERE id = @p0", id))
        Assert.Equal("1", CStr(Valor("SELECT huella_tomada FROM USUARIOS WHERE id = @p0", id)))
        Assert.Equal(CStr(id), Identificar("hugo19-indice"))
        ' Button2 deletes the employee; the print must go with the row, so Identificar then
        ' returns "".
        EnFicha(id, Sub(l) l.Button2.PerformClick())
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM USUARIOS WHERE id = @p0", id)))
        Assert.Equal("", Identificar("hugo19-indice"))
        EnUI(Sub() Assert.Equal("", Forms.configuracion.reclamado))
    End Sub

    <Fact>
    Sub J19b_tomar_huella_de_nuevo_la_cambia_y_sin_dedo_la_marca_no_tomada()
        Dim id = AltaEmpleado("Ines19b", "1904", "ines19b-indice")
        EnFicha(id, Sub(l)
                        ' A different finger is placed before Button3 retakes the print, and guar
                        ' saves it.
                        PonerDedo("ines19b-pulgar")
                        l.Button3.PerformClick()
                        l.guar.PerformClick()
                    End Sub)
        ' The old finger no longer matches and the thumb does, so the print was replaced, not
        ' added.
        Assert.Equal("", Identificar("ines19b-indice"))
        Assert.Equal(CStr(id), Identificar("ines19b-pulgar"))
        EnFicha(id, Sub(l)
                        ' This time there is no PonerDedo call; the expected result is
                        ' huella_tomada 0 and no match for the thumb.
                        l.Button3.PerformClick()
                        l.guar.PerformClick()
                    End Sub)
        Assert.Equal("0", CStr(Valor("SELECT huella_tomada FROM USUARIOS WHERE id = @p0", id)))
        Assert.Equal("", Identificar("ines19b-pulgar"))
    End Sub

    <Fact>
    Sub J19c_tras_borrar_el_ultimo_empleado_el_siguiente_alta_se_identifica()
        ' The deleted employee is the newest row, so the next alta follows a removal at the end of
        ' the table.
        Dim borrado = AltaEmpleado("Juan19c", "1905")
        EnFicha(borrado, Sub(l) l.Button2.PerformClick())
        Dim id = AltaEmpleado("Lola19c", "1906", "lola19c-indice")
        Assert.Equal(CStr(id), Identificar("lola19c-indice"))
    End Sub

    <Fact>
    Sub J19d_exportar_escribe_el_listado_de_usuarios()
        Dim id = AltaEmpleado("Mario19d", "1907")
        EnFicha(id, Sub(l)
                        ' Button5 opens a plain Form asking for the report name; its first TextBox
                        ' gets "usuarios19d", and AcceptButton confirms it.
                        Responder("Form", Sub(f)
                                                 f.Controls.OfType(Of TextBox)().First().Text = "usuarios19d"
                                                 f.AcceptButton.PerformClick()
                                             End Sub, Sub() l.Button5.PerformClick())
                    End Sub, "Mario19d")
        Dim csv = IO.File.ReadAllLines(IO.Path.Combine(Carpeta, "c:\Informes\Informe - usuarios19d.csv"))
        ' csv(1) is the file's second line, split by ";": the id, an empty field, the name,
        ' "Prueba" from AltaEmpleado, three empty fields and 0.
        Assert.Equal(CStr(id) & ";;Mario19d;Prueba;;;;0", csv(1))
    End Sub

    <Fact>
    Sub J20_importar_da_de_alta_las_filas_con_nombre()
        Semilla()
        ' The import grid gets two rows: one with a name and one without, which must be skipped.
        Dim hoja As New DataTable()
        For Each c In {"Nombre", "Apellidos", "Tarjeta"}
            hoja.Columns.Add(c)
        Next
        hoja.Rows.Add("Nuria20", "Importada", "2001")
        hoja.Rows.Add("", "SinNombre20", "2002")
        Dim secciones = 0
        EnUI(Sub()
                 Respuestas("Importar_desde_excel") = Sub(f)
                                                          With Forms.Importar_desde_excel
                                                              .datagridview1.DataSource = hoja
                                                              ' Column positions are typed as text: 0 for Nombre,
                                                              ' 1 for Apellidos and 2 for Tarjeta.
                                                              .I_NOM.Text = "0"
                                                              .I_APEL.Text = "1"
                                                              .I_TARJ.Text = "2"
                                                              For Each v In { .CheckBox6, .CheckBox7, .CheckBox8, .CheckBox9, .CheckBox10, .CheckBox11, .CheckBox12, .CheckBox14}
                                                                  v.Checked = True
                                                              Next
                                                              .departamento.SelectedIndex = 1
                                                              ' Counted after choosing the department; more than
                                                              ' one item means the section list was filled for it.
                                                              secciones = .seccion.Items.Count
                                                              .seccion.SelectedIndex = 1
                                                              .horario.SelectedIndex = 1
                                                              ' A second click on Importar while the import runs (its loop lets clicks through).
                                                              f.BeginInvoke(Sub() .Button2.PerformClick())
                                                              ' The queued second click arrives while this one
                                                              ' runs; the count of 1 for Nuria20 below shows the
                                                              ' rows were not imported twice.
                                                              .Button2.PerformClick()
                                                              .Button3.PerformClick()
                                                          End With
                                                      End Sub
                 EnUsuarios(Sub(u) u.Button2.PerformClick())
                 Respuestas.Remove("Importar_desde_excel")
             End Sub)
        Assert.True(secciones > 1)
        Assert.Equal("Importacion finalizada", Mensajes.Last())
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM USUARIOS WHERE nombre = 'Nuria20'")))
        ' Index 1 in each combo gives Semilla's ids, so the row has 1|1|1 for department, section
        ' and schedule, then activo 1 and huella_tomada 0.
        Assert.Equal("Importada|2001|1|1|1|1|0", Valor("SELECT CONCAT_WS('|', apellidos, n_tarjeta, departamento, seccion, horario, activo, huella_tomada) FROM USUARIOS WHERE nombre = 'Nuria20'"))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM USUARIOS WHERE apellidos = 'SinNombre20'")))
    End Sub

    ''' <summary>Opens TSB3's list, runs accion on it and closes it.</summary>
    Private Shared Sub EnUsuarios(ByVal accion As Action(Of usuarios))
        Responder("usuarios", Sub(f)
                                     accion(Forms.usuarios)
                                     ' Closing the list ends the handler, so accion must finish
                                     ' its work before it returns.
                                     Forms.usuarios.Close()
                                 End Sub, Sub() Forms.Form1.ToolStripButton3.PerformClick())
    End Sub

    ''' <summary>Double-clicks a row of the list, as the user opens one employee.</summary>
    Private Shared Sub AbrirFila(ByVal u As usuarios, ByVal fila As Integer)
        ' OnCellDoubleClick is protected, so reflection calls it to raise CellDoubleClick on
        ' column 0 of the row.
        Dim doble = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        doble.Invoke(u.DataGrid1, {New DataGridViewCellEventArgs(0, fila)})
    End Sub

    ''' <summary>Finds the employee by name in the list, opens it in listusu and runs accion there.</summary>
    Private Shared Sub EnFicha(ByVal id As Integer, ByVal accion As Action(Of listusu), Optional ByVal nombre As String = Nothing)
        EnUI(Sub()
                 Respuestas("listusu") = Sub(l)
                                             accion(Forms.listusu)
                                             ' listusu is closed through Button1 only when accion
                                             ' has not already closed it, as after a delete.
                                             If Forms.listusu.Visible Then Forms.listusu.Button1.PerformClick()
                                         End Sub
                 EnUsuarios(Sub(u)
                                ' The search text is the given name, or else the employee's
                                ' current name read from USUARIOS.
                                u.TextBox1.Text = If(nombre, CStr(Valor("SELECT nombre FROM USUARIOS WHERE id = @p0", id)))
                                u.Button1.PerformClick()
                                ' First throws if the id is not among the results, so a missing
                                ' employee fails the test here.
                                Dim fila = (From r As DataGridViewRow In u.DataGrid1.Rows Where CInt(r.Cells(0).Value) = id).First()
                                AbrirFila(u, fila.Index)
                            End Sub)
                 Respuestas.Remove("listusu")
             End Sub)
    End Sub

    ''' <summary>
    ''' Puts dedo on the reader and asks the library to identify it; the tests read the returned
    ''' string as the matched id, and "" as no match.
    ''' </summary>
    Private Shared Function Identificar(ByVal dedo As String) As String
        PonerDedo(dedo)
        Dim encontrado As String = ""
        EnUI(Sub() encontrado = NSDK.NSDK_IdentifyUser(NSDK.NSDK_GetHuella(), 5))
        Return encontrado
    End Function

End Class
