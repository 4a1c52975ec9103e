' Builds and shows an incident report and related lists on the Form1 partial class. creartablatinc
' drops and rebuilds the working table temporalinc, copies the incidents in the chosen date range
' for one selected user or for every active user, works out each closed incident's duration, and
' keeps a running total. showgrid6 then reads the table back into the listing form's grid and
' marks open incidents in red. empleadosincidencia lists users whose incidents have no end time.
' insertnhorario saves a weekly schedule. Readers are kept open on one shared connection while
' lookups or inserts run on DBCon2 or DBCon3, so the order of opening and closing these
' connections matters.
Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name of the working table, set by creartablatinc and joined into the DROP, CREATE, ALTER and
    ''' INSERT text. showgrid6 names temporalinc directly, so the two must stay the same.
    ''' </summary>
    Private tabla As String

    ''' <summary>
    ''' Reads the user combo and the two date fields from Listadoinci and fills temporalinc with one
    ''' row per matching incident. It then calls showgrid6 and writes the summed hours into the
    ''' thoras label in the current language.
    ''' </summary>
    Public Sub creartablatinc()

        Dim listado = Listadoinci
        Dim nin As String
        ToolStripStatusLabel1.Text = "Procesando..."

        Dim incidencia As String
        Dim fecha As Date
        Dim nombre_incidencia As String
        Dim hora_inicio As Date
        Dim hora_final As Date
        Dim thtotal As Date

        Dim posic As Integer
        Dim comprobaempls As String
        Dim longitud As Integer
        Dim i As Integer
        Dim usuario As String
        Dim mr3 As IDataReader
        Dim codus As String
        Dim mr As IDataReader
        Dim sql2 As String
        Dim finaliz As String
        Dim thcierre As String
        Dim cod As MySqlCommand
        Dim thfinal As Date
        Dim mr2 As IDataReader

        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        tabla = "temporalinc"
        ' The empty Catch absorbs the error MySQL raises when the table does not exist yet, for
        ' example on the first run, so the CREATE below still runs.
        Try
            'BORRAR TABLA
            Dim DBCommand As New MySqlCommand
            DBCommand.CommandText = "drop table " & tabla

            DBCommand.CommandType = CommandType.Text

            DBCommand.Connection = DBCon
            DBCommand.ExecuteNonQuery()
            DBCon.Close()

        Catch
        End Try
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()
        'CREAR TABLA
        Dim fech = Now
        Dim fech2 = Format(fech.Date, "yyyy/mm/dd")
        ' The table starts with only the id key, and each column is added by a separate ALTER.
        ' Every added column is varchar(40), so dates, times and durations are stored as text in
        ' the form CStr produces.
        Dim sqlCreateTable As String = "CREATE TABLE `" & bd & "`.`" & tabla & "` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"

        Dim command As MySqlCommand
        command = New MySqlCommand
        command.CommandText = sqlCreateTable
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        '------------------- COLUMNAS
        'Col1
        Dim sqlCreatecol1 As String
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'COL2
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `usuario` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'COL3
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `fecha` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'COL4
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `incidencia` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'COL5
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `nombre_incidencia` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'COL6
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `Entrada` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'COL7
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `Salida` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        'col8
        sqlCreatecol1 = "ALTER TABLE `" & bd & "`.`" & tabla & "` ADD COLUMN `Horas_de_Incidencia` varchar(40) NULL DEFAULT NULL;"

        command = New MySqlCommand
        command.CommandText = sqlCreatecol1
        command.CommandType = CommandType.Text
        command.Connection = DBCon

        command.ExecuteNonQuery()

        ' Closes the connection after the schema steps; each filling branch below reopens the
        ' connections it needs.
        DBCon.Close()

        '--------------- RELLENAR CAMPOS DE LAS INCIDENCIAS
        longitud = Microsoft.VisualBasic.Len(listado.usuariosempa.SelectedItem.ToString)

        i = 1
        Do While i <= longitud
            comprobaempls = Mid(listado.usuariosempa.SelectedItem.ToString, i, 1)
            If comprobaempls = " " Then
                posic = i - 1
                nin = Mid(listado.usuariosempa.SelectedItem.ToString, 1, posic)
                Exit Do
            End If

            i = i + 1

        Loop

        ' caso de un empleado
        If listado.usuariosempa.SelectedIndex <> 0 Then

            ' The incident reader stays open on DBCon while each insert goes through DBCon2,
            ' because a MySQL connection cannot run a second command while one of its readers is
            ' open.
            If DBCon IsNot Nothing Then DBCon.Close()
            DBCon.Open()

            'SELECCIONA LAS INCIDENCIAS DEL USUARIO SELECCIONADO EN EL COMBO BOX
            Dim lce9 As New MySqlCommand
            lce9.Connection = DBCon

            ' BETWEEN includes both bounds. The bounds are the raw text of the two listing fields,
            ' passed as parameters.
            lce9.CommandText = "SELECT * FROM incidencias where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)"
            lce9.Parameters.AddWithValue("@codusuario", If(nin, ""))
            lce9.Parameters.AddWithValue("@fecha1", listado.fechalistadosemp1.Text)
            lce9.Parameters.AddWithValue("@fecha2", listado.fechalistadosemp2.Text)
            lce9.CommandType = CommandType.Text
            Try
                ' On failure the error goes to ListBox1 and the method returns at once. The table
                ' is left empty, the grid is not refreshed and the status label still reads
                ' "Procesando...".
                mr2 = lce9.ExecuteReader
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            While mr2.Read
                finaliz = ""
                thcierre = ""
                usuario = mr2("usuaRIO")
                incidencia = mr2("incidencia")
                fecha = mr2("fecha")
                nombre_incidencia = mr2("nombre_incidencia")
                ' A placeholder taken from the current time. It is overwritten when Hora_final
                ' converts. When the conversion fails, the row is marked "Abierta" and the
                ' placeholder is never written.
                hora_final = Now.ToShortTimeString
                hora_inicio = mr2("hora_inicio")

                Try

                    ' A NULL Hora_final comes back as DBNull, and converting DBNull to Date
                    ' throws. The Catch turns that into the "Abierta" (open) marker.
                    hora_final = mr2("Hora_final")

                Catch
                    finaliz = "Abierta"
                End Try


                If finaliz = "" Then

                    ' thtotal is declared outside the loop. If sTiempo throws, the duration from
                    ' the previous row is the one that gets added and stored.
                    Try

                        ' An end time before the start time is on the next day: the incident
                        ' went past midnight.
                        thtotal = sTiempo(hora_inicio, If(hora_final < hora_inicio, hora_final.AddDays(1), hora_final))

                    Catch

                    End Try


                    Try

                        ' Only the Hour, Minute and Second parts of each duration are added to the
                        ' running total. Example: 01:30:00 then 02:45:00 gives 04:15:00. thfinal
                        ' starts at Date's default value, so a total past 24 hours moves into the
                        ' next day; 26 hours is 2 January at 02:00, which the label shows as
                        ' 26:00:00. In the all-employees branch one total covers every user.
                        thfinal = thfinal.AddHours(thtotal.Hour)
                        thfinal = thfinal.AddMinutes(thtotal.Minute)

                        thfinal = thfinal.AddSeconds(thtotal.Second)

                    Catch

                    End Try

                Else
                    ' Open incidents get "Abierta" as the exit value and "---" as the hours. They
                    ' add nothing to thfinal.
                    thcierre = "---"
                End If
                ' DBCon2 is closed and reopened for every row, so each insert runs on a fresh
                ' open.
                If DBCon2 IsNot Nothing Then DBCon2.Close()
                DBCon2.Open()

                ' Only the table name is joined into the text; all values go in as parameters.
                ' CStr formats fecha and the times with the current culture, so the stored text
                ' depends on the machine's locale.
                sql2 = ("INSERT INTO " & tabla & " (codusuario,usuario,fecha,incidencia,nombre_incidencia, entrada,salida, horas_de_incidencia) values(@codusuario, @usuario, @fecha, @incidencia, @nombre_incidencia, @entrada, @salida, @horas)")

                cod = New MySqlCommand
                cod.CommandText = sql2
                cod.CommandType = CommandType.Text
                cod.Connection = DBCon2
                ' Stores the code parsed from the combo, not the codusuario read from the incident
                ' row.
                cod.Parameters.AddWithValue("@codusuario", If(nin, ""))
                cod.Parameters.AddWithValue("@usuario", usuario)
                cod.Parameters.AddWithValue("@fecha", CStr(fecha))
                cod.Parameters.AddWithValue("@incidencia", incidencia)
                cod.Parameters.AddWithValue("@nombre_incidencia", nombre_incidencia)
                cod.Parameters.AddWithValue("@entrada", CStr(hora_inicio))
                If finaliz = "" Then
                    cod.Parameters.AddWithValue("@salida", CStr(hora_final))
                    cod.Parameters.AddWithValue("@horas", CStr(thtotal))
                Else
                    cod.Parameters.AddWithValue("@salida", finaliz)
                    cod.Parameters.AddWithValue("@horas", thcierre)
                End If
                cod.ExecuteNonQuery()

                DBCon2.Close()

            End While
            ' The reader must be closed before DBCon is closed and later reopened by showgrid6.
            mr2.Close()
            mr2 = Nothing
            DBCon.Close()

        Else ' caso de todos los empleados

            ' Three connections are open together here: DBCon3 holds the active-user reader, DBCon
            ' holds each user's incident reader, and DBCon2 does the inserts.
            If DBCon3 IsNot Nothing Then DBCon3.Close()
            DBCon3.Open()

            Dim lce As New MySqlCommand
            lce.Connection = DBCon3

            ' Only users with activo = '1' are visited, so incidents of inactive users are left
            ' out when all employees are chosen.
            lce.CommandText = "SELECT id FROM USUARIOS where activo = '1'"
            lce.CommandType = CommandType.Text
            Try
                mr = lce.ExecuteReader
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try


            While mr.Read

                codus = (mr("id"))

                'PRIMERA CONSULTA PARA MONTAR LUEGO UNA TABLA TEMPORAL

                If DBCon IsNot Nothing Then DBCon.Close()
                DBCon.Open()

                Dim lce9 As New MySqlCommand
                lce9.Connection = DBCon

                lce9.CommandText = "SELECT * FROM incidencias where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)"
                ' The user id from USUARIOS is matched against incidencias.codusuario.
                lce9.Parameters.AddWithValue("@codusuario", If(codus, ""))
                lce9.Parameters.AddWithValue("@fecha1", listado.fechalistadosemp1.Text)
                lce9.Parameters.AddWithValue("@fecha2", listado.fechalistadosemp2.Text)
                lce9.CommandType = CommandType.Text
                Try
                    mr3 = lce9.ExecuteReader
                Catch
                    ListBox1.Items.Add("Error " & Err.Description)
                    ' Returning here leaves the outer user reader open on DBCon3.
                    Exit Sub
                End Try
                ' Same per-row logic as the single-user branch; a change to one should be made in
                ' the other too.
                While mr3.Read


                    finaliz = ""
                    thcierre = ""
                    usuario = mr3("usuaRIO")
                    incidencia = mr3("incidencia")
                    fecha = mr3("fecha")
                    nombre_incidencia = mr3("nombre_incidencia")
                    hora_final = Now.ToShortTimeString
                    hora_inicio = mr3("hora_inicio")

                    Try

                        hora_final = mr3("Hora_final")

                    Catch
                        finaliz = "Abierta"
                    End Try


                    If finaliz = "" Then

                        Try

                            thtotal = sTiempo(hora_inicio, If(hora_final < hora_inicio, hora_final.AddDays(1), hora_final))

                        Catch

                        End Try


                        Try

                            thfinal = thfinal.AddHours(thtotal.Hour)
                            thfinal = thfinal.AddMinutes(thtotal.Minute)

                            thfinal = thfinal.AddSeconds(thtotal.Second)

                        Catch

                        End Try

                    Else
                        thcierre = "---"
                    End If

                    If DBCon2 IsNot Nothing Then DBCon2.Close()
                    DBCon2.Open()

                    sql2 = ("INSERT INTO " & tabla & " (codusuario,usuario,fecha,incidencia,nombre_incidencia, entrada,salida, horas_de_incidencia) values(@codusuario, @usuario, @fecha, @incidencia, @nombre_incidencia, @entrada, @salida, @horas)")

                    cod = New MySqlCommand
                    cod.CommandText = sql2
                    cod.CommandType = CommandType.Text
                    cod.Connection = DBCon2
                    ' In this branch the stored code is the user id, not text from the combo.
                    cod.Parameters.AddWithValue("@codusuario", If(codus, ""))
                    cod.Parameters.AddWithValue("@usuario", usuario)
                    cod.Parameters.AddWithValue("@fecha", CStr(fecha))
                    cod.Parameters.AddWithValue("@incidencia", incidencia)
                    cod.Parameters.AddWithValue("@nombre_incidencia", nombre_incidencia)
                    cod.Parameters.AddWithValue("@entrada", CStr(hora_inicio))
                    If finaliz = "" Then
                        cod.Parameters.AddWithValue("@salida", CStr(hora_final))
                        cod.Parameters.AddWithValue("@horas", CStr(thtotal))
                    Else
                        cod.Parameters.AddWithValue("@salida", finaliz)
                        cod.Parameters.AddWithValue("@horas", thcierre)
                    End If
                    cod.ExecuteNonQuery()

                    DBCon2.Close()

                End While
                ' Closes the per-user reader so DBCon can be closed and reopened for the next
                ' user.
                mr3.Close()
                mr3 = Nothing
                DBCon.Close()

            End While
            mr.Close()
            mr = Nothing
            DBCon3.Close()
        End If

        ' Runs only after both branches finish without an early return, so the grid shows the
        ' freshly filled table.
        showgrid6()

        ' idioma 0 to 3 select Spanish, English, German or Catalan text. Any other value leaves
        ' the label unchanged.
        Select Case idioma
            Case 0

                ' thfinal starts at Date.MinValue, so DateDiff in hours from MinValue gives whole
                ' accumulated hours, and the minutes and seconds come from the format. Example: a
                ' total of 4 h 5 min 9 s shows "4:05:09"; the hours are not zero-padded.
                listado.thoras.Text = "Total Horas en Incidencias: " & DateDiff("h", Date.MinValue, thfinal) & Format(thfinal, ":mm:ss")

            Case 1
                listado.thoras.Text = "Total Hours in Incidence: " & DateDiff("h", Date.MinValue, thfinal) & Format(thfinal, ":mm:ss")
            Case 2
                listado.thoras.Text = "Stunden Alle Vorfälle: " & DateDiff("h", Date.MinValue, thfinal) & Format(thfinal, ":mm:ss")
            Case 3
                listado.thoras.Text = "Total Hores en Incidències:" & DateDiff("h", Date.MinValue, thfinal) & Format(thfinal, ":mm:ss")
        End Select



        ' Cleared only on the normal path; the early returns above leave "Procesando..." in place.
        ToolStripStatusLabel1.Text = ""



        listado = Nothing

    End Sub


    ''' <summary>
    ''' Loads every row of temporalinc into DataGrid4 and colours each row by whether its incident
    ''' is still open.
    ''' </summary>
    Private Sub showgrid6()
        Dim listado = Listadoinci

        Dim da As MySqlDataAdapter
        Dim ds As DataSet
        Dim comando As MySqlCommand
        comando = New MySqlCommand
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        comando.Connection = DBCon
        comando.CommandText = "SELECT * FROM temporalinc"
        comando.CommandType = CommandType.Text
        comando.Connection = DBCon
        da = New MySqlDataAdapter(comando)
        ds = New DataSet
        Try
            da.Fill(ds)
            ' Binds the grid to the table's default view, so the columns follow the table's column
            ' order.
            listado.DataGrid4.DataSource = ds.Tables(0).DefaultView

            Dim Row5 As Integer
            Row5 = listado.DataGrid4.RowCount - 1

            Dim i5 As Integer
            Dim finabierta As String
            For i5 = 0 To Row5

                ' Column 7 is Salida (id, codusuario, usuario, fecha, incidencia,
                ' nombre_incidencia, Entrada, Salida), which holds "Abierta" for open incidents.
                finabierta = listado.DataGrid4.Rows(i5).Cells(7).Value.ToString
                If finabierta = "Abierta" Then
                    listado.DataGrid4.Rows(i5).DefaultCellStyle.BackColor = Color.Red
                    listado.DataGrid4.Rows(i5).DefaultCellStyle.ForeColor = Color.White
                Else
                    ' Other rows get explicit white and black colours, so every row has a set
                    ' style after a refresh.
                    listado.DataGrid4.Rows(i5).DefaultCellStyle.BackColor = Color.White
                    listado.DataGrid4.Rows(i5).DefaultCellStyle.ForeColor = Color.Black
                End If

            Next
        Catch
            ' Any error while filling or colouring is logged to ListBox1, and the grid may be only
            ' partly coloured.
            ListBox1.Items.Add("Error " & Err.Description)
        End Try

        listado = Nothing

        DBCon.Close()

    End Sub

    Private Sub EmpleadosEnIncidenciaAcToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub
    ''' <summary>
    ''' Lists one line per open incident (empty or NULL Hora_final) and per matching type
    ''' description from Tipos_Incidencia. Closed incidents are skipped.
    ''' </summary>
    Public Sub empleadosincidencia()
        Dim empleados = empleinci

        empleados.ListBox1.Items.Clear()
        Dim titula As String
        Select Case idioma
            Case 0
                titula = "Empleado,Incidencia"

            Case 1
                titula = "User ,Incidence"
            Case 2
                titula = "Employee, Incidence"
            Case 3
                titula = "Empleat, Incidència"
        End Select

        With empleados.ListBox1

            If DBCon IsNot Nothing Then DBCon.Close()
            DBCon.Open()
            Dim comando As New MySqlCommand
            comando.Connection = DBCon
            Dim hora_final As String
            ' Reads every incident with no date or user filter; each open one triggers a type
            ' lookup.
            comando.CommandText = "SELECT * FROM incidencias"
            comando.CommandType = CommandType.Text

            Dim mr4 As IDataReader
            Dim mr2 As IDataReader
            Dim cod As MySqlCommand
            Try
                mr4 = comando.ExecuteReader
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            While mr4.Read
                hora_final = ""
                ' Lets the form handle pending messages and repaint between rows while the loop
                ' runs.
                Application.DoEvents()

                ' A DBNull value cannot convert to String; the empty Catch absorbs that error.
                Try
                    ' hora_final stays "" when Hora_final is NULL or empty, so the branch below only
                    ' runs for open incidents.
                    hora_final = (mr4("Hora_final"))
                Catch

                End Try
                ' Closed incidents fall into this empty branch and add nothing to the list.
                If hora_final <> "" Then

                Else


                    ' DBCon still holds the incidents reader, so the type lookup runs on DBCon2.
                    If DBCon2 IsNot Nothing Then DBCon2.Close()
                    DBCon2.Open()
                    cod = New MySqlCommand
                    cod.Connection = DBCon2
                    cod.CommandText = "SELECT * FROM Tipos_Incidencia where id = @id;"
                    cod.Parameters.AddWithValue("@id", mr4("incidencia").ToString)

                    cod.CommandType = CommandType.Text

                    Try
                        mr2 = cod.ExecuteReader
                    Catch
                        ListBox1.Items.Add("Error")
                        ' Returning here leaves the incidents reader and DBCon open and the list
                        ' only partly filled.
                        Exit Sub
                    End Try
                    While mr2.Read


                        ' The pair is joined with a comma, and then every comma becomes a tab,
                        ' including commas inside the values. Example: "Ana" and "Baja, médica"
                        ' give "Ana", tab, "Baja", tab, " médica".
                        .Items.Add(Replace((mr4("usuaRIO") & "," & mr2("descripcion")), ",", vbTab))
                    End While
                    mr2.Close()
                    mr2 = Nothing
                    DBCon2.Close()

                End If

            End While

            mr4.Close()
            mr4 = Nothing
            DBCon.Close()
        End With

        empleados = Nothing

    End Sub

    Private Sub NuevoHorarioToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        inicio.Show()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        registro.Show()
    End Sub

    ''' <summary>
    ''' Saves one Horarios row from the Nhorario form. For each day, from index 0 to 6, it stores
    ''' two entry/exit time pairs and a working-day flag.
    ''' </summary>
    Public Sub insertnhorario()
        Dim Nhora = Nhorario
        Dim lunes, martes, miercoles, jueves, viernes, sabado, domingo As Integer

        ' Integer locals start at 0, so a day whose box is unchecked is stored as "0" and a
        ' checked day as "1".
        If Nhora.labo_0.Checked = True Then
            lunes = 1
        End If
        If Nhora.labo_1.Checked = True Then
            martes = 1
        End If
        If Nhora.labo_2.Checked = True Then
            miercoles = 1
        End If
        If Nhora.labo_3.Checked = True Then
            jueves = 1
        End If
        If Nhora.labo_4.Checked = True Then
            viernes = 1
        End If
        If Nhora.labo_5.Checked = True Then
            sabado = 1
        End If
        If Nhora.labo_6.Checked = True Then
            domingo = 1
        End If


        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        ' 35 columns, 5 for each of the seven days: entry 1, exit 1, entry 2, exit 2, and the
        ' flag. The day letters L, M, X, J, V, S, D line up with the control suffixes 0 to 6.
        Dim consulta As String = _
        "INSERT INTO Horarios(LHE1,LHS1,LHE2,LHS2,LL,MHE1,MHS1,MHE2,MHS2,ML,XHE1,XHS1,XHE2,XHS2,XL,JHE1,JHS1,JHE2,JHS2,JL,VHE1,VHS1,VHE2,VHS2,VL,SHE1,SHS1,SHE2,SHS2,SL,DHE1,DHS1,DHE2,DHS2,DL) " _
        & "values(@LHE1,@LHS1,@LHE2,@LHS2,@LL,@MHE1,@MHS1,@MHE2,@MHS2,@ML,@XHE1,@XHS1,@XHE2,@XHS2,@XL,@JHE1,@JHS1,@JHE2,@JHS2,@JL,@VHE1,@VHS1,@VHE2,@VHS2,@VL,@SHE1,@SHS1,@SHE2,@SHS2,@SL,@DHE1,@DHS1,@DHE2,@DHS2,@DL)"

        Dim comando As New MySqlCommand
        comando.CommandText = consulta
        comando.CommandType = CommandType.Text
        comando.Connection = DBCon
        ' The times are passed as the raw text of the fields; nothing in this method checks their
        ' format.
        comando.Parameters.AddWithValue("@LHE1", Nhora.hentr1_0.Text)
        comando.Parameters.AddWithValue("@LHS1", Nhora.hsal1_0.Text)
        comando.Parameters.AddWithValue("@LHE2", Nhora.hentr2_0.Text)
        comando.Parameters.AddWithValue("@LHS2", Nhora.hsal2_0.Text)
        comando.Parameters.AddWithValue("@LL", CStr(lunes))
        comando.Parameters.AddWithValue("@MHE1", Nhora.hentr1_1.Text)
        comando.Parameters.AddWithValue("@MHS1", Nhora.hsal1_1.Text)
        comando.Parameters.AddWithValue("@MHE2", Nhora.hentr2_1.Text)
        comando.Parameters.AddWithValue("@MHS2", Nhora.hsal2_1.Text)
        comando.Parameters.AddWithValue("@ML", CStr(martes))
        comando.Parameters.AddWithValue("@XHE1", Nhora.hentr1_2.Text)
        comando.Parameters.AddWithValue("@XHS1", Nhora.hsal1_2.Text)
        comando.Parameters.AddWithValue("@XHE2", Nhora.hentr2_2.Text)
        comando.Parameters.AddWithValue("@XHS2", Nhora.hsal2_2.Text)
        comando.Parameters.AddWithValue("@XL", CStr(miercoles))
        comando.Parameters.AddWithValue("@JHE1", Nhora.hentr1_3.Text)
        comando.Parameters.AddWithValue("@JHS1", Nhora.hsal1_3.Text)
        comando.Parameters.AddWithValue("@JHE2", Nhora.hentr2_3.Text)
        comando.Parameters.AddWithValue("@JHS2", Nhora.hsal2_3.Text)
        comando.Parameters.AddWithValue("@JL", CStr(jueves))
        comando.Parameters.AddWithValue("@VHE1", Nhora.hentr1_4.Text)
        comando.Parameters.AddWithValue("@VHS1", Nhora.hsal1_4.Text)
        comando.Parameters.AddWithValue("@VHE2", Nhora.hentr2_4.Text)
        comando.Parameters.AddWithValue("@VHS2", Nhora.hsal2_4.Text)
        comando.Parameters.AddWithValue("@VL", CStr(viernes))
        comando.Parameters.AddWithValue("@SHE1", Nhora.hentr1_5.Text)
        comando.Parameters.AddWithValue("@SHS1", Nhora.hsal1_5.Text)
        comando.Parameters.AddWithValue("@SHE2", Nhora.hentr2_5.Text)
        comando.Parameters.AddWithValue("@SHS2", Nhora.hsal2_5.Text)
        comando.Parameters.AddWithValue("@SL", CStr(sabado))
        comando.Parameters.AddWithValue("@DHE1", Nhora.hentr1_6.Text)
        comando.Parameters.AddWithValue("@DHS1", Nhora.hsal1_6.Text)
        comando.Parameters.AddWithValue("@DHE2", Nhora.hentr2_6.Text)
        comando.Parameters.AddWithValue("@DHS2", Nhora.hsal2_6.Text)
        comando.Parameters.AddWithValue("@DL", CStr(domingo))
        ' There is no Try here, so a database error goes to the caller and DBCon stays open.
        comando.ExecuteNonQuery()

        DBCon.Close()
        Nhora = Nothing

    End Sub

    Private Sub ListadoDeHorariosToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub
End Class
