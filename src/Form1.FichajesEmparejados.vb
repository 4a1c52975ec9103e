Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the table `temporal` with one row per entry and exit pair and one total row per
    ''' employee, then shows the totals and the pay on fichemp. The employees come from the
    ''' usuariosempa selection, or else from a department, a department plus section, or all
    ''' active users.
    ''' </summary>
    Sub creartablatempfichajesemparaejados()
        ' These three shared counters start at zero for the run. Each pair zeroes them again right
        ' before its main sTiempo call, so nothing left in them from earlier use reaches the first
        ' pair.
        horas_tiempo = 0
        minutos_tiempo = 0
        segundos_tiempo = 0
        ' i and j are 1-based character positions for the first-space scans over the combo texts.
        ' Mid also counts from 1, so position 1 is the first character of the item.
        Dim i As Integer
        Dim j As Integer
        ' Sqlquery lists employees on DBCon3, Sqlquery1 reads one employee's clockings on DBCon,
        ' and SqlQuery2 inserts shift rows on DBCon2. Each of the three connections carries one
        ' job, so a reader is never shared with an insert.
        Dim Sqlquery As MySqlCommand
        Dim Sqlquery1 As MySqlCommand
        Dim SqlQuery2 As MySqlCommand
        ' id holds USUARIOS.id in the three list branches. It is the filter for that employee's
        ' clockings and the codusuario stored on both the shift rows and the total row.
        Dim id As String
        ' es holds the ES column of the current clocking row and chooses between the entry
        ' handling and the exit handling.
        Dim es As String
        Dim fecha As String
        ' anticipo and retraso hold the current row's values. Only their Hour, Minute and Second
        ' reach the sums, and a failed read sets them to Nothing, which adds 00:00:00.
        Dim anticipo As Date
        Dim retraso As Date
        ' These are the running sums for retraso and anticipo. As unassigned Date locals they
        ' begin at 0001-01-01 00:00:00, so in the single-employee branch, which never sets them,
        ' they still start from zero.
        Dim fecha_Adelanto_entrada As Date
        Dim fecha_Adelanto_salida As Date
        ' fechaentrada is the full moment of the latest entry and fechaentradastring is its date
        ' text as read. Both carry over to every exit that follows, until another entry replaces
        ' them.
        Dim fechaentrada As Date
        Dim fechaentradastring As String
        ' dia keeps the exit row's date text for the Fecha_Salida column of the shift row.
        Dim dia As String
        Dim hora As Date
        Dim usuario As String
        ' Horas_trabajadas is one pair's worked time held as a Date. It is not cleared between
        ' pairs, but each pair assigns it again before use, either from the main sTiempo call or
        ' from the fallback.
        Dim Horas_trabajadas As Date
        Dim horas_trabajadas3 As Date
        ' horas_totales sums one employee's pairs, and horas_totales_todos sums every employee's
        ' horas_totales. Both count time as an offset from 0001-01-01, so 26 hours is held as
        ' 0001-01-02 02:00:00.
        Dim horas_totales As Date
        Dim horas_totales_todos As Date
        ' horasTrabajadas_texto is the text stored as a shift row's worked time in the all-users
        ' branch only.
        Dim horasTrabajadas_texto As String
        Dim salida As Date
        ' salida is the exit time, and fechafinal is the full exit moment built from the exit
        ' row's fecha and hora.
        Dim fechafinal As Date
        ' These are the department and section codes cut from the two combos. They feed the
        ' USUARIOS filters of the department and section branches.
        Dim departamento As String
        Dim seccion As String
        ' iguales is reused as a text length, first of the combo items and later of the n_hora
        ' text.
        Dim iguales As Integer
        ' The department and section codes are read before any branch runs. Both combos
        ' therefore need a selected item even for a single-employee report, since
        ' SelectedItem.ToString is called on them.
        iguales = Len(fichemp.departamento.SelectedItem.ToString)
        j = 1
        While j <= iguales
            Dim buscador As String
            ' The code is the text before the first space of the item; for example, "12
            ' Almacen" gives "12". An item without a space leaves departamento unassigned.
            buscador = Mid(fichemp.departamento.SelectedItem.ToString, j, 1)
            If buscador = " " Then
                ' j − 1 leaves out the space itself. A department item that starts with a space
                ' therefore gives an empty department code.
                departamento = Mid(fichemp.departamento.SelectedItem.ToString, 1, j - 1)
                Exit While
            End If
            j = j + 1
        End While

        ' Same first-space rule for the section code; an item without a space leaves seccion
        ' unassigned.
        iguales = Len(fichemp.seccion.SelectedItem.ToString)
        j = 1
        While j <= iguales
            Dim buscador As String
            buscador = Mid(fichemp.seccion.SelectedItem.ToString, j, 1)
            If buscador = " " Then
                ' As with the department, a section item that starts with a space gives an empty
                ' section code.
                seccion = Mid(fichemp.seccion.SelectedItem.ToString, 1, j - 1)
                Exit While

            End If
            j = j + 1
        End While

        ' This is today's date as text. Inside every clocking loop, fecha is reassigned from each
        ' row's fecha column.
        fecha = Format(Now.Date, "yyyy/MM/dd")

        Dim creara_tablatemp As String
        ' This table name is joined into every DROP, CREATE, ALTER and INSERT statement in this
        ' method, always inside backticks in the CREATE, ALTER and INSERT text.
        creara_tablatemp = "temporal"

        ' Same language numbering as the labels at the end. Any other idioma leaves the status
        ' text unchanged.
        Select Case idioma
            Case 0 : ToolStripStatusLabel1.Text = "Procesando..."
            Case 1 : ToolStripStatusLabel1.Text = "Procesing..."
            Case 2 : ToolStripStatusLabel1.Text = "Processing ..."
            Case 3 : ToolStripStatusLabel1.Text = "Processant ..."
        End Select

        Try
            ' Open throws if the connection is already open, so it is closed first. The same
            ' pattern is used before every Open below.
            If DBCon IsNot Nothing Then DBCon.Close()
            DBCon.Open()
            Dim sqlquery20 As New MySqlCommand
            ' Drops the table left by the previous run. On the first run the table does not
            ' exist, and that error is swallowed. If the drop fails for any other reason, the
            ' CREATE below throws.
            sqlquery20.CommandText = "drop table " + creara_tablatemp
            sqlquery20.CommandType = CommandType.Text
            sqlquery20.Connection = DBCon
            ' If the DROP throws, the Close after it is skipped. The Close that comes before the
            ' next Open below takes care of the connection left open.
            sqlquery20.ExecuteNonQuery()
            DBCon.Close()
        Catch

        End Try

        If DBCon IsNot Nothing Then DBCon.Close()
        ' The CREATE and every ALTER run on this single open connection. It stays open until the
        ' last column has been added.
        DBCon.Open()
        ' The table starts with only the auto-increment id, and the report columns are added
        ' one by one below. The id keeps insertion order: each employee's shift rows, then
        ' that employee's total row.
        Dim QueryCreacion As String
        ' A new command object is made for each statement, and each one is given the same open
        ' DBCon.
        Dim Sqlcrearquina As MySqlCommand
        'crear tabla si no existe
        QueryCreacion = "CREATE TABLE `" + creara_tablatemp + "` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' The CREATE gives id AUTO_INCREMENT as primary key. No INSERT below sets id, so MySQL
        ' numbers the rows 1, 2, 3… in the order they are written.
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        ' Unlike the DROP, a failure here is not caught. The method then ends with the exception
        ' and no rows are written.
        Sqlcrearquina.ExecuteNonQuery()

        ' Every report column is varchar, so dates and times are stored as the text built
        ' here. usuario takes 140 characters and the others take 40.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"
        ' codusuario holds the employee code. In the single-employee branch it is the code cut
        ' from the usuariosempa item, and in the list branches it is USUARIOS.id.
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' usuario holds the employee name on shift rows. On total rows it holds the " Total horas
        ' trabajadas " label followed by the name, which needs the larger size.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `usuario` varchar(140) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' Fecha_entrada receives the entry row's fecha text exactly as read, and total rows store
        ' an empty string there.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Fecha_entrada` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' Entrada receives the entry time converted with CStr, and it is empty on total rows.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Entrada` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' Fecha_Salida receives the exit row's fecha text, and it is empty on total rows.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Fecha_Salida` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' Salida receives the exit time converted with CStr, and it is empty on total rows.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Salida` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' Horas_Trabajadas holds the worked time of one entry and exit pair on shift rows. Total
        ' rows leave it empty.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' Total_Horas_Trabajadas is filled only on total rows, with the employee's summed time
        ' written as hours:minutes:seconds.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Total_Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' The INSERTs spell this column horas_laborables. MySQL column names are not
        ' case-sensitive, so the names still match.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Horas_LaborabLes` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        Sqlcrearquina.ExecuteNonQuery()

        ' Horas_Extra holds the space-free text returned by sTiempo for the expected time and the
        ' worked time. It holds "0" when that call throws.
        QueryCreacion = "ALTER TABLE `" + creara_tablatemp + "` ADD COLUMN `Horas_Extra` varchar(40) NULL DEFAULT NULL;"
        Sqlcrearquina = New MySqlCommand
        Sqlcrearquina.CommandText = QueryCreacion
        Sqlcrearquina.CommandType = CommandType.Text
        Sqlcrearquina.Connection = DBCon
        ' Once this last ALTER runs, the table has eleven columns: id plus the ten report columns
        ' that every INSERT lists.
        Sqlcrearquina.ExecuteNonQuery()

        'insertar datos

        DBCon.Close()

        ' Index 0 of usuariosempa means no single employee. Any other index, including −1 for
        ' no selection, takes the single-employee branch.
        With fichemp
            'miramos si esta seleccionado el nombre de un empleado
            If .usuariosempa.SelectedIndex <> 0 Then
                ' codusuario1 is used both as the clocking filter and as the codusuario stored on
                ' every row this branch writes.
                Dim codusuario1 As String
                ' Same first-space rule for the employee code; an item without a space leaves
                ' codusuario1 unassigned.
                iguales = Len(.usuariosempa.SelectedItem.ToString)
                i = 1
                While i <= iguales
                    Dim buscador As String
                    buscador = Mid(.usuariosempa.SelectedItem.ToString, i, 1)
                    If buscador = " " Then
                        ' For an item whose text begins with "7 " this gives "7". That text must
                        ' equal fichajes.codusuario for any clocking to be found.
                        codusuario1 = Mid(.usuariosempa.SelectedItem.ToString, 1, i - 1)

                        Exit While
                    End If
                    i = i + 1
                End While

                Dim comando As New MySqlCommand
                If DBCon IsNot Nothing Then DBCon.Close()
                ' DBCon carries this branch's clocking reader until the read loop ends.
                DBCon.Open()

                comando.Connection = DBCon
                ' BETWEEN includes both dates. The bounds are the text of the two date fields,
                ' passed as strings for MySQL to compare with fecha.
                comando.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, TIME(Hora) ASC"
                ' The code text is compared with fichajes.codusuario.
                comando.Parameters.AddWithValue("@codusuario", codusuario1)
                comando.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                comando.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)

                comando.CommandType = CommandType.Text
                Dim myReader As IDataReader

                ' Exit Sub leaves the partly filled table and the processing text in the
                ' status bar as they are.
                Try
                    myReader = comando.ExecuteReader
                Catch myerror As Exception
                    ListBox1.Items.Add("Error " & Err.Description)
                    Exit Sub
                End Try
                ' Each row is one clocking of this employee. An entry updates the pending entry,
                ' and each exit writes one shift row straight away.
                While myReader.Read
                    ' The name stored with each shift comes from the clocking row, not from
                    ' USUARIOS.
                    usuario = myReader("usuaRIO")
                    ' The ES value is read into a String and decides the row's role below.
                    es = myReader("ES")
                    ' fecha takes the row's date text. The pairing below reads fecha again from
                    ' the reader, not from this variable.
                    fecha = myReader("fecha")

                    Try
                        ' A null or non-date retraso throws on the cast and counts as no
                        ' time. The same applies to anticipo below.
                        retraso = myReader("retraso")
                    Catch
                        ' Nothing for a Date is 0001-01-01 00:00:00, so its Hour, Minute and
                        ' Second add zero to the sums.
                        retraso = Nothing
                    End Try
                    Try
                        anticipo = myReader("anticipo")
                    Catch
                        anticipo = Nothing
                    End Try
                    ' Rows come ordered by date and then time, so each exit is paired with the
                    ' latest entry read before it. Any ES value other than exactly "Entrada"
                    ' counts as an exit. Two exits in a row both use the same entry.
                    If es = "Entrada" Then
                        ' A second entry before any exit replaces hora and fechaentrada. Only the
                        ' latest entry is paired, and the earlier one produces no row.
                        hora = myReader("hora")

                        Try
                            ' This text is stored unchanged as Fecha_entrada on the shift row that
                            ' the next exit writes.
                            fechaentradastring = myReader("fecha")
                            ' The date and time are joined as text and converted back to a
                            ' Date, so the result depends on how both columns print in the
                            ' current culture. If this fails, the earlier entry moment and
                            ' entry date text stay in place for the next exit.
                            fechaentrada = myReader("fecha") & " " & myReader("hora")
                        Catch myerror As Exception

                        End Try

                        Try
                            ' Each entry row adds its retraso and anticipo to the running
                            ' sums. Only the Hour, Minute and Second parts are used, so the
                            ' date part of those values is ignored.
                            fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                            fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                            fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                            fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                            fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                            fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)


                        Catch myerror As Exception
                            ' A failure while adding shows the error, and the loop goes on with
                            ' the next row. The sums keep whatever was added before the failing
                            ' step.
                            gestion_de_error(myerror.ToString)
                            MsgBox("Error " & myerror.ToString)
                        End Try

                    Else

                        ' salida keeps only this exit's time. It goes to the Salida column and
                        ' also serves as the first argument of the fallback calculation.
                        salida = myReader("hora")

                        dia = myReader("fecha")
                        ' This is the same text join as for the entry, but it is not inside a
                        ' Try. A value that does not convert ends the whole report with an
                        ' exception.
                        fechafinal = myReader("fecha") & " " & myReader("hora")


                        Try
                            ' These shared counters are zeroed before every sTiempo call. The
                            ' all-users branch reads them back after the call.
                            horas_tiempo = 0
                            minutos_tiempo = 0
                            segundos_tiempo = 0
                            ' The result of sTiempo goes through CDate, so it must be text
                            ' CDate can read. Any exception falls to the fallback below.
                            Horas_trabajadas = CDate(sTiempo(fechaentrada, fechafinal))
                        Catch myerror As Exception
                            Try
                                ' Fallback when the first sTiempo call throws: 24 hours minus
                                ' the result of sTiempo(salida, hora), subtracted part by
                                ' part. A result of 16:00:00 gives 08:00:00. If this call also
                                ' throws, Horas_trabajadas stays at 00:00:00 and an error box
                                ' is shown.
                                Horas_trabajadas = "00:00:00"
                                Dim horas_trabajadas2 As Date
                                horas_trabajadas2 = CDate(sTiempo(salida, hora))

                                Horas_trabajadas = Horas_trabajadas.AddHours(24)
                                Horas_trabajadas = Horas_trabajadas.AddHours(-horas_trabajadas2.Hour)
                                Horas_trabajadas = Horas_trabajadas.AddMinutes(-horas_trabajadas2.Minute)
                                Horas_trabajadas = Horas_trabajadas.AddSeconds(-horas_trabajadas2.Second)


                                horas_trabajadas3 = horas_trabajadas3.AddHours(Horas_trabajadas.Hour)
                                horas_trabajadas3 = horas_trabajadas3.AddMinutes(Horas_trabajadas.Minute)
                                horas_trabajadas3 = horas_trabajadas3.AddSeconds(Horas_trabajadas.Second)
                            Catch myerror2 As Exception
                                ' After this report, processing goes on, and the shift row is
                                ' still inserted below with the 00:00:00 value.
                                gestion_de_error(myerror2.ToString)
                                MsgBox("Error " & myerror2.ToString)
                            End Try

                        End Try

                        Try
                            ' Only the Hour, Minute and Second of the pair are added, so each
                            ' pair adds at most 23:59:59 to horas_totales.
                            horas_totales = horas_totales.AddHours(Horas_trabajadas.Hour)
                            horas_totales = horas_totales.AddMinutes(Horas_trabajadas.Minute)
                            horas_totales = horas_totales.AddSeconds(Horas_trabajadas.Second)

                            ' The exit row's own retraso and anticipo are added here as well,
                            ' so every clocking row contributes its values once.
                            fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                            fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                            fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                            fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                            fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                            fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)

                        Catch myerror As Exception
                            ' An exception here does not stop the insert below. The pair's row is
                            ' still written; only the sums may be short.
                            gestion_de_error(myerror.ToString)
                            MsgBox("Error " & myerror.ToString)
                        End Try

                        ' Inserts go through DBCon2 because DBCon still has myReader open, and
                        ' a MySqlConnection cannot run another command while a reader is open
                        ' on it.
                        If DBCon2 IsNot Nothing Then DBCon2.Close()
                        ' DBCon2 is opened and closed once per shift row, so it is never left open
                        ' from one row to the next.
                        DBCon2.Open()
                        ' Shift rows leave Total_Horas_Trabajadas, Horas_LaborabLes and
                        ' Horas_Extra as empty strings. Only total rows fill them.
                        SqlQuery2 = New MySqlCommand
                        'insertamos los datos de la hora de entrada y salida
                        SqlQuery2.CommandText = "INSERT INTO `" + creara_tablatemp + "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                        ' Every shift row in this branch carries the same employee code. That code
                        ' also links these rows to the total row written after the loop.
                        SqlQuery2.Parameters.AddWithValue("@codusuario", codusuario1)
                        SqlQuery2.Parameters.AddWithValue("@usuario", usuario)
                        SqlQuery2.Parameters.AddWithValue("@fecha_entrada", fechaentradastring)
                        ' CStr formats the Date values with the current culture, so the stored
                        ' entry, exit and worked times follow the machine's settings.
                        SqlQuery2.Parameters.AddWithValue("@entrada", CStr(hora))
                        SqlQuery2.Parameters.AddWithValue("@fecha_salida", dia)
                        SqlQuery2.Parameters.AddWithValue("@salida", CStr(salida))
                        SqlQuery2.Parameters.AddWithValue("@horas_trabajadas", CStr(Horas_trabajadas))

                        SqlQuery2.CommandType = CommandType.Text
                        SqlQuery2.Connection = DBCon2
                        ' This insert is not inside a Try. An exception here ends the report part
                        ' way, with DBCon still holding the open reader.
                        SqlQuery2.ExecuteNonQuery()
                        DBCon2.Close()

                    End If
                End While
                myReader = Nothing
                DBCon.Close()
                ' This adds the employee's time as a TimeSpan measured from 0001-01-01. For
                ' example, 30:15:00 held as 0001-01-02 06:15:00 adds 1 day, 6 hours and 15
                ' minutes.
                horas_totales_todos = horas_totales_todos.Add(horas_totales - Date.MinValue)

                'CALCULO PARA PONER HORA TRABAJADA ..........................
                Dim horastrab As String
                ' These locals are text, so each part can be zero-padded by checking its Len and
                ' then joined with colons.
                horastrab = "0"
                Dim months As String
                months = "0"
                Dim minutes As String
                minutes = "0"
                Dim seconds1 As String
                seconds1 = "0"
                Dim day As Integer
                Dim month As Integer
                ' The Month and Day of the sum are read to turn its offset from 0001-01-01 into a
                ' whole-day count.
                month = horas_totales.Month
                day = horas_totales.Day

                ' Past 31 days the sum moves into later months and Day starts again at 1, so
                ' the day is counted from 0001-01-01 instead. For example, 800 h is held as
                ' 0001-02-03 08:00:00: 33 whole days, day 34, and 24 × 33 + 8 = 800.
                If month > 1 Then
                    day = (horas_totales - Date.MinValue).Days + 1
                End If

                If day > 1 Then
                    ' months is a String, so the Integer product is stored as its text.
                    ' Int(months) below turns it back into a number before the Hour is added.
                    months = 24 * (day - 1)
                End If

                ' Date arithmetic starts at 0001-01-01, so hours beyond one day spill into
                ' Day. The total hour count is 24 × (Day − 1) + Hour. For example, 30 h 15 min
                ' is held as day 2, 06:15:00, which gives 24 × 1 + 6 = 30.
                months = Int(months) + horas_totales.Hour

                ' Pads a single digit to two, so 5 hours prints as "05". Counts of two or more
                ' digits are left as they are.
                If Len(months) = 1 Then
                    months = "0" + months
                End If

                ' Minute and Second are always 0 to 59, so at most one zero is ever added in
                ' front.
                minutes = horas_totales.Minute

                If Len(minutes) = 1 Then
                    minutes = "0" + minutes
                End If

                seconds1 = horas_totales.Second

                If Len(seconds1) = 1 Then
                    seconds1 = "0" + seconds1
                End If

                ' With no clocking pairs this is "00:00:00".
                horastrab = months + ":" + minutes + ":" + seconds1
                Dim horasaldia_tabajadas As String
                Dim horasaldia_tabajadas_calculo As Date
                Dim horas_laborables As Integer
                Dim retraso_resta As Integer
                Dim minutos2 As Integer
                Dim minutos_resta As Integer
                ' The expected-time Date starts at 0001-01-01 00:00:00, the same zero point as
                ' horas_totales, before the days and time from n_hora are added to it.
                horasaldia_tabajadas = "0"
                horasaldia_tabajadas_calculo = Nothing
                'Calculo de las horas laborables

                .n_hora.Text = Replace(.n_hora.Text, " ", "")
                ' Spaces were removed from n_hora just above. Only lengths 8, 9 and 10 are
                ' read, as "HH:MM:SS", "HHH:MM:SS" and "HHHH:MM:SS". Any other length leaves
                ' hours, minutes and seconds at 0. The cleaned text is also what gets stored
                ' as horas_laborables.
                iguales = Len(.n_hora.Text)
                If iguales = 8 Then
                    ' Two-digit hours. The count is split into whole days (retraso_resta) and
                    ' the remaining hours, because a Date can hold at most 23 in Hour. For
                    ' example, 30 becomes 1 day and 6 hours.
                    horas_laborables = Int(Mid(.n_hora.Text, 1, 2))
                    ' Below 24 the hours fit in a single day, so no whole days are split off.
                    ' "08:00:00" keeps 8 hours and 0 days.
                    If horas_laborables < 24 Then
                        retraso_resta = 0
                    ElseIf horas_laborables > 24 And horas_laborables < 48 Then
                        horas_laborables = horas_laborables - 24
                        retraso_resta = 1

                    ElseIf horas_laborables > 48 And horas_laborables < 72 Then
                        ' For example, 50 hours fall here: 50 − 48 = 2 hours with retraso_resta 2.
                        ' The expected time then becomes 2 days and 2 hours.
                        horas_laborables = horas_laborables - 48
                        retraso_resta = 2

                    ElseIf horas_laborables > 72 And horas_laborables < 96 Then
                        horas_laborables = horas_laborables - 72
                        retraso_resta = 3

                    ElseIf horas_laborables > 96 And horas_laborables < 110 Then
                        horas_laborables = horas_laborables - 96
                        retraso_resta = 4

                    ElseIf horas_laborables > 110 And horas_laborables < 124 Then
                        horas_laborables = horas_laborables - 110
                        retraso_resta = 5

                    ElseIf horas_laborables > 124 And horas_laborables < 140 Then
                        horas_laborables = horas_laborables - 124
                        retraso_resta = 6

                    ElseIf horas_laborables > 140 And horas_laborables < 168 Then
                        horas_laborables = horas_laborables - 140
                        retraso_resta = 7
                    End If
                    ' Minutes are at characters 4 and 5, seconds at 7 and 8. These must be
                    ' digits, because Int on other text throws and nothing here catches it.
                    minutos2 = Int(Mid(.n_hora.Text, 4, 2))
                    ' minutos_resta holds the seconds. For "30:15:45", minutos2 is 15 and
                    ' minutos_resta is 45.
                    minutos_resta = Int(Mid(.n_hora.Text, 7, 2))
                ElseIf iguales = 9 Then
                    ' Three-digit hours; minutes and seconds sit one character further to the
                    ' right.
                    horas_laborables = Int(Mid(.n_hora.Text, 1, 3))

                    Select Case horas_laborables
                        Case horas_laborables < 24
                            retraso_resta = 0
                        Case horas_laborables > 24 And horas_laborables < 48
                            horas_laborables = horas_laborables - 24
                            retraso_resta = 1
                        Case horas_laborables > 48 And horas_laborables < 72
                            horas_laborables = horas_laborables - 48
                            retraso_resta = 2
                        Case horas_laborables > 72 And horas_laborables < 96
                            horas_laborables = horas_laborables - 72
                            retraso_resta = 3
                        Case horas_laborables > 96 And horas_laborables < 110
                            horas_laborables = horas_laborables - 96
                            retraso_resta = 4
                        Case horas_laborables > 110 And horas_laborables < 124
                            horas_laborables = horas_laborables - 110
                            retraso_resta = 5
                        Case horas_laborables > 124 And horas_laborables < 140
                            horas_laborables = horas_laborables - 124
                            retraso_resta = 6
                        Case horas_laborables > 140 And horas_laborables < 168
                            horas_laborables = horas_laborables - 140
                            retraso_resta = 7

                    End Select
                    ' For "120:30:15", this reads 30 minutes from characters 5 and 6 and 15
                    ' seconds from characters 8 and 9.
                    minutos2 = Int(Mid(.n_hora.Text, 5, 2))
                    minutos_resta = Int(Mid(.n_hora.Text, 8, 2))
                ElseIf iguales = 10 Then
                    ' Four-digit hours; minutes and seconds sit two characters further to the
                    ' right than in the eight-character form.
                    horas_laborables = Int(Mid(.n_hora.Text, 1, 4))

                    Select Case horas_laborables
                        Case horas_laborables < 24
                            retraso_resta = 0
                        Case horas_laborables > 24 And horas_laborables < 48
                            horas_laborables = horas_laborables - 24
                            retraso_resta = 1
                        Case horas_laborables > 48 And horas_laborables < 72
                            horas_laborables = horas_laborables - 48
                            retraso_resta = 2
                        Case horas_laborables > 72 And horas_laborables < 96
                            horas_laborables = horas_laborables - 72
                            retraso_resta = 3
                        Case horas_laborables > 96 And horas_laborables < 110
                            horas_laborables = horas_laborables - 96
                            retraso_resta = 4
                        Case horas_laborables > 110 And horas_laborables < 124
                            horas_laborables = horas_laborables - 110
                            retraso_resta = 5
                        Case horas_laborables > 124 And horas_laborables < 140
                            horas_laborables = horas_laborables - 124
                            retraso_resta = 6
                        Case horas_laborables > 140 And horas_laborables < 168
                            horas_laborables = horas_laborables - 140
                            retraso_resta = 7

                    End Select
                    ' For "1000:30:15", this reads 30 minutes from characters 6 and 7 and 15
                    ' seconds from characters 9 and 10.
                    minutos2 = Int(Mid(.n_hora.Text, 6, 2))
                    minutos_resta = Int(Mid(.n_hora.Text, 9, 2))
                End If

                ' Builds the expected time as a Date counted from 0001-01-01, as whole days
                ' plus the remaining time. This is the same form horas_totales has, so both
                ' values handed to sTiempo match. "30:15:00" becomes 0001-01-02 06:15:00.
                horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddDays(retraso_resta)
                horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddHours(horas_laborables)
                horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddMinutes(minutos2)
                horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddSeconds(minutos_resta)

                ' If sTiempo throws, the extra-hours text stays "0". Spaces are then stripped
                ' from whatever text it returned before storing it.
                Try
                    ' Both arguments are offsets from 0001-01-01. The expected time from n_hora
                    ' goes first and the employee's summed worked time goes second.
                    horasaldia_tabajadas = sTiempo(horasaldia_tabajadas_calculo, horas_totales)
                Catch ex1 As Exception

                End Try

                horasaldia_tabajadas = Replace(horasaldia_tabajadas, " ", "")

                If DBCon2 IsNot Nothing Then DBCon2.Close()
                ' DBCon2 is opened freshly for the single total row of this employee.
                DBCon2.Open()
                Dim Sqltotalhoras As New MySqlCommand
                Sqltotalhoras.CommandText = "INSERT INTO `" & creara_tablatemp & "`(codusuario,usuario,fecha_entrada,entrada,fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
                ' The total row reuses codusuario1, so it shares the code of the shift rows.
                ' Because it is inserted last, it has the highest id among them.
                Sqltotalhoras.Parameters.AddWithValue("@codusuario", codusuario1)
                ' The leading space in the label and the empty shift columns mark this as the
                ' employee's total row. If no clocking was found, usuario was never assigned
                ' in this branch and only the label is stored.
                Sqltotalhoras.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & usuario)
                ' Hours here are not capped at 24; for example, "30:15:00".
                Sqltotalhoras.Parameters.AddWithValue("@total_horas", horastrab)
                Sqltotalhoras.Parameters.AddWithValue("@horas_laborables", .n_hora.Text)
                ' This stores the space-free sTiempo text, or "0" when sTiempo threw.
                Sqltotalhoras.Parameters.AddWithValue("@horas_extra", horasaldia_tabajadas)
                Sqltotalhoras.CommandType = CommandType.Text
                Sqltotalhoras.Connection = DBCon2
                ' This insert is not caught either. A failure here ends the method before the pay
                ' and the labels are set.
                Sqltotalhoras.ExecuteNonQuery()
                DBCon2.Close()

            ' A department with section index 0 covers all active users of that department. A
            ' section only counts together with a department. Department index 0 goes to the
            ' all-users branch whatever the section is.
            ElseIf .departamento.SelectedIndex <> 0 And .seccion.SelectedIndex = 0 Then
                'miramos si es un departamento en particular


                If DBCon3 IsNot Nothing Then DBCon3.Close()
                ' DBCon3 carries the employee list reader while DBCon reads each employee's
                ' clockings and DBCon2 writes the rows. Three connections are needed for the
                ' nested readers.
                DBCon3.Open()
                ' The employee list command runs on DBCon3 so that DBCon stays free for each
                ' employee's clocking reader.
                Sqlquery = New MySqlCommand
                Sqlquery.Connection = DBCon3
                ' Only users with activo = '1' are listed, so clockings of inactive users are
                ' left out.
                Sqlquery.CommandText = "SELECT id,nombre,apellidos FROM USUARIOS where (activo = '1') and (departamento = @departamento)"
                ' departamento is the text before the first space of the department item, cut at
                ' the start of the method.
                Sqlquery.Parameters.AddWithValue("@departamento", departamento)
                Sqlquery.CommandType = CommandType.Text
                Dim myreader3 As IDataReader

                Try
                    ' If this query fails, the error goes to ListBox1 and the method leaves with
                    ' DBCon3 open. The Close that precedes each DBCon3.Open handles this the next
                    ' time a list branch runs.
                    myreader3 = Sqlquery.ExecuteReader
                Catch myerror As Exception
                    ListBox1.Items.Add("Error " & Err.Description)
                    Exit Sub
                End Try
                ' The retraso and anticipo sums run over every listed user, for the labels at
                ' the end. "00:00:00" converts to 0001-01-01 00:00:00, the same starting point
                ' as an unassigned Date.
                fecha_Adelanto_entrada = "00:00:00"
                fecha_Adelanto_salida = "00:00:00"
                ' Every listed user gets a total row, even with no clockings in the range.
                While myreader3.Read
                    ' The USUARIOS id, converted to String, identifies the employee for both the
                    ' clocking query and the stored rows.
                    id = myreader3("id")
                    usuario = myreader3("nombre") & " " & myreader3("apellidos")
                    ' The hour sum restarts for each user.
                    horas_totales = "00:00:00"

                    'Miramos si hay que hacer un bucle para cada usuario
                    iguales = Len(.usuariosempa.SelectedItem.ToString)
                    j = 1
                    While j <= iguales
                        Dim buscador As String
                        buscador = Mid(.usuariosempa.SelectedItem.ToString, j, 1)
                        If buscador = " " Then
                            Dim codusuario2 As String
                            codusuario2 = Mid(.usuariosempa.SelectedItem.ToString, 1, j - 1)
                            Exit While
                        End If
                        j = j + 1
                    End While

                    Sqlquery1 = New MySqlCommand
                    ' DBCon was closed after the previous employee, so it is reopened here for
                    ' this employee's reader.
                    If DBCon IsNot Nothing Then DBCon.Close()
                    DBCon.Open()
                    Sqlquery1.Connection = DBCon
                    ' This is the same clocking query as in the single-employee branch. It is
                    ' ordered by date and then time so each exit follows its entry.
                    Sqlquery1.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, TIME(Hora) ASC"
                    ' Clockings are matched on USUARIOS.id as codusuario.
                    Sqlquery1.Parameters.AddWithValue("@codusuario", id)
                    Sqlquery1.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                    ' Every employee is read over the same date range, taken from the two date
                    ' fields.
                    Sqlquery1.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)

                    Sqlquery1.CommandType = CommandType.Text
                    Dim myReader As IDataReader


                    Try
                        ' A failure here leaves the earlier employees' rows in the table and
                        ' myreader3 open on DBCon3 when Exit Sub runs.
                        myReader = Sqlquery1.ExecuteReader
                    Catch myerror As Exception
                        ListBox1.Items.Add("Error " & Err.Description)
                        Exit Sub
                    End Try
                    ' Each row of this employee is handled as in the single-employee branch: an
                    ' entry updates the pending entry, and an exit writes a shift row.
                    While myReader.Read
                        usuario = myReader("usuaRIO")
                        es = myReader("ES")
                        fecha = myReader("fecha")

                        Try
                            retraso = myReader("retraso")
                        Catch
                            retraso = Nothing
                        End Try
                        Try
                            anticipo = myReader("anticipo")
                        Catch
                            anticipo = Nothing
                        End Try
                        If es = "Entrada" Then
                            hora = myReader("hora")

                            Try
                                fechaentradastring = myReader("fecha")
                                fechaentrada = myReader("fecha") & " " & myReader("hora")
                            Catch myerror As Exception

                            End Try

                            Try
                                ' For example, an entry with retraso 00:10:00 followed by one with
                                ' 00:05:30 leaves the retraso sum 15 minutes 30 seconds higher.
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)


                            Catch myerror As Exception
                                gestion_de_error(myerror.ToString)
                                MsgBox("Error " & myerror.ToString)
                            End Try

                        Else

                            salida = myReader("hora")

                            dia = myReader("fecha")
                            fechafinal = myReader("fecha") & " " & myReader("hora")

                            Try
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                ' Only the Hour, Minute and Second of the converted value are used
                                ' below. The date part that CDate produces does not matter.
                                Horas_trabajadas = CDate(sTiempo(fechaentrada, fechafinal))
                            Catch myerror As Exception
                                Try
                                    ' This is the same fallback as in the single-employee branch:
                                    ' 24 hours minus the sTiempo result for the exit time and the
                                    ' entry time.
                                    Horas_trabajadas = "00:00:00"
                                    Dim horas_trabajadas2 As Date
                                    horas_trabajadas2 = CDate(sTiempo(salida, hora))

                                    Horas_trabajadas = Horas_trabajadas.AddHours(24)
                                    Horas_trabajadas = Horas_trabajadas.AddHours(-horas_trabajadas2.Hour)
                                    Horas_trabajadas = Horas_trabajadas.AddMinutes(-horas_trabajadas2.Minute)
                                    Horas_trabajadas = Horas_trabajadas.AddSeconds(-horas_trabajadas2.Second)


                                    horas_trabajadas3 = horas_trabajadas3.AddHours(Horas_trabajadas.Hour)
                                    horas_trabajadas3 = horas_trabajadas3.AddMinutes(Horas_trabajadas.Minute)
                                    horas_trabajadas3 = horas_trabajadas3.AddSeconds(Horas_trabajadas.Second)

                                Catch myerror2 As Exception
                                    gestion_de_error(myerror2.ToString)
                                    MsgBox("Error " & myerror2.ToString)
                                End Try
                            End Try

                            Try
                                ' If each pair is 08:30:00, the sum goes from 00:00:00 to
                                ' 08:30:00, then to 17:00:00, and a third pair brings it to
                                ' 0001-01-02 01:30:00.
                                horas_totales = horas_totales.AddHours(Horas_trabajadas.Hour)
                                horas_totales = horas_totales.AddMinutes(Horas_trabajadas.Minute)
                                horas_totales = horas_totales.AddSeconds(Horas_trabajadas.Second)

                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)

                            Catch myerror As Exception
                                gestion_de_error(myerror.ToString)
                                MsgBox("Error " & myerror.ToString)
                            End Try

                            If DBCon2 IsNot Nothing Then DBCon2.Close()
                            DBCon2.Open()
                            SqlQuery2 = New MySqlCommand
                            'insertamos los datos de la hora de entrada y salida
                            SqlQuery2.CommandText = "INSERT INTO `" + creara_tablatemp + "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                            ' Here codusuario is the USUARIOS id, whereas the single-employee
                            ' branch stores the code cut from the list item.
                            SqlQuery2.Parameters.AddWithValue("@codusuario", id)
                            SqlQuery2.Parameters.AddWithValue("@usuario", usuario)
                            SqlQuery2.Parameters.AddWithValue("@fecha_entrada", fechaentradastring)
                            SqlQuery2.Parameters.AddWithValue("@entrada", CStr(hora))
                            SqlQuery2.Parameters.AddWithValue("@fecha_salida", dia)
                            SqlQuery2.Parameters.AddWithValue("@salida", CStr(salida))
                            SqlQuery2.Parameters.AddWithValue("@horas_trabajadas", CStr(Horas_trabajadas))

                            SqlQuery2.CommandType = CommandType.Text
                            SqlQuery2.Connection = DBCon2
                            ' Each shift row gets the next id, so rows appear in clocking order
                            ' within the employee.
                            SqlQuery2.ExecuteNonQuery()
                            DBCon2.Close()

                        End If
                    End While
                    myReader = Nothing
                    ' DBCon is closed once this employee's rows are read, and it is reopened for
                    ' the next employee.
                    DBCon.Close()
                    ' horas_totales_todos keeps growing across employees. It is never reset in
                    ' this method and starts at 0001-01-01.
                    horas_totales_todos = horas_totales_todos.Add(horas_totales - Date.MinValue)

                    'CALCULO PARA PONER HORA TRABAJADA ..........................
                    Dim horastrab As String
                    horastrab = "0"
                    Dim months As String
                    months = "0"
                    Dim minutes As String
                    minutes = "0"
                    Dim seconds1 As String
                    seconds1 = "0"

                    ' Hours come out as 24 × whole days since 0001-01-01 + Hour, as in the
                    ' single-employee branch.
                    If (horas_totales - Date.MinValue).Days > 0 Then
                        ' For 800 hours, held as 0001-02-03 08:00:00, Days is 33 and months
                        ' becomes 792. Adding the Hour 8 gives 800.
                        months = 24 * (horas_totales - Date.MinValue).Days
                    End If

                    months = Int(months) + horas_totales.Hour

                    ' Only a single-digit hour count is padded: "7" becomes "07", while "45" and
                    ' "792" stay as they are.
                    If Len(months) = 1 Then
                        months = "0" + months
                    End If

                    minutes = horas_totales.Minute

                    If Len(minutes) = 1 Then
                        minutes = "0" + minutes
                    End If

                    seconds1 = horas_totales.Second

                    If Len(seconds1) = 1 Then
                        seconds1 = "0" + seconds1
                    End If

                    ' horastrab is the value that goes into Total_Horas_trabajadas for this
                    ' employee.
                    horastrab = months + ":" + minutes + ":" + seconds1

                    Dim horasaldia_tabajadas As String
                    Dim horasaldia_tabajadas_calculo As Date
                    Dim horas_laborables As Integer
                    Dim retraso_resta As Integer
                    Dim minutos2 As Integer
                    Dim minutos_resta As Integer
                    ' These locals are declared inside the employee loop. In Visual Basic a Dim
                    ' without an initializer keeps its value between passes, so these two lines
                    ' restart the text at "0" and the Date at 0001-01-01 for each employee.
                    horasaldia_tabajadas = "0"
                    horasaldia_tabajadas_calculo = Nothing
                    'Calculo de las horas laborables

                    .n_hora.Text = Replace(.n_hora.Text, " ", "")
                    ' n_hora is cleaned again on every employee pass and gives the same text each
                    ' time, so every total row stores the same horas_laborables.
                    iguales = Len(.n_hora.Text)
                    If iguales = 8 Then
                        ' With eight characters, "40:00:00" gives 40, which the chain below turns
                        ' into 1 day and 16 hours.
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 2))
                        If horas_laborables < 24 Then
                            retraso_resta = 0
                        ElseIf horas_laborables > 24 And horas_laborables < 48 Then
                            horas_laborables = horas_laborables - 24
                            retraso_resta = 1

                        ElseIf horas_laborables > 48 And horas_laborables < 72 Then
                            horas_laborables = horas_laborables - 48
                            retraso_resta = 2

                        ElseIf horas_laborables > 72 And horas_laborables < 96 Then
                            horas_laborables = horas_laborables - 72
                            retraso_resta = 3

                        ElseIf horas_laborables > 96 And horas_laborables < 110 Then
                            horas_laborables = horas_laborables - 96
                            retraso_resta = 4

                        ElseIf horas_laborables > 110 And horas_laborables < 124 Then
                            horas_laborables = horas_laborables - 110
                            retraso_resta = 5

                        ElseIf horas_laborables > 124 And horas_laborables < 140 Then
                            horas_laborables = horas_laborables - 124
                            retraso_resta = 6

                        ElseIf horas_laborables > 140 And horas_laborables < 168 Then
                            horas_laborables = horas_laborables - 140
                            retraso_resta = 7
                        End If
                        minutos2 = Int(Mid(.n_hora.Text, 4, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 7, 2))
                    ElseIf iguales = 9 Then
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 3))

                        Select Case horas_laborables
                            Case horas_laborables < 24
                                retraso_resta = 0
                            Case horas_laborables > 24 And horas_laborables < 48
                                horas_laborables = horas_laborables - 24
                                retraso_resta = 1
                            Case horas_laborables > 48 And horas_laborables < 72
                                horas_laborables = horas_laborables - 48
                                retraso_resta = 2
                            Case horas_laborables > 72 And horas_laborables < 96
                                horas_laborables = horas_laborables - 72
                                retraso_resta = 3
                            Case horas_laborables > 96 And horas_laborables < 110
                                horas_laborables = horas_laborables - 96
                                retraso_resta = 4
                            Case horas_laborables > 110 And horas_laborables < 124
                                horas_laborables = horas_laborables - 110
                                retraso_resta = 5
                            Case horas_laborables > 124 And horas_laborables < 140
                                horas_laborables = horas_laborables - 124
                                retraso_resta = 6
                            Case horas_laborables > 140 And horas_laborables < 168
                                horas_laborables = horas_laborables - 140
                                retraso_resta = 7

                        End Select
                        minutos2 = Int(Mid(.n_hora.Text, 5, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 8, 2))
                    ElseIf iguales = 10 Then
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 4))

                        Select Case horas_laborables
                            Case horas_laborables < 24
                                retraso_resta = 0
                            Case horas_laborables > 24 And horas_laborables < 48
                                horas_laborables = horas_laborables - 24
                                retraso_resta = 1
                            Case horas_laborables > 48 And horas_laborables < 72
                                horas_laborables = horas_laborables - 48
                                retraso_resta = 2
                            Case horas_laborables > 72 And horas_laborables < 96
                                horas_laborables = horas_laborables - 72
                                retraso_resta = 3
                            Case horas_laborables > 96 And horas_laborables < 110
                                horas_laborables = horas_laborables - 96
                                retraso_resta = 4
                            Case horas_laborables > 110 And horas_laborables < 124
                                horas_laborables = horas_laborables - 110
                                retraso_resta = 5
                            Case horas_laborables > 124 And horas_laborables < 140
                                horas_laborables = horas_laborables - 124
                                retraso_resta = 6
                            Case horas_laborables > 140 And horas_laborables < 168
                                horas_laborables = horas_laborables - 140
                                retraso_resta = 7

                        End Select
                        minutos2 = Int(Mid(.n_hora.Text, 6, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 9, 2))
                    End If

                    ' Whole days go in first, then hours, minutes and seconds. For "40:00:00", 1
                    ' day, 16 hours, 0 minutes and 0 seconds give 0001-01-02 16:00:00.
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddDays(retraso_resta)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddHours(horas_laborables)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddMinutes(minutos2)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddSeconds(minutos_resta)

                    Try
                        horasaldia_tabajadas = sTiempo(horasaldia_tabajadas_calculo, horas_totales)
                    Catch ex1 As Exception

                    End Try

                    horasaldia_tabajadas = Replace(horasaldia_tabajadas, " ", "")

                    If DBCon2 IsNot Nothing Then DBCon2.Close()
                    ' DBCon2 is opened once for each total row and closed right after the insert.
                    DBCon2.Open()
                    Dim Sqltotalhoras As New MySqlCommand
                    Sqltotalhoras.CommandText = "INSERT INTO `" + creara_tablatemp + "`(codusuario,usuario,fecha_entrada,entrada,fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
                    ' The total row's codusuario is the same USUARIOS id as on the employee's
                    ' shift rows.
                    Sqltotalhoras.Parameters.AddWithValue("@codusuario", id)
                    ' usuario holds the name from the last clocking row. It keeps nombre and
                    ' apellidos from USUARIOS when the employee had no clockings in the range.
                    Sqltotalhoras.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & usuario)
                    Sqltotalhoras.Parameters.AddWithValue("@total_horas", horastrab)
                    Sqltotalhoras.Parameters.AddWithValue("@horas_laborables", .n_hora.Text)
                    Sqltotalhoras.Parameters.AddWithValue("@horas_extra", horasaldia_tabajadas)
                    Sqltotalhoras.CommandType = CommandType.Text
                    Sqltotalhoras.Connection = DBCon2
                    Sqltotalhoras.ExecuteNonQuery()
                    DBCon2.Close()
                End While
                ' The employee list reader is closed explicitly before its connection is closed.
                myreader3.Close()
                myreader3 = Nothing
                DBCon3.Close()

            ' This branch is reached when the single-employee test fails and both combos have an
            ' item past index 0.
            ElseIf .departamento.SelectedIndex <> 0 And .seccion.SelectedIndex <> 0 Then
                If DBCon3 IsNot Nothing Then DBCon3.Close()
                ' DBCon3 again carries the employee list, while DBCon and DBCon2 read and write
                ' for each employee.
                DBCon3.Open()
                Sqlquery = New MySqlCommand
                Sqlquery.Connection = DBCon3
                ' Both the department and the section must match.
                Sqlquery.CommandText = "SELECT id,nombre,apellidos FROM USUARIOS where (activo = '1') and (departamento = @departamento) and (seccion = @seccion)"
                ' Both codes come from the first-space cuts at the start of the method.
                Sqlquery.Parameters.AddWithValue("@departamento", departamento)
                Sqlquery.Parameters.AddWithValue("@seccion", seccion)
                Sqlquery.CommandType = CommandType.Text
                Dim myreader3 As IDataReader
                Try
                    ' On failure the message goes to ListBox1 and the method ends. At that point
                    ' the table holds its columns but no rows.
                    myreader3 = Sqlquery.ExecuteReader
                Catch myerror As Exception
                    ListBox1.Items.Add("Error " & Err.Description)
                    Exit Sub
                End Try
                ' Both running sums restart from 0001-01-01 00:00:00 before the list is read, so
                ' the totals shown at the end cover only the users this query returns.
                fecha_Adelanto_entrada = "00:00:00"
                fecha_Adelanto_salida = "00:00:00"
                While myreader3.Read
                    ' This is the employee's id from USUARIOS, as a String. It is used to fetch
                    ' and label the employee's clockings.
                    id = myreader3("id")
                    usuario = myreader3("nombre") & " " & myreader3("apellidos")
                    ' This is zero time for the new employee. Without it, one employee's hours
                    ' would run into the next employee's total.
                    horas_totales = "00:00:00"
                    'Miramos si hay que hacer un bucle para cada usuario
                    iguales = Len(.usuariosempa.SelectedItem.ToString)
                    j = 1
                    While j <= iguales
                        Dim buscador As String
                        buscador = Mid(.usuariosempa.SelectedItem.ToString, j, 1)
                        If buscador = " " Then
                            Dim codusuario2 As String
                            codusuario2 = Mid(.usuariosempa.SelectedItem.ToString, 1, j - 1)
                            Exit While
                        End If
                        j = j + 1
                    End While

                    Sqlquery1 = New MySqlCommand
                    If DBCon IsNot Nothing Then DBCon.Close()
                    ' DBCon is reopened here to hold this employee's clocking reader.
                    DBCon.Open()
                    Sqlquery1.Connection = DBCon
                    Sqlquery1.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, TIME(Hora) ASC"
                    ' Clockings are matched by USUARIOS id, so fichajes.codusuario must hold those
                    ' ids for any row to appear.
                    Sqlquery1.Parameters.AddWithValue("@codusuario", id)
                    Sqlquery1.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                    Sqlquery1.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)

                    Sqlquery1.CommandType = CommandType.Text
                    Dim myReader As IDataReader

                    Try
                        ' If reading one employee's clockings fails, earlier employees keep their
                        ' rows and the method ends with myreader3 still open.
                        myReader = Sqlquery1.ExecuteReader
                    Catch myerror As Exception
                        ListBox1.Items.Add("Error " & Err.Description)
                        Exit Sub
                    End Try
                    ' Rows arrive ordered by date and then time, so entries and exits come in the
                    ' order they happened.
                    While myReader.Read
                        usuario = myReader("usuaRIO")
                        es = myReader("ES")
                        fecha = myReader("fecha")
                        Try
                            retraso = myReader("retraso")
                        Catch
                            retraso = Nothing
                        End Try
                        Try
                            anticipo = myReader("anticipo")
                        Catch
                            anticipo = Nothing
                        End Try
                        If es = "Entrada" Then
                            ' hora is the time kept for the Entrada column and used by the
                            ' fallback.
                            hora = myReader("hora")
                            Try
                                fechaentradastring = myReader("fecha")
                                fechaentrada = myReader("fecha") & " " & myReader("hora")
                            Catch myerror As Exception

                            End Try

                            Try
                                ' For example, a retraso of 00:20:00 on this entry moves the
                                ' retraso sum forward by 20 minutes.
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)


                            Catch myerror As Exception
                                gestion_de_error(myerror.ToString)
                                MsgBox("Error " & myerror.ToString)
                            End Try

                        Else

                            ' The exit time also goes into the fallback as the first sTiempo
                            ' argument.
                            salida = myReader("hora")

                            dia = myReader("fecha")
                            fechafinal = myReader("fecha") & " " & myReader("hora")

                            Try
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                Horas_trabajadas = CDate(sTiempo(fechaentrada, fechafinal))
                            Catch myerror As Exception
                                Try
                                    Horas_trabajadas = "00:00:00"
                                    Dim horas_trabajadas2 As Date
                                    ' In the fallback, a result of 15:30:00 gives the pair
                                    ' 24:00:00 − 15:30:00 = 08:30:00.
                                    horas_trabajadas2 = CDate(sTiempo(salida, hora))

                                    Horas_trabajadas = Horas_trabajadas.AddHours(24)
                                    Horas_trabajadas = Horas_trabajadas.AddHours(-horas_trabajadas2.Hour)
                                    Horas_trabajadas = Horas_trabajadas.AddMinutes(-horas_trabajadas2.Minute)
                                    Horas_trabajadas = Horas_trabajadas.AddSeconds(-horas_trabajadas2.Second)


                                    horas_trabajadas3 = horas_trabajadas3.AddHours(Horas_trabajadas.Hour)
                                    horas_trabajadas3 = horas_trabajadas3.AddMinutes(Horas_trabajadas.Minute)
                                    horas_trabajadas3 = horas_trabajadas3.AddSeconds(Horas_trabajadas.Second)
                                Catch myerror2 As Exception
                                    gestion_de_error(myerror2.ToString)
                                    MsgBox("Error " & myerror2.ToString)
                                End Try

                            End Try

                            Try
                                ' This adds the pair's Hour, Minute and Second; two pairs of
                                ' 07:45:00 give 15:30:00.
                                horas_totales = horas_totales.AddHours(Horas_trabajadas.Hour)
                                horas_totales = horas_totales.AddMinutes(Horas_trabajadas.Minute)
                                horas_totales = horas_totales.AddSeconds(Horas_trabajadas.Second)

                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)

                            Catch myerror As Exception
                                gestion_de_error(myerror.ToString)
                                MsgBox("Error " & myerror.ToString)
                            End Try

                            If DBCon2 IsNot Nothing Then DBCon2.Close()
                            DBCon2.Open()
                            SqlQuery2 = New MySqlCommand
                            'insertamos los datos de la hora de entrada y salida
                            SqlQuery2.CommandText = "INSERT INTO `" + creara_tablatemp + "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                            ' This is the USUARIOS id again, matching the total row written after
                            ' the loop.
                            SqlQuery2.Parameters.AddWithValue("@codusuario", id)
                            SqlQuery2.Parameters.AddWithValue("@usuario", usuario)
                            SqlQuery2.Parameters.AddWithValue("@fecha_entrada", fechaentradastring)
                            SqlQuery2.Parameters.AddWithValue("@entrada", CStr(hora))
                            SqlQuery2.Parameters.AddWithValue("@fecha_salida", dia)
                            SqlQuery2.Parameters.AddWithValue("@salida", CStr(salida))
                            SqlQuery2.Parameters.AddWithValue("@horas_trabajadas", CStr(Horas_trabajadas))

                            SqlQuery2.CommandType = CommandType.Text
                            SqlQuery2.Connection = DBCon2
                            SqlQuery2.ExecuteNonQuery()
                            DBCon2.Close()

                        End If
                    End While
                    myReader = Nothing
                    ' DBCon is closed for this employee. The list reader on DBCon3 stays open and
                    ' moves on to the next user.
                    DBCon.Close()
                    ' For example, employees with 15:30:00 and 40:00:00 bring the overall sum to
                    ' 55:30:00, held as 0001-01-03 07:30:00.
                    horas_totales_todos = horas_totales_todos.Add(horas_totales - Date.MinValue)

                    'CALCULO PARA PONER HORA TRABAJADA ..........................
                    Dim horastrab As String
                    horastrab = "0"
                    Dim months As String
                    months = "0"
                    Dim minutes As String
                    minutes = "0"
                    Dim seconds1 As String
                    seconds1 = "0"

                    ' This takes whole days since 0001-01-01 times 24. 0001-01-03 07:30:00 gives
                    ' 48, and the Hour then adds 7 to make "55".
                    If (horas_totales - Date.MinValue).Days > 0 Then
                        months = 24 * (horas_totales - Date.MinValue).Days
                    End If

                    months = Int(months) + horas_totales.Hour

                    If Len(months) = 1 Then
                        months = "0" + months
                    End If

                    minutes = horas_totales.Minute

                    If Len(minutes) = 1 Then
                        minutes = "0" + minutes
                    End If

                    seconds1 = horas_totales.Second

                    If Len(seconds1) = 1 Then
                        seconds1 = "0" + seconds1
                    End If

                    ' For 55:30:00 the parts are "55", "30" and "00", which gives "55:30:00".
                    horastrab = months + ":" + minutes + ":" + seconds1

                    Dim horasaldia_tabajadas As String
                    Dim horasaldia_tabajadas_calculo As Date
                    Dim horas_laborables As Integer
                    Dim retraso_resta As Integer
                    Dim minutos2 As Integer
                    Dim minutos_resta As Integer
                    ' These locals are scoped to the loop, so they are reset here; otherwise each
                    ' pass would carry the previous employee's text and Date.
                    horasaldia_tabajadas = "0"
                    horasaldia_tabajadas_calculo = Nothing
                    'Calculo de las horas laborables

                    .n_hora.Text = Replace(.n_hora.Text, " ", "")
                    ' The length of the cleaned text decides how many leading characters are read
                    ' as hours.
                    iguales = Len(.n_hora.Text)
                    If iguales = 8 Then
                        ' For "16:00:00" this reads 16, which stays as hours with no days split
                        ' off.
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 2))
                        If horas_laborables < 24 Then
                            retraso_resta = 0
                        ElseIf horas_laborables > 24 And horas_laborables < 48 Then
                            horas_laborables = horas_laborables - 24
                            retraso_resta = 1

                        ElseIf horas_laborables > 48 And horas_laborables < 72 Then
                            horas_laborables = horas_laborables - 48
                            retraso_resta = 2

                        ElseIf horas_laborables > 72 And horas_laborables < 96 Then
                            horas_laborables = horas_laborables - 72
                            retraso_resta = 3

                        ElseIf horas_laborables > 96 And horas_laborables < 110 Then
                            horas_laborables = horas_laborables - 96
                            retraso_resta = 4

                        ElseIf horas_laborables > 110 And horas_laborables < 124 Then
                            horas_laborables = horas_laborables - 110
                            retraso_resta = 5

                        ElseIf horas_laborables > 124 And horas_laborables < 140 Then
                            horas_laborables = horas_laborables - 124
                            retraso_resta = 6

                        ElseIf horas_laborables > 140 And horas_laborables < 168 Then
                            horas_laborables = horas_laborables - 140
                            retraso_resta = 7
                        End If
                        minutos2 = Int(Mid(.n_hora.Text, 4, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 7, 2))
                    ElseIf iguales = 9 Then
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 3))

                        Select Case horas_laborables
                            Case horas_laborables < 24
                                retraso_resta = 0
                            Case horas_laborables > 24 And horas_laborables < 48
                                horas_laborables = horas_laborables - 24
                                retraso_resta = 1
                            Case horas_laborables > 48 And horas_laborables < 72
                                horas_laborables = horas_laborables - 48
                                retraso_resta = 2
                            Case horas_laborables > 72 And horas_laborables < 96
                                horas_laborables = horas_laborables - 72
                                retraso_resta = 3
                            Case horas_laborables > 96 And horas_laborables < 110
                                horas_laborables = horas_laborables - 96
                                retraso_resta = 4
                            Case horas_laborables > 110 And horas_laborables < 124
                                horas_laborables = horas_laborables - 110
                                retraso_resta = 5
                            Case horas_laborables > 124 And horas_laborables < 140
                                horas_laborables = horas_laborables - 124
                                retraso_resta = 6
                            Case horas_laborables > 140 And horas_laborables < 168
                                horas_laborables = horas_laborables - 140
                                retraso_resta = 7

                        End Select
                        minutos2 = Int(Mid(.n_hora.Text, 5, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 8, 2))
                    ElseIf iguales = 10 Then
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 4))

                        Select Case horas_laborables
                            Case horas_laborables < 24
                                retraso_resta = 0
                            Case horas_laborables > 24 And horas_laborables < 48
                                horas_laborables = horas_laborables - 24
                                retraso_resta = 1
                            Case horas_laborables > 48 And horas_laborables < 72
                                horas_laborables = horas_laborables - 48
                                retraso_resta = 2
                            Case horas_laborables > 72 And horas_laborables < 96
                                horas_laborables = horas_laborables - 72
                                retraso_resta = 3
                            Case horas_laborables > 96 And horas_laborables < 110
                                horas_laborables = horas_laborables - 96
                                retraso_resta = 4
                            Case horas_laborables > 110 And horas_laborables < 124
                                horas_laborables = horas_laborables - 110
                                retraso_resta = 5
                            Case horas_laborables > 124 And horas_laborables < 140
                                horas_laborables = horas_laborables - 124
                                retraso_resta = 6
                            Case horas_laborables > 140 And horas_laborables < 168
                                horas_laborables = horas_laborables - 140
                                retraso_resta = 7

                        End Select
                        minutos2 = Int(Mid(.n_hora.Text, 6, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 9, 2))
                    End If

                    ' For "16:00:00" this builds 0001-01-01 16:00:00.
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddDays(retraso_resta)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddHours(horas_laborables)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddMinutes(minutos2)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddSeconds(minutos_resta)

                    Try
                        ' The arguments are the expected time first, then this employee's summed
                        ' time.
                        horasaldia_tabajadas = sTiempo(horasaldia_tabajadas_calculo, horas_totales)
                    Catch ex1 As Exception

                    End Try

                    horasaldia_tabajadas = Replace(horasaldia_tabajadas, " ", "")

                    If DBCon2 IsNot Nothing Then DBCon2.Close()
                    DBCon2.Open()
                    Dim Sqltotalhoras As New MySqlCommand
                    ' This is the same total-row insert as in the other branches. Its column list
                    ' spells fecha_Salida with a capital S, which MySQL still matches.
                    Sqltotalhoras.CommandText = "INSERT INTO `" + creara_tablatemp + "`(codusuario,usuario,fecha_entrada,entrada,fecha_Salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
                    Sqltotalhoras.Parameters.AddWithValue("@codusuario", id)
                    Sqltotalhoras.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & usuario)
                    Sqltotalhoras.Parameters.AddWithValue("@total_horas", horastrab)
                    Sqltotalhoras.Parameters.AddWithValue("@horas_laborables", .n_hora.Text)
                    Sqltotalhoras.Parameters.AddWithValue("@horas_extra", horasaldia_tabajadas)
                    Sqltotalhoras.CommandType = CommandType.Text
                    Sqltotalhoras.Connection = DBCon2
                    Sqltotalhoras.ExecuteNonQuery()
                    DBCon2.Close()

                End While
                ' Closing the list reader and DBCon3 ends this branch, and the shared summary
                ' below follows.
                myreader3.Close()
                myreader3 = Nothing
                DBCon3.Close()

            Else
                'miramos si no hay que empezar por un departamento


                If DBCon3 IsNot Nothing Then DBCon3.Close()
                ' DBCon3 carries the list of every active user.
                DBCon3.Open()
                Sqlquery = New MySqlCommand
                Sqlquery.Connection = DBCon3
                ' No filter but activo, so every active user gets a total row.
                Sqlquery.CommandText = "SELECT id,nombre,apellidos FROM USUARIOS where activo = '1'"
                Sqlquery.CommandType = CommandType.Text
                Dim myreader3 As IDataReader

                Try
                    ' If the list query fails, nothing has been inserted yet, so the table is left
                    ' with its columns only.
                    myreader3 = Sqlquery.ExecuteReader
                Catch myerror As Exception
                    ListBox1.Items.Add("Error " & Err.Description)
                    Exit Sub
                End Try
                ' Both sums start at zero once for the whole user list, not once per user.
                fecha_Adelanto_entrada = "00:00:00"
                fecha_Adelanto_salida = "00:00:00"
                While myreader3.Read
                    id = myreader3("id")

                    usuario = myreader3("nombre") & " " & myreader3("apellidos")
                    ' This branch feeds the user's sum only from the shared counters, so it
                    ' restarts here at 00:00:00.
                    horas_totales = "00:00:00"
                    'Miramos si hay que hacer un bucle para cada usuario
                    iguales = Len(.usuariosempa.SelectedItem.ToString)
                    j = 1
                    While j <= iguales
                        Dim buscador As String
                        buscador = Mid(.usuariosempa.SelectedItem.ToString, j, 1)
                        If buscador = " " Then
                            Dim codusuario2 As String
                            codusuario2 = Mid(.usuariosempa.SelectedItem.ToString, 1, j - 1)
                            Exit While
                        End If
                        j = j + 1
                    End While

                    Sqlquery1 = New MySqlCommand
                    If DBCon IsNot Nothing Then DBCon.Close()
                    ' DBCon is opened fresh for each user to hold that user's clocking reader.
                    DBCon.Open()
                    Sqlquery1.Connection = DBCon
                    Sqlquery1.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, TIME(Hora) ASC"
                    Sqlquery1.Parameters.AddWithValue("@codusuario", id)
                    Sqlquery1.Parameters.AddWithValue("@fecha1", .fechalistadosemp1.Text)
                    Sqlquery1.Parameters.AddWithValue("@fecha2", .fechalistadosemp2.Text)

                    Sqlquery1.CommandType = CommandType.Text
                    Dim myReader As IDataReader

                    Try
                        ' A failure here ends the method with myreader3 open and the earlier
                        ' users' rows already stored.
                        myReader = Sqlquery1.ExecuteReader
                    Catch myerror As Exception
                        ListBox1.Items.Add("Error " & Err.Description)
                        Exit Sub
                    End Try
                    ' Entries and exits are paired as in the other branches. What differs is how
                    ' the worked time of a pair is stored and summed.
                    While myReader.Read
                        usuario = myReader("usuaRIO")
                        es = myReader("ES")
                        fecha = myReader("fecha")
                        Try
                            retraso = myReader("retraso")
                        Catch
                            retraso = Nothing
                        End Try
                        Try
                            anticipo = myReader("anticipo")
                        Catch
                            anticipo = Nothing
                        End Try
                        If es = "Entrada" Then
                            hora = myReader("hora")
                            Try
                                fechaentradastring = myReader("fecha")
                                fechaentrada = myReader("fecha") & " " & myReader("hora")
                            Catch myerror As Exception

                            End Try

                            Try
                                ' For example, two entries with retraso 00:05:00 and 00:12:00
                                ' raise the retraso sum by 00:17:00.
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)


                            Catch myerror As Exception
                                gestion_de_error(myerror.ToString)
                                MsgBox("Error " & myerror.ToString)
                            End Try

                        Else

                            salida = myReader("hora")

                            dia = myReader("fecha")
                            ' The full exit moment is built from the row's fecha and hora text for
                            ' the sTiempo call.
                            fechafinal = myReader("fecha") & " " & myReader("hora")

                            Try
                                ' The counters are zeroed right before the call. If sTiempo leaves
                                ' them untouched, this pair adds nothing to the user's sum.
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                ' This branch stores sTiempo's text for the shift row as it
                                ' comes back, without converting it. It builds horas_totales
                                ' from the horas_tiempo, minutos_tiempo and segundos_tiempo
                                ' fields instead of from Horas_trabajadas.
                                horasTrabajadas_texto = sTiempo(fechaentrada, fechafinal)
                            Catch myerror As Exception

                                Try
                                    Horas_trabajadas = "00:00:00"
                                    Dim horas_trabajadas2 As Date
                                    horas_trabajadas2 = CDate(sTiempo(salida, hora))

                                    Horas_trabajadas = Horas_trabajadas.AddHours(24)
                                    Horas_trabajadas = Horas_trabajadas.AddHours(-horas_trabajadas2.Hour)
                                    Horas_trabajadas = Horas_trabajadas.AddMinutes(-horas_trabajadas2.Minute)
                                    Horas_trabajadas = Horas_trabajadas.AddSeconds(-horas_trabajadas2.Second)


                                    horas_trabajadas3 = horas_trabajadas3.AddHours(Horas_trabajadas.Hour)
                                    horas_trabajadas3 = horas_trabajadas3.AddMinutes(Horas_trabajadas.Minute)
                                    horas_trabajadas3 = horas_trabajadas3.AddSeconds(Horas_trabajadas.Second)
                                Catch myerror2 As Exception
                                    gestion_de_error(myerror2.ToString)
                                    MsgBox("Error " & myerror2.ToString)
                                End Try


                            End Try

                            Try
                                ' Adds the three shared counters as they stand after the
                                ' sTiempo call above. AddHours accepts values above 23, so
                                ' here a single pair is not limited to one day.
                                horas_totales = horas_totales.AddHours(horas_tiempo)
                                horas_totales = horas_totales.AddMinutes(minutos_tiempo)
                                horas_totales = horas_totales.AddSeconds(segundos_tiempo)

                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddHours(retraso.Hour)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddMinutes(retraso.Minute)
                                fecha_Adelanto_entrada = fecha_Adelanto_entrada.AddSeconds(retraso.Second)

                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddHours(anticipo.Hour)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddMinutes(anticipo.Minute)
                                fecha_Adelanto_salida = fecha_Adelanto_salida.AddSeconds(anticipo.Second)

                            Catch myerror As Exception
                                gestion_de_error(myerror.ToString)
                                MsgBox("Error " & myerror.ToString)
                            End Try

                            If DBCon2 IsNot Nothing Then DBCon2.Close()
                            DBCon2.Open()
                            SqlQuery2 = New MySqlCommand
                            'insertamos los datos de la hora de entrada y salida
                            SqlQuery2.CommandText = "INSERT INTO `" + creara_tablatemp + "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                            ' codusuario is the USUARIOS id of the listed user.
                            SqlQuery2.Parameters.AddWithValue("@codusuario", id)
                            SqlQuery2.Parameters.AddWithValue("@usuario", usuario)
                            SqlQuery2.Parameters.AddWithValue("@fecha_entrada", fechaentradastring)
                            SqlQuery2.Parameters.AddWithValue("@entrada", CStr(hora))
                            SqlQuery2.Parameters.AddWithValue("@fecha_salida", dia)
                            SqlQuery2.Parameters.AddWithValue("@salida", CStr(salida))
                            SqlQuery2.Parameters.AddWithValue("@horas_trabajadas", horasTrabajadas_texto)

                            SqlQuery2.CommandType = CommandType.Text
                            SqlQuery2.Connection = DBCon2
                            ' Each pair is stored as soon as its exit is read, giving one row per
                            ' exit.
                            SqlQuery2.ExecuteNonQuery()
                            DBCon2.Close()
                        End If

                    End While
                    myReader = Nothing
                    DBCon.Close()
                    ' For example, if the counters added 9, 10 and 11 hours for three pairs, this
                    ' user adds 30:00:00 to the overall sum.
                    horas_totales_todos = horas_totales_todos.Add(horas_totales - Date.MinValue)

                    'CALCULO PARA PONER HORA TRABAJADA ..........................
                    Dim horastrab As String
                    horastrab = "0"
                    Dim months As String
                    months = "0"
                    Dim minutes As String
                    minutes = "0"
                    Dim seconds1 As String
                    seconds1 = "0"

                    ' 30:00:00 is held as 0001-01-02 06:00:00: Days is 1, which gives 24, and the
                    ' Hour adds 6.
                    If (horas_totales - Date.MinValue).Days > 0 Then
                        months = 24 * (horas_totales - Date.MinValue).Days
                    End If

                    months = Int(months) + horas_totales.Hour

                    If Len(months) = 1 Then
                        months = "0" + months
                    End If

                    minutes = horas_totales.Minute

                    If Len(minutes) = 1 Then
                        minutes = "0" + minutes
                    End If

                    seconds1 = horas_totales.Second

                    If Len(seconds1) = 1 Then
                        seconds1 = "0" + seconds1
                    End If

                    horastrab = months + ":" + minutes + ":" + seconds1

                    Dim horasaldia_tabajadas As String
                    Dim horasaldia_tabajadas_calculo As Date
                    Dim horas_laborables As Integer
                    Dim retraso_resta As Integer
                    Dim minutos2 As Integer
                    Dim minutos_resta As Integer
                    ' These are reset at the start of each pass because, as loop-scoped locals,
                    ' they would otherwise carry the previous user's text and Date.
                    horasaldia_tabajadas = "0"
                    horasaldia_tabajadas_calculo = Nothing
                    'Calculo de las horas laborables

                    .n_hora.Text = Replace(.n_hora.Text, " ", "")
                    iguales = Len(.n_hora.Text)
                    If iguales = 8 Then
                        ' For example, "45:30:00" gives 45, which the chain below turns into 21
                        ' hours and 1 day.
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 2))
                        If horas_laborables < 24 Then
                            retraso_resta = 0
                        ElseIf horas_laborables > 24 And horas_laborables < 48 Then
                            horas_laborables = horas_laborables - 24
                            retraso_resta = 1

                        ElseIf horas_laborables > 48 And horas_laborables < 72 Then
                            horas_laborables = horas_laborables - 48
                            retraso_resta = 2

                        ElseIf horas_laborables > 72 And horas_laborables < 96 Then
                            horas_laborables = horas_laborables - 72
                            retraso_resta = 3

                        ElseIf horas_laborables > 96 And horas_laborables < 110 Then
                            horas_laborables = horas_laborables - 96
                            retraso_resta = 4

                        ElseIf horas_laborables > 110 And horas_laborables < 124 Then
                            horas_laborables = horas_laborables - 110
                            retraso_resta = 5

                        ElseIf horas_laborables > 124 And horas_laborables < 140 Then
                            horas_laborables = horas_laborables - 124
                            retraso_resta = 6

                        ElseIf horas_laborables > 140 And horas_laborables < 168 Then
                            horas_laborables = horas_laborables - 140
                            retraso_resta = 7
                        End If
                        minutos2 = Int(Mid(.n_hora.Text, 4, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 7, 2))
                    ElseIf iguales = 9 Then
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 3))

                        Select Case horas_laborables
                            Case horas_laborables < 24
                                retraso_resta = 0
                            Case horas_laborables > 24 And horas_laborables < 48
                                horas_laborables = horas_laborables - 24
                                retraso_resta = 1
                            Case horas_laborables > 48 And horas_laborables < 72
                                horas_laborables = horas_laborables - 48
                                retraso_resta = 2
                            Case horas_laborables > 72 And horas_laborables < 96
                                horas_laborables = horas_laborables - 72
                                retraso_resta = 3
                            Case horas_laborables > 96 And horas_laborables < 110
                                horas_laborables = horas_laborables - 96
                                retraso_resta = 4
                            Case horas_laborables > 110 And horas_laborables < 124
                                horas_laborables = horas_laborables - 110
                                retraso_resta = 5
                            Case horas_laborables > 124 And horas_laborables < 140
                                horas_laborables = horas_laborables - 124
                                retraso_resta = 6
                            Case horas_laborables > 140 And horas_laborables < 168
                                horas_laborables = horas_laborables - 140
                                retraso_resta = 7

                        End Select
                        minutos2 = Int(Mid(.n_hora.Text, 5, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 8, 2))
                    ElseIf iguales = 10 Then
                        horas_laborables = Int(Mid(.n_hora.Text, 1, 4))

                        Select Case horas_laborables
                            Case horas_laborables < 24
                                retraso_resta = 0
                            Case horas_laborables > 24 And horas_laborables < 48
                                horas_laborables = horas_laborables - 24
                                retraso_resta = 1
                            Case horas_laborables > 48 And horas_laborables < 72
                                horas_laborables = horas_laborables - 48
                                retraso_resta = 2
                            Case horas_laborables > 72 And horas_laborables < 96
                                horas_laborables = horas_laborables - 72
                                retraso_resta = 3
                            Case horas_laborables > 96 And horas_laborables < 110
                                horas_laborables = horas_laborables - 96
                                retraso_resta = 4
                            Case horas_laborables > 110 And horas_laborables < 124
                                horas_laborables = horas_laborables - 110
                                retraso_resta = 5
                            Case horas_laborables > 124 And horas_laborables < 140
                                horas_laborables = horas_laborables - 124
                                retraso_resta = 6
                            Case horas_laborables > 140 And horas_laborables < 168
                                horas_laborables = horas_laborables - 140
                                retraso_resta = 7

                        End Select
                        minutos2 = Int(Mid(.n_hora.Text, 6, 2))
                        minutos_resta = Int(Mid(.n_hora.Text, 9, 2))
                    End If

                    ' For "45:30:00", 1 day, 21 hours and 30 minutes give 0001-01-02 21:30:00.
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddDays(retraso_resta)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddHours(horas_laborables)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddMinutes(minutos2)
                    horasaldia_tabajadas_calculo = horasaldia_tabajadas_calculo.AddSeconds(minutos_resta)

                    Try
                        horasaldia_tabajadas = sTiempo(horasaldia_tabajadas_calculo, horas_totales)
                    Catch ex1 As Exception

                    End Try

                    horasaldia_tabajadas = Replace(horasaldia_tabajadas, " ", "")

                    If DBCon2 IsNot Nothing Then DBCon2.Close()
                    DBCon2.Open()
                    Dim Sqltotalhoras As New MySqlCommand
                    Sqltotalhoras.CommandText = "INSERT INTO `" + creara_tablatemp + "`(codusuario,usuario,fecha_entrada,entrada,fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
                    ' id ties this total row to the user's shift rows.
                    Sqltotalhoras.Parameters.AddWithValue("@codusuario", id)
                    Sqltotalhoras.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & usuario)
                    Sqltotalhoras.Parameters.AddWithValue("@total_horas", horastrab)
                    Sqltotalhoras.Parameters.AddWithValue("@horas_laborables", .n_hora.Text)
                    Sqltotalhoras.Parameters.AddWithValue("@horas_extra", horasaldia_tabajadas)
                    Sqltotalhoras.CommandType = CommandType.Text
                    Sqltotalhoras.Connection = DBCon2
                    ' An uncaught failure here ends the method before the summary labels and the
                    ' pay are set.
                    Sqltotalhoras.ExecuteNonQuery()
                    DBCon2.Close()


                End While
                ' The list reader and DBCon3 are closed once the user loop has finished.
                myreader3.Close()
                myreader3 = Nothing
                DBCon3.Close()

            End If

            'CALCULO PARA PONER HORA TRABAJADA ..........................
            Dim horastrabtotal As String
            ' Formats the hours of every listed employee, for the thoras label and the normal
            ' pay.
            horastrabtotal = "0"
            Dim monthstotal As String
            ' This uses the same text-building scheme as the per-employee totals, applied to
            ' horas_totales_todos.
            monthstotal = "0"
            Dim minutestotal As String
            minutestotal = "0"
            Dim secondstotal As String
            secondstotal = "0"

            ' For example, employees with 40:00:00 and 30:15:00 give 70:15:00, held as 0001-01-03
            ' 22:15:00. Days 2 gives 48, and Hour 22 makes "70".
            If (horas_totales_todos - Date.MinValue).Days > 0 Then
                monthstotal = 24 * (horas_totales_todos - Date.MinValue).Days
            End If

            monthstotal = Int(monthstotal) + horas_totales_todos.Hour

            If Len(monthstotal) = 1 Then
                monthstotal = "0" + monthstotal
            End If

            minutestotal = horas_totales_todos.Minute

            If Len(minutestotal) = 1 Then
                minutestotal = "0" + minutestotal
            End If

            secondstotal = horas_totales_todos.Second

            If Len(secondstotal) = 1 Then
                secondstotal = "0" + secondstotal
            End If

            ' horastrabtotal goes to the thoras label. monthstotal and minutestotal also feed the
            ' normal pay below, read back through Int.
            horastrabtotal = monthstotal + ":" + minutestotal + ":" + secondstotal
            ' Normal pay = phn × whole hours + phn × minutes / 60, rounded to 2 decimals, with
            ' seconds ignored. For example, phn 10 and "30:15:00" give 300 + 2.5 = 302.5. phn
            ' is read with CDbl, so it must use the current culture's decimal separator.
            fichemp.imphn.Text = Math.Round((CDbl(configuracion.phn.Text) * Int(monthstotal)) + (CDbl(configuracion.phn.Text) * (Int(minutestotal) / 60)), 2)

            'calculo para poner los adelantos ........................
            Dim adelantotrab As String
            ' adelantotrab is the formatted retraso sum that is shown on the tretraso label.
            adelantotrab = "0"
            Dim months2 As String
            months2 = "0"
            Dim minutes2 As String
            minutes2 = "0"
            Dim seconds2 As String
            seconds2 = "0"

            ' fecha_Adelanto_entrada holds the summed retraso values and fecha_Adelanto_salida
            ' the summed anticipo values. Both are counted from 0001-01-01 like horas_totales
            ' and formatted the same way, 24 × whole days + Hour.
            If (fecha_Adelanto_entrada - Date.MinValue).Days > 0 Then
                ' For example, a retraso sum of 26:10:00 is held as 0001-01-02 02:10:00. Days 1
                ' gives 24, and Hour 2 makes "26".
                months2 = 24 * (fecha_Adelanto_entrada - Date.MinValue).Days
            End If

            months2 = Int(months2) + fecha_Adelanto_entrada.Hour

            If Len(months2) = 1 Then
                months2 = "0" + months2
            End If

            minutes2 = fecha_Adelanto_entrada.Minute

            If Len(minutes2) = 1 Then
                minutes2 = "0" + minutes2
            End If

            seconds2 = fecha_Adelanto_entrada.Second

            If Len(seconds2) = 1 Then
                seconds2 = "0" + seconds2
            End If


            adelantotrab = months2 + ":" + minutes2 + ":" + seconds2

            Dim adelantotrab2 As String
            ' adelantotrab2 is the formatted anticipo sum for the tanticipo label. months4 and
            ' minutes4 also feed the extra pay.
            adelantotrab2 = "0"
            Dim months4 As String
            months4 = "0"
            Dim minutes4 As String
            minutes4 = "0"
            Dim seconds4 As String
            seconds4 = "0"

            If (fecha_Adelanto_salida - Date.MinValue).Days > 0 Then
                ' This is the same days-times-24 step, applied to the anticipo sum.
                months4 = 24 * (fecha_Adelanto_salida - Date.MinValue).Days
            End If

            months4 = Int(months4) + fecha_Adelanto_salida.Hour

            If Len(months4) = 1 Then
                months4 = "0" + months4
            End If

            minutes4 = fecha_Adelanto_salida.Minute

            If Len(minutes4) = 1 Then
                minutes4 = "0" + minutes4
            End If

            seconds4 = fecha_Adelanto_salida.Second

            If Len(seconds4) = 1 Then
                seconds4 = "0" + seconds4
            End If

            adelantotrab2 = months4 + ":" + minutes4 + ":" + seconds4

            ' Extra pay = phe × (anticipo hours − retraso hours) + phe × (anticipo minutes −
            ' retraso minutes) / 60, rounded to 2 decimals, with seconds ignored. For example,
            ' anticipo 03:10:00, retraso 01:40:00 and phe 20 give 20 × 2 + 20 × (−30 / 60) =
            ' 30. The result is negative when retraso exceeds anticipo.
            fichemp.imphe.Text = Math.Round((CDbl(configuracion.phe.Text) * (Int(months4) - Int(months2))) + (CDbl(configuracion.phe.Text) * ((Int(minutes4) - Int(minutes2)) / 60)), 2)

            ' showgrid5 runs only after every insert has finished and DBCon2 is closed.
            showgrid5()

            ' idioma 0 to 3 select Spanish, English, German and Catalan labels. Any other
            ' value leaves the labels as they were.
            Select Case idioma
                Case 0
                    ' For Spanish, the value is appended directly after each label's text.
                    .tretraso.Text = "Total Horas Perdidas del Horario: " & adelantotrab
                    ' The anticipo sum goes on tanticipo, and the retraso sum on tretraso above.
                    .tanticipo.Text = "Total Horas Añadidas al Horario: " & adelantotrab2
                    .thoras.Text = "Total Horas Trabajadas : " & horastrabtotal
                Case 1
                    ' For English, the same three values are set, with thoras assigned first; the
                    ' order does not change the result.
                    .thoras.Text = "Total Hours Worked:" & horastrabtotal
                    .tretraso.Text = "Total Hours Lost Time:" & adelantotrab
                    .tanticipo.Text = "Total Overtime:" & adelantotrab2
                Case 2
                    .tretraso.Text = "Gesamt Stunden nach der verlorenen Zeit" & adelantotrab
                    .tanticipo.Text = "Total Stunden zugegeben, um Zeit: " & adelantotrab2
                    .thoras.Text = "Gesamtzahl der geleisteten Arbeitsstunden: " & horastrabtotal
                Case 3
                    .tretraso.Text = "Total Hores Perdudes del Horari:" & adelantotrab
                    .tanticipo.Text = "Total Hores Afegides a Horari:" & adelantotrab2
                    .thoras.Text = "Total Hores Treballades:" & horastrabtotal
            End Select
            ' The status text is cleared only on a normal finish. The early Exit Sub paths
            ' leave it showing.
            ToolStripStatusLabel1.Text = ""

        End With
    End Sub
End Class
