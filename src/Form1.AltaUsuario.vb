' Fills the department, section and schedule drop-down lists of several forms from the MySQL
' tables DEPARTAMENTOS, secciones and Horarios, and saves a new employee from the altausuario form
' into USUARIOS. Each list starts with a prompt in the language chosen by idioma, followed by one
' item per row. Every method except llenarsecciones_list_fichajes shares the DBCon connection,
' closing it before opening it again, and query errors are written to ListBox1.
' llenardepartamentos must run before llenarseccionesalta2 and Guardaralta, which read the chosen
' department from the item text. After Guardaralta inserts the row, it can call UpdateBD to store
' an image blob under the new id.
Imports MySql.Data.MySqlClient
Imports NBioBSPCOMLib
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the bytes that Guardaralta reads from the file named in altausuario.nom2 and passes to
    ''' UpdateBD as the image blob.
    ''' </summary>
    Public imagenByte As Byte()
    ''' <summary>
    ''' Declared without a type, so it holds any object; Guardaralta assigns it
    ''' altausuario.imagenred.Image.
    ''' </summary>
    Public ms

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Every list gets a placeholder at index 0 and then one "id - descripcion" line per row of
    ''' DEPARTAMENTOS, read in the order the query returns them. Guardaralta and
    ''' llenarseccionesalta2 take the department number from the id before the first space. Where a
    ''' list position is used instead, it matches the row id only while the placeholder stays first
    ''' and the rows come back as ids 1, 2, 3 and so on.
    ''' </summary>
    Public Sub llenardepartamentos()

        ' All nine lists are cleared first so that repeated calls do not append duplicate rows
        ' after the old ones.
        altausuario.departamentoALTA.Items.Clear()
        secciones.depsec.Items.Clear()
        secciones.depsecn.Items.Clear()
        listusu.departamento.Items.Clear()
        fichemp.departamento.Items.Clear()
        fichtotal.departamento.Items.Clear()
        listfich.departamento.Items.Clear()
        listfich_Auto.departamento.Items.Clear()
        Importar_desde_excel.departamento.Items.Clear()

        ' idioma must be 0 to 3. For any other value no prompt is added, and setting SelectedIndex
        ' = 0 on an empty list below throws ArgumentOutOfRangeException.
        Select Case idioma
            Case 0
                altausuario.departamentoALTA.Items.Add("0 - Escoja Departamento")
                secciones.depsec.Items.Add("0 - Escoja Departamento")
                secciones.depsecn.Items.Add("0 - Escoja Departamento")
                listusu.departamento.Items.Add("0 - Escoja Departamento")
                Importar_desde_excel.departamento.Items.Add("0 - Escoja Departamento")
                ' Each prompt begins with "0 - ", so splitting it on a space gives "0", just like
                ' splitting a real row gives its id. The three report lists (fichtotal, listfich,
                ' listfich_Auto) get an "all" wording instead of a request to choose.
                fichemp.departamento.Items.Add("0 - Seleccione Departamento")
                fichtotal.departamento.Items.Add("0 - Todos")
                listfich.departamento.Items.Add("0 - Todos")
                listfich_Auto.departamento.Items.Add("0 - Todos")
            Case 1
                altausuario.departamentoALTA.Items.Add("0 - Select Depatment")
                secciones.depsec.Items.Add("0 - Select Depatment")
                secciones.depsecn.Items.Add("0 - Select Depatment")
                listusu.departamento.Items.Add("0 - Select Depatment")
                Importar_desde_excel.departamento.Items.Add("0 - Select Depatment")
                fichemp.departamento.Items.Add("0 - Select Depatment")
                fichtotal.departamento.Items.Add("0 - All")
                listfich.departamento.Items.Add("0 - All")
                listfich_Auto.departamento.Items.Add("0 - All")
            Case 2
                altausuario.departamentoALTA.Items.Add("0 - Wählen Sie einen Fachbereich")
                secciones.depsec.Items.Add("0 - Wählen Sie einen Fachbereich")
                secciones.depsecn.Items.Add("0 - Wählen Sie einen Fachbereich")
                listusu.departamento.Items.Add("0 - Wählen Sie einen Fachbereich")
                Importar_desde_excel.departamento.Items.Add("0 - Wählen Sie einen Fachbereich")
                fichemp.departamento.Items.Add("0 - Wählen Sie einen Fachbereich")
                fichtotal.departamento.Items.Add("0 - Alle")
                listfich.departamento.Items.Add("0 - Alle")
                listfich_Auto.departamento.Items.Add("0 - Alle")
            Case 3
                altausuario.departamentoALTA.Items.Add("0 - Escolliu Departament")
                secciones.depsec.Items.Add("0 - Escolliu Departament")
                secciones.depsecn.Items.Add("0 - Escolliu Departament")
                listusu.departamento.Items.Add("0 - Escolliu Departament")
                Importar_desde_excel.departamento.Items.Add("0 - Escolliu Departament")
                fichemp.departamento.Items.Add("0 - Escolliu Departament")
                fichtotal.departamento.Items.Add("0 - Tots")
                listfich.departamento.Items.Add("0 - Tots")
                listfich_Auto.departamento.Items.Add("0 - Tots")
        End Select

        ' The prompt is selected before the rows are added, so each list opens on it even after a
        ' refresh.
        altausuario.departamentoALTA.SelectedIndex = 0
        secciones.depsec.SelectedIndex = 0
        secciones.depsecn.SelectedIndex = 0
        listusu.departamento.SelectedIndex = 0
        Importar_desde_excel.departamento.SelectedIndex = 0
        fichemp.departamento.SelectedIndex = 0
        fichtotal.departamento.SelectedIndex = 0
        listfich.departamento.SelectedIndex = 0
        listfich_Auto.departamento.SelectedIndex = 0


        ' Another method may have left the shared connection open, so it is closed here first;
        ' Open would fail on an already open connection. DBCon must already exist, because Open is
        ' called even when it is Nothing.
        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim SQL1 As MySqlCommand = New MySqlCommand
        SQL1.Connection = DBCon
        SQL1.CommandText = "SELECT * FROM DEPARTAMENTOS"

        SQL1.CommandType = CommandType.Text
        Dim Reader As IDataReader

        ' If the query fails, the error is logged to ListBox1 and the method returns. The lists
        ' then hold only the prompt, and DBCon stays open until the next close-before-open.
        Try
            Reader = SQL1.ExecuteReader()
        Catch
            ListBox1.Items.Add("Error " & Err.Description)

            Exit Sub
        End Try

        While Reader.Read()
            ' For example, a row with id 3 and descripcion "Ventas" becomes "3 - Ventas" in all
            ' nine lists, in the order the server returns the rows.
            altausuario.departamentoALTA.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            secciones.depsec.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            secciones.depsecn.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            listusu.departamento.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            Importar_desde_excel.departamento.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            fichemp.departamento.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            fichtotal.departamento.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            listfich.departamento.Items.Add(Reader("id") & " - " & Reader("descripcion"))
            listfich_Auto.departamento.Items.Add(Reader("id") & " - " & Reader("descripcion"))
        End While

        Reader = Nothing

        ' The reader is dropped without its own Close call; closing the connection here ends the
        ' read.
        DBCon.Close()

    End Sub

    ''' <summary>
    ''' Applies the same "id - descripcion" format to the configuracion screen's department list
    ''' only, so that screen can be refreshed without resetting the nine lists above. idioma 2 gets
    ''' the English prompt here.
    ''' </summary>
    Public Sub llenardepartamentos_opciones()
        configuracion.departamento.Items.Clear()

        Select Case idioma
            Case 0
                configuracion.departamento.Items.Add("0 - Seleccione")
            Case 1
                configuracion.departamento.Items.Add("0 - Select")
            Case 2
                configuracion.departamento.Items.Add("0 - Select")
            Case 3
                configuracion.departamento.Items.Add("0 - Escolliu Departament")
        End Select


        ' As above, an idioma outside 0 to 3 leaves the list empty, and this line then throws.
        configuracion.departamento.SelectedIndex = 0

        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim SQL1 As MySqlCommand = New MySqlCommand
        SQL1.Connection = DBCon
        SQL1.CommandText = "SELECT * FROM DEPARTAMENTOS"

        SQL1.CommandType = CommandType.Text
        Dim Reader As IDataReader

        Try
            Reader = SQL1.ExecuteReader()
        Catch
            ' A failed query leaves configuracion.departamento holding only its prompt.
            ListBox1.Items.Add("Error " & Err.Description)

            Exit Sub
        End Try

        While Reader.Read()
            configuracion.departamento.Items.Add(Reader("id") & " - " & Reader("descripcion"))
        End While

        Reader = Nothing

        DBCon.Close()

    End Sub

    ''' <summary>
    ''' The department, section and schedule are saved as the ids shown in the item text.
    ''' </summary>
    Public Sub Guardaralta(ByVal ID As Integer, ByVal nombre As String)
        Dim activo As String
        Dim updateOK As String

        With altausuario
            If (.CheckBox1.Checked) Then
                ' activo is a String, so it is stored as "1" or "0".
                activo = 1
            Else
                activo = 0
            End If
        End With

        ' Same close-before-open on the shared connection as in the fill methods.
        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim SQL1 As MySqlCommand = New MySqlCommand
        SQL1.Connection = DBCon

        With altausuario
            ' Every value except DF is sent as a parameter; DF is always the literal 'f'. Text box
            ' contents are sent as strings, so converting the dates and numbers is left to the
            ' MySQL server.
            SQL1.CommandText = "INSERT INTO USUARIOS(fecha_baja,huella_tomada,n_socio,dni,filename,n_tarjeta,nombre,apellidos,telefono,fechaalta,EMAIL,ANACIMIENTO, CARGO, INFOEXTRA, DEPARTAMENTO, seccion,HORARIO,DF,ACTIVO,UserFIR) values(?f_baja,?h_registrada,?n_socio,?dni,?filename,?n_tarjeta,?nombre,?apellidos,?telefono,?fechaalta,?email,?anacimiento,?cargo,?infoextra,?departamento,?seccion,?horario,'f',?activo,?userfir)"
            SQL1.Parameters.AddWithValue("?f_baja", .f_baja.Text)
            ' Appending "" turns a Nothing value into an empty string, so the parameter is never
            ' null; the filename and UserFIR parameters use the same trick.
            SQL1.Parameters.AddWithValue("?h_registrada", .h_registrada & "")
            SQL1.Parameters.AddWithValue("?n_socio", .n_socio.Text)
            SQL1.Parameters.AddWithValue("?dni", .dni.Text)
            SQL1.Parameters.AddWithValue("?filename", nombre & "")
            SQL1.Parameters.AddWithValue("?n_tarjeta", .n_tarjeta.Text)
            SQL1.Parameters.AddWithValue("?nombre", .nombrealta.Text)
            SQL1.Parameters.AddWithValue("?apellidos", .apellidosalta.Text)
            SQL1.Parameters.AddWithValue("?telefono", .telefonoalta.Text)
            SQL1.Parameters.AddWithValue("?fechaalta", .faltaalta.Text)
            SQL1.Parameters.AddWithValue("?email", .emailalta.Text)
            SQL1.Parameters.AddWithValue("?anacimiento", .ANACIMIENTOALTA.Text)
            SQL1.Parameters.AddWithValue("?cargo", .CARGOALTA.Text)
            SQL1.Parameters.AddWithValue("?infoextra", .INFOEXTRAALTA.Text)
            ' Keeps the text before the first space. "3 - Ventas" gives "3", and the prompt gives
            ' "0". With nothing selected, CStr gives "", and Split returns a single empty string.
            SQL1.Parameters.AddWithValue("?departamento", Split(CStr(.departamentoALTA.SelectedItem), " ")(0))
            ' Section items are "id - seccion", but the section prompt has no id prefix. Left on
            ' the prompt, this sends its first word, for example "Escoja".
            SQL1.Parameters.AddWithValue("?seccion", Split(CStr(.seccionalta.SelectedItem), " ")(0))
            ' Schedule items hold only the id, so the whole item is sent. Left on the prompt, the
            ' prompt text itself is sent.
            SQL1.Parameters.AddWithValue("?horario", CStr(.horarioALTA.SelectedItem))
            SQL1.Parameters.AddWithValue("?activo", activo)
            SQL1.Parameters.AddWithValue("?userfir", .HUELLA_FIR & "")
        End With

        SQL1.CommandType = CommandType.Text
        ' This call is not inside a Try. A failed insert throws to the caller, no message is
        ' shown, and DBCon is left open.
        SQL1.ExecuteNonQuery()
        ' The row takes the next AUTO_INCREMENT id, which is not ultid's once the last employee was deleted.
        ID = SQL1.LastInsertedId
        ' ID is ByVal and is overwritten by the generated id before any use, so the value the
        ' caller passes is ignored. The new id is shown in codalta.
        altausuario.codalta.Text = ID
        DBCon.Close()

        MsgBox("Usuario guardado")

        ' The empty Then branch means the image is stored only when a file name was given and
        ' Label15 does not read "---".
        If nombre = "" Or altausuario.Label15.Text = "---" Then
        Else
            With altausuario
                ms = .imagenred.Image
                ' imagen_Bytes reads the bytes for the file named in nom2; imagenred's image is
                ' kept in ms only.
                imagenByte = imagen_Bytes(altausuario.nom2.Text)
                ' ID comes from LastInsertedId, so the WHERE clause targets exactly the row just
                ' inserted.
                updateOK = UpdateBD("UPDATE USUARIOS SET imagen = ?archivo WHERE id='" & ID & "'", imagenByte)
                ' UpdateBD returns the affected-row count as text, so "1" means the one row was
                ' updated. "0" or an exception message both lead to the failure message.
                If updateOK = "1" Then
                    MsgBox("Archivo guardado")
                Else
                    MsgBox("Archivo no se guardó")
                End If

            End With
        End If

    End Sub

    ''' <summary>
    ''' Runs a statement that has one blob parameter, ?archivo, on DBCon. It returns the
    ''' affected-row count as a string, or the exception message if execution fails. The Finally
    ''' block only releases the command, so DBCon stays open after the call.
    ''' </summary>
    Public Function UpdateBD(ByVal Sql As String, ByVal Data As Byte()) As String

        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If

        DBCon.Open()
        Dim sqlCmd As MySqlCommand = New MySqlCommand(Sql, DBCon)
        sqlCmd.Parameters.AddWithValue("?archivo", Data)

        Try
            ' The Return inside Try still lets Finally run. A failure while opening the connection
            ' happens before the Try, so it throws to the caller instead of returning a message.
            Return (sqlCmd.ExecuteNonQuery().ToString)
        Catch ex As Exception
            Return ex.Message
        Finally
            sqlCmd = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Items here are "id - seccion", as in the listing screens. The query uses the id of the chosen
    ''' department as ndepartamento.
    ''' </summary>
    Public Sub llenarseccionesalta2()
        ' The section prompt has no "0 - " prefix, unlike the department prompts.
        altausuario.seccionalta.Items.Clear()

        Select Case idioma
            Case 0
                altausuario.seccionalta.Items.Add("Escoja Seccion")
            Case 1
                altausuario.seccionalta.Items.Add("Select Section")
            Case 2
                altausuario.seccionalta.Items.Add("Wählen Sie Abschnitt")
            Case 3
                altausuario.seccionalta.Items.Add("Seleccioneu Secció")
        End Select

        altausuario.seccionalta.SelectedIndex = 0

        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim SQL1 As MySqlCommand = New MySqlCommand
        SQL1.Connection = DBCon
        SQL1.CommandText = "SELECT * FROM secciones where ndepartamento = ?id"
        ' Uses the department id from the chosen altausuario item. With the department prompt
        ' selected, "0" is sent, so only sections with ndepartamento 0 would be listed.
        SQL1.Parameters.AddWithValue("?id", Split(CStr(altausuario.departamentoALTA.SelectedItem), " ")(0))

        SQL1.CommandType = CommandType.Text
        Dim Reader As IDataReader

        Try
            Reader = SQL1.ExecuteReader()
        Catch
            ' On error the list keeps only the prompt, so saving sends the prompt's first word as
            ' the section.
            ListBox1.Items.Add("Error " & Err.Description)

            Exit Sub
        End Try

        While Reader.Read()
            ' A section with id 5 named "Caja" becomes "5 - Caja"; Guardaralta later takes the
            ' "5".
            altausuario.seccionalta.Items.Add(Reader("id") & " - " & Reader("seccion"))
        End While

        Reader = Nothing

        DBCon.Close()
    End Sub

    ''' <summary>
    ''' The caller passes the department id as text. The query result refills the section lists of
    ''' the four record screens and the Excel import screen together. This method uses DBCon2 rather
    ''' than DBCon for its query.
    ''' </summary>
    Public Sub llenarsecciones_list_fichajes(ByVal id As String)
        listfich.seccion.Items.Clear()
        listfich_Auto.seccion.Items.Clear()
        fichtotal.seccion.Items.Clear()
        fichemp.seccion.Items.Clear()
        Importar_desde_excel.seccion.Items.Clear()

        Select Case idioma
            Case 0
                ' These prompts carry no id, so they are told apart from real sections by position
                ' 0 rather than by their text.
                listfich.seccion.Items.Add("Todos")
                listfich_Auto.seccion.Items.Add("Todos")
                fichtotal.seccion.Items.Add("Todas")
                fichemp.seccion.Items.Add("Seleccione Seccion")
                Importar_desde_excel.seccion.Items.Add("Seleccione Seccion")
            Case 1
                listfich.seccion.Items.Add("All")
                listfich_Auto.seccion.Items.Add("All")
                fichtotal.seccion.Items.Add("All")
                fichemp.seccion.Items.Add("Selecct Section")
                Importar_desde_excel.seccion.Items.Add("Selecct Section")
            Case 2
                listfich.seccion.Items.Add("Alle")
                listfich_Auto.seccion.Items.Add("Alle")
                fichtotal.seccion.Items.Add("Alle")
                fichemp.seccion.Items.Add("Wählen Sie Abschnitt")
                Importar_desde_excel.seccion.Items.Add("Wählen Sie Abschnitt")
            Case 3
                listfich.seccion.Items.Add("Tots")
                listfich_Auto.seccion.Items.Add("Tots")
                fichtotal.seccion.Items.Add("Tots")
                fichemp.seccion.Items.Add("Seleccioneu Secció")
                Importar_desde_excel.seccion.Items.Add("Seleccioneu Secció")
        End Select


        listfich.seccion.SelectedIndex = 0
        listfich_Auto.seccion.SelectedIndex = 0
        fichtotal.seccion.SelectedIndex = 0
        fichemp.seccion.SelectedIndex = 0
        Importar_desde_excel.seccion.SelectedIndex = 0

        If (Not DBCon2 Is Nothing) Then
            DBCon2.Close()
        End If

        DBCon2.Open()

        Dim SQL1 As MySqlCommand = New MySqlCommand
        SQL1.Connection = DBCon2
        SQL1.CommandText = "SELECT * FROM secciones where ndepartamento = ?id;"
        ' The id is sent as given, so "0" from a department prompt matches only sections with
        ' ndepartamento 0.
        SQL1.Parameters.AddWithValue("?id", id)

        SQL1.CommandType = CommandType.Text
        Dim Reader As IDataReader

        Try
            Reader = SQL1.ExecuteReader()
        Catch
            ' On failure all five lists keep only their prompt, and DBCon2 stays open until the
            ' next call closes it.
            ListBox1.Items.Add("Error " & Err.Description)

            Exit Sub
        End Try

        While Reader.Read()

            listfich.seccion.Items.Add(Reader("id") & " - " & Reader("seccion"))
            listfich_Auto.seccion.Items.Add(Reader("id") & " - " & Reader("seccion"))
            fichtotal.seccion.Items.Add(Reader("id") & " - " & Reader("seccion"))
            fichemp.seccion.Items.Add(Reader("id") & " - " & Reader("seccion"))
            Importar_desde_excel.seccion.Items.Add(Reader("id") & " - " & Reader("seccion"))

        End While

        Reader = Nothing

        DBCon2.Close()

    End Sub


    ''' <summary>
    ''' Resets the altausuario section list to a single "choose a department first" prompt without
    ''' querying the database. It is Private, unlike the other fill methods.
    ''' </summary>
    Private Sub llenarseccionesalta()
        altausuario.seccionalta.Items.Clear()
        Select Case idioma
            Case 0
                altausuario.seccionalta.Items.Add("Escoja Departamento Primero")
            Case 1
                altausuario.seccionalta.Items.Add("Select Department First")
            Case 2
                altausuario.seccionalta.Items.Add("Select First Department")
            Case 3
                altausuario.seccionalta.Items.Add("Escolliu Departament Primer")
        End Select

        altausuario.seccionalta.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Does the same reset for the import screen's section list, which
    ''' llenarsecciones_list_fichajes later fills.
    ''' </summary>
    Public Sub llenarseccionesimport()
        Importar_desde_excel.seccion.Items.Clear()

        Select Case idioma
            Case 0
                Importar_desde_excel.seccion.Items.Add("Escoja Departamento Primero")
            Case 1
                Importar_desde_excel.seccion.Items.Add("Select Department First")
            Case 2
                Importar_desde_excel.seccion.Items.Add("Select First Department")
            Case 3
                Importar_desde_excel.seccion.Items.Add("Escolliu Departament Primer")
        End Select

        Importar_desde_excel.seccion.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Schedules are listed by id only; Guardaralta saves the chosen item itself. In listusu and
    ''' Importar_desde_excel the position equals the schedule id only if Horarios returns ids 1, 2, 3
    ''' in order after the placeholder.
    ''' </summary>
    Public Sub llenarnumhorariosalta()
        ' As in the department fill, all three lists are cleared before the prompt and rows are
        ' added again.
        altausuario.horarioALTA.Items.Clear()
        listusu.horario.Items.Clear()
        Importar_desde_excel.horario.Items.Clear()

        Select Case idioma
            Case 0
                altausuario.horarioALTA.Items.Add("Escoja Horario")
                listusu.horario.Items.Add("Escoja Horario")
                Importar_desde_excel.horario.Items.Add("Escoja Horario")
            Case 1
                altausuario.horarioALTA.Items.Add("Select Schedule ")
                listusu.horario.Items.Add("Select Schedule")
                Importar_desde_excel.horario.Items.Add("Select Schedule")
            Case 2
                altausuario.horarioALTA.Items.Add("Select Time")
                listusu.horario.Items.Add("Select Time")
                Importar_desde_excel.horario.Items.Add("Select Time")
            Case 3
                altausuario.horarioALTA.Items.Add("Escolliu Horari")
                listusu.horario.Items.Add("Escolliu Horari")
                Importar_desde_excel.horario.Items.Add("Escolliu Horari")
        End Select

        ' An idioma outside 0 to 3 adds no prompt, so these SelectedIndex = 0 calls would throw.
        altausuario.horarioALTA.SelectedIndex = 0
        listusu.horario.SelectedIndex = 0
        Importar_desde_excel.horario.SelectedIndex = 0

        ' Closed before reopening for the same reason as in llenardepartamentos.
        If (Not DBCon Is Nothing) Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim cmd As MySqlCommand = New MySqlCommand
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM Horarios"

        cmd.CommandType = CommandType.Text
        Dim Reader As IDataReader

        Try
            Reader = cmd.ExecuteReader()
        Catch
            ListBox1.Items.Add("Error " & Err.Description)

            Exit Sub
        End Try

        While Reader.Read()
            ' Each schedule item is the raw id value read from the row, not text; Guardaralta
            ' converts it with CStr when saving.
            altausuario.horarioALTA.Items.Add(Reader("id"))
            listusu.horario.Items.Add(Reader("id"))
            Importar_desde_excel.horario.Items.Add(Reader("id"))
        End While

        Reader = Nothing

        ' If ExecuteReader failed above, this line is skipped and DBCon stays open.
        DBCon.Close()

    End Sub

End Class
