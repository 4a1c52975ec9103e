Imports MySql.Data.MySqlClient
Partial Public Class Form1
    ''' <summary>
    ''' Rebuilds the temporal report table from fichajes for the date range and filters chosen on
    ''' fichemp, then writes grand totals and two prices back to that form. Exactly one of four
    ''' branches fills the table: a single employee picked in usuariosempa, one department, a
    ''' department and section, or every active employee. The first three walk the range one day at
    ''' a time and add a row for days without a Salida. The all-staff branch reads the whole range
    ''' in one query. Each employee ends with a total row, and showgrid5 runs only after the last
    ''' insert.
    ''' </summary>
    Sub creartablatempfichajesemparaejados_con_dias_En_blanco()

        ' Each insert into temporal builds a fresh command in this variable, so parameters from
        ' one insert are never carried into the next.
        Dim startCom As MySqlCommand
        Dim CreateTable As String
        Dim Dep As String
        Dim Sec As String
        ' Holds each DDL statement in turn while temporal is built. Every statement gets a new
        ' command object on the same open connection.
        Dim b As MySqlCommand
        ' Date and time of the latest Entrada, built from its fecha and hora texts. It is the
        ' start point passed to sTiempo when the following Salida is read.
        Dim nuevafecha As Date
        ' Date and time of the current Salida, built the same way as nuevafecha and passed to
        ' sTiempo as the end point.
        Dim nuevahora As Date
        Dim es As String
        ' These hold the times of the last Entrada and Salida read and are written as text into
        ' the Entrada and Salida columns of each day row.
        Dim hora_entrada As Date
        Dim hora_salida As Date
        Dim hora_extra As Date
        ' Only the Hour, Minute and Second of these two values are ever added to suma and
        ' sumahora, so each is used as a time of day under 24 hours.
        Dim hora_retraso, hora_anticipo As Date
        ' Worked time of one Entrada and Salida pair, held as a Date whose time of day is the
        ' span. The per-day branches write it to Horas_Trabajadas through CStr.
        Dim resultado As Date
        Dim resultado_str As String
        ' Running worked time of the current employee. It grows from the year-1 midnight, so
        ' passing 24 hours moves it into the next day of year 1, and the H:MM:SS formatting later
        ' turns those days back into hours above 24.
        Dim tiempo As Date
        ' Worked time of every employee listed in this run. Each employee's tiempo is added as a
        ' span from the base date, and the result feeds the total-hours label and the imphn price.
        Dim tiempo_total As Date
        ' suma totals retraso over every row of every employee listed, and sumahora below totals
        ' anticipo. The final labels and the imphe price read both.
        Dim suma As Date
        Dim sumahora As Date
        ' These four hold the fields parsed from the contracted-hours text n_hora. Together they
        ' build resta, the contracted span that is compared with tiempo for the Horas_Extra
        ' column.
        Dim extra_minutos As Integer
        Dim extra_hora As Integer
        Dim extra_dia As Integer
        Dim resta_dia As Integer
        ' Reader over one employee's fichajes for one day, shared by the three per-day branches.
        ' It stays open on DBCon while each insert goes through DBCon2.
        Dim reader1 As IDataReader
        ' Query for the list of employees in the department, section or all-staff branches. Its
        ' reader stays open on DBCon3 while every employee is processed.
        Dim cmd2 As MySqlCommand
        ' Employee id read from USUARIOS in the multi-employee branches. It filters fichajes and
        ' fills codusuario in every row written for that employee.
        Dim codusu As String
        Dim fechasinhora As String
        ' Employee code parsed from the usuariosempa item in the single-employee branch, used as
        ' the fichajes filter and as codusuario.
        Dim nomusu As String
        ' Name written to the usuario column. It starts from USUARIOS or the list item and is
        ' replaced by the usuaRIO column of each fichajes row read.
        Dim nomusu2 As String
        Dim tabla As String
        ' fecha text of the last Entrada row read, stored as Fecha_entrada by the department,
        ' section and all-staff branches.
        Dim fecha_entrada As String
        ' fecha of the current Salida row, stored as Fecha_Salida in the day rows.
        Dim fecha_string2 As String
        ' datReader2 walks the employees of the two department branches, and datReader3 those of
        ' the all-staff branch.
        Dim datReader2, datReader3 As IDataReader
        ' Day being listed in yyyy-MM-dd form in the department branches. It is both the fichajes
        ' filter and the date written on a blank-day row.
        Dim fech_fich As String
        ' Reader over one employee's whole date range in the all-staff branch, opened once per
        ' employee instead of once per day.
        Dim reader4 As IDataReader

        ' These fields are not declared in this sub. They are zeroed at the start so a run never
        ' begins with values left over from an earlier one.
        horas_tiempo = 0
        minutos_tiempo = 0
        segundos_tiempo = 0

        ' Department and section items hold a code, a space, then a description. Only the part
        ' before the first space is used as the filter. If there is no space, Dep or Sec stays
        ' unassigned.
        Dim lon As Integer = Len(fichemp.departamento.SelectedItem.ToString)

        ' Mid is 1-based, so i covers every character. Example: "12 Sales" has its first space at
        ' i = 3, so cars = 2 and Dep becomes "12".
        For i As Integer = 1 To lon
            Dim c1 As String
            c1 = Mid(fichemp.departamento.SelectedItem.ToString, i, 1)
            If c1 = " " Then
                Dim cars As Integer = i - 1
                Dep = Mid(fichemp.departamento.SelectedItem.ToString, 1, cars)

                Exit For
            End If
        Next
        ' Both combo boxes need a selected item, even when only one employee is listed, because
        ' both loops run before any branch is chosen. A missing selection makes ToString fail
        ' here.
        Dim lon2 As Integer = Len(fichemp.seccion.SelectedItem.ToString)

        For j As Integer = 1 To lon2
            Dim c2 As String
            c2 = Mid(fichemp.seccion.SelectedItem.ToString, j, 1)
            If c2 = " " Then
                Dim cars2 As Integer = j - 1
                Sec = Mid(fichemp.seccion.SelectedItem.ToString, 1, cars2)

                Exit For
            End If
        Next

        ' fechasinhora is overwritten by every fichajes row read. The value set here stands only
        ' when no row is read.
        Dim fechay As Date = Now
        fechasinhora = Format(fechay.Date, "yyyy/MM/dd")

        'Primero crear la tabla de trabajo con el siguiente nombre
        tabla = "temporal"

        ' ToolStripStatusLabel1 is cleared only at the end of the sub, so an early Exit Sub leaves
        ' this message showing.
        Select Case idioma
            ' idioma picks the language of the message. Any value outside 0 to 3 leaves the status
            ' text as it was.
            Case 0
                ToolStripStatusLabel1.Text = "Procesando..."
            Case 1
                ToolStripStatusLabel1.Text = "Procesing..."
            Case 2
                ToolStripStatusLabel1.Text = "Processing ..."
            Case 3
                ToolStripStatusLabel1.Text = "Processant ..."
        End Select

        'Luego borramos la tabla si ya existe
        Try
            ' Open throws on a connection that is already open, so every use first closes whatever
            ' state the shared connection was left in. DBCon, DBCon2 and DBCon3 follow the same
            ' pattern below.
            If DBCon Is Nothing = False Then
                DBCon.Close()
            End If
            DBCon.Open()
            Dim gh1 As MySqlCommand
            gh1 = New MySqlCommand()
            ' Dropping first removes every row and column left by the previous run. When temporal
            ' does not exist yet the DROP fails, and the empty Catch lets the first run go on to
            ' CREATE.
            gh1.CommandText = "drop table " & tabla
            gh1.CommandType = CommandType.Text
            gh1.Connection = DBCon
            gh1.ExecuteNonQuery()
            DBCon.Close()
        Catch

        End Try

        ' The connection is opened again outside the Try, so a failure to connect here is not
        ' swallowed the way a failed DROP is.
        If DBCon Is Nothing = False Then
            DBCon.Close()
        End If
        DBCon.Open()
        ' temporal is an ordinary InnoDB table with a fixed name, so every run drops and rebuilds
        ' the same table. All report columns are varchar, so dates and times are stored as the
        ' text produced by CStr or taken from the form. Rows get their id in insert order, so each
        ' employee's day rows come before that employee's total row. The CREATE and ALTER
        ' statements are not inside a Try, so a failure here ends the sub.
        CreateTable = "CREATE TABLE `" & tabla & "` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
        ' CREATE makes only the id key. Each report column is then added by its own ALTER
        ' statement.
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        ' The ALTER statements run in this order, so after id the columns are codusuario, usuario,
        ' Fecha_entrada, Entrada, Fecha_Salida, Salida, Horas_Trabajadas, Total_Horas_Trabajadas,
        ' Horas_LaborabLes and Horas_Extra.
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `codusuario` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `usuario` varchar(140) NULL DEFAULT NULL;"

        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Fecha_entrada` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Entrada` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text

        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Fecha_Salida` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Salida` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Total_Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        ' The inserts name this column horas_laborables. MySQL column names are not
        ' case-sensitive, so the different casing still matches.
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Horas_LaborabLes` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        CreateTable = "ALTER TABLE `" & tabla & "` ADD COLUMN `Horas_Extra` varchar(40) NULL DEFAULT NULL;"
        b = New MySqlCommand()
        b.CommandText = CreateTable
        b.CommandType = CommandType.Text
        b.Connection = DBCon
        b.ExecuteNonQuery()
        ' DBCon is closed once the layout is complete, before any branch reopens it to read
        ' fichajes.
        DBCon.Close()

        ' Any usuariosempa index other than 0 takes this branch, whatever department and section
        ' are chosen. Index 0 falls through to the department, section and all-staff branches.
        If Not fichemp.usuariosempa.SelectedIndex = 0 Then
            ' lona and i99 locate the first space of the chosen employee item. i99 is declared
            ' outside the For, so its final value is still there when the name is cut out below.
            Dim lona As Integer = Len(fichemp.usuariosempa.SelectedItem.ToString)
            Dim i99 As Integer

            ' The employee code is the item text up to the first space. It is used as codusuario
            ' in the query and in every row written.
            For i99 = 1 To lona
                Dim c1a As String
                c1a = Mid(fichemp.usuariosempa.SelectedItem.ToString, i99, 1)
                If c1a = " " Then
                    Dim perso As Integer = i99 - 1
                    nomusu = Mid(fichemp.usuariosempa.SelectedItem.ToString, 1, perso)

                    Exit For
                End If
            Next
            ''FECHALISTADOEMP1 y FECHALISTADOEMP2
            'coger desde fecha listado 1 a fecha listado 2 y hacer bucle un dia mas sin fichaje
            Dim fecha_actual As Date = fichemp.fechalistadosemp1.Text
            ' nomusu2 is only the starting name for the rows. Every fichajes row read replaces it
            ' with that row's usuaRIO column.
            nomusu2 = Mid(fichemp.usuariosempa.SelectedItem.ToString, i99 + 3)
            ' The loop makes one pass per calendar day, with both ends included. The form texts
            ' convert to Date through the current culture. fecha_actual2 writes the day as
            ' "yyyy-MM-dd" to match fichajes.fecha.
            While fecha_actual <= fichemp.fechalistadosemp2.Text
                ' hora_entrada, hora_salida and resultado restart at 00:00 each day. If hora_salida
                ' is still 00:00 after the read loop, the day had no clocking or no Salida, and it
                ' gets a row with its Entrada, if any. A day clocked out at exactly 00:00 also gets
                ' this row.
                Dim fecha_actual2 As String = Format(fecha_actual, "yyyy-MM-dd")
                hora_entrada = "00:00"
                hora_salida = "00:00"
                resultado = "00:00"
                ' A new command is made for every day, so its two parameters go into an empty
                ' collection. The department branches reuse one command and clear it instead.
                Dim cmdft As New MySqlCommand
                If DBCon Is Nothing = False Then
                    DBCon.Close()
                End If
                DBCon.Open()
                cmdft.Connection = DBCon
                ' Rows are ordered by time, as in the other queries. Each Salida is measured
                ' from the last Entrada read, so the pair matches only when the Entrada row
                ' comes first.
                cmdft.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha = @fecha) order by Fecha ASC, TIME(Hora) ASC"
                cmdft.Parameters.AddWithValue("@codusuario", nomusu)
                ' fecha is compared with this text, so only rows whose fecha equals the day being
                ' listed come back.
                cmdft.Parameters.AddWithValue("@fecha", fecha_actual2)

                cmdft.CommandType = CommandType.Text
                Try
                    ' On failure the error goes to ListBox1 and the sub returns at once. temporal
                    ' keeps the rows inserted so far, and the totals, labels, grid and status text
                    ' are not updated.
                    reader1 = cmdft.ExecuteReader
                Catch
                    ListBox1.Items.Add("Error " & Err.Description)
                    Exit Sub
                End Try
                ' Only Salida rows write a row. An Entrada only sets hora_entrada and nuevafecha
                ' and waits for the next Salida. A day with an Entrada and no Salida gets its row
                ' from the blank-day test below. nuevafecha is not reset between days, so a
                ' Salida with no Entrada that day is measured from the last Entrada seen earlier.
                While reader1.Read
                    nomusu2 = reader1.Item("usuaRIO")
                    es = reader1.Item("ES")
                    fechasinhora = reader1.Item("fecha")
                    ' retraso and anticipo may be NULL. Converting NULL to Date throws, and the
                    ' Catch then counts it as no time.
                    Try
                        hora_retraso = reader1.Item("retraso")
                    Catch
                        hora_retraso = Nothing
                    End Try
                    Try
                        hora_anticipo = reader1.Item("anticipo")
                    Catch
                        hora_anticipo = Nothing
                    End Try

                    ' Every row adds its own retraso to suma and its own anticipo to sumahora
                    ' exactly once. Entrada rows do it here, and Salida rows do it in the second
                    ' Try below.
                    If es = "Entrada" Then

                        ' Only the latest Entrada is kept. If two Entrada rows come before a
                        ' Salida, the Salida is paired with the second one.
                        hora_entrada = reader1.Item("hora")
                        Try
                            fecha_entrada = reader1.Item("fecha")
                            ' nuevafecha joins the fecha and hora texts with a space and converts
                            ' the result to Date. If that throws, the empty Catch keeps the
                            ' previous nuevafecha and fecha_entrada.
                            nuevafecha = reader1.Item("fecha") & " " & reader1.Item("hora")
                        Catch ex As Exception

                        End Try
                        Try
                            suma = suma.AddHours(hora_retraso.Hour)
                            suma = suma.AddMinutes(hora_retraso.Minute)
                            suma = suma.AddSeconds(hora_retraso.Second)
                            sumahora = sumahora.AddHours(hora_anticipo.Hour)
                            sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                            sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                        Catch ex As Exception
                            gestion_de_error(ex.ToString)
                            MsgBox("Error " & ex.ToString)
                        End Try


                    Else
                        ' Any ES value other than exactly "Entrada" reaches this branch and is
                        ' treated as a Salida.
                        hora_salida = reader1.Item("hora")
                        fecha_string2 = reader1.Item("fecha")
                        ' The Salida date goes through CDate and back to yyyy-MM-dd, so in this
                        ' branch Fecha_Salida has the same form as Fecha_entrada. The department
                        ' and all-staff branches store the fecha text as read.
                        fecha_string2 = Format(CDate(fecha_string2), "yyyy-MM-dd")
                        ' The joined fecha and hora text converts to Date outside any Try, so text
                        ' that does not parse throws out of the sub instead of reaching the
                        ' fallback below.
                        nuevahora = reader1.Item("fecha") & " " & reader1.Item("hora")
                        Try
                            ' horas_tiempo, minutos_tiempo and segundos_tiempo are zeroed before
                            ' every sTiempo call. Only the all-staff branch reads them afterwards.
                            horas_tiempo = 0
                            minutos_tiempo = 0
                            segundos_tiempo = 0

                            ' Whatever sTiempo returns is converted to Date for resultado. If the
                            ' call or that conversion throws, the fallback in the Catch runs
                            ' instead.
                            resultado = sTiempo(nuevafecha, nuevahora)

                        Catch ex As Exception
                            ' If the full date-and-time difference throws, the worked time becomes
                            ' 24 hours minus sTiempo(hora_salida, hora_entrada), and that result
                            ' is also added to hora_extra. resultado starts at the year-1 date, so
                            ' AddHours(24) moves to the next midnight and the subtractions bring
                            ' it back to a time of day. Example: a difference of 06:15:00 gives
                            ' 17:45:00.
                            Try
                                resultado = "00:00:00"
                                ' The fallback passes the Salida time first and the Entrada time
                                ' second, the reverse of the order used for the full date-and-time
                                ' call above.
                                Dim diferencia As Date = sTiempo(hora_salida, hora_entrada)
                                resultado = resultado.AddHours(24)
                                resultado = resultado.AddHours(-diferencia.Hour)
                                resultado = resultado.AddMinutes(-diferencia.Minute)
                                resultado = resultado.AddSeconds(-diferencia.Second)
                                hora_extra = hora_extra.AddHours(resultado.Hour)
                                hora_extra = hora_extra.AddMinutes(resultado.Minute)
                                hora_extra = hora_extra.AddSeconds(resultado.Second)

                            Catch ex1 As Exception
                                gestion_de_error(ex1.ToString)
                                MsgBox("Error " & ex1.ToString)
                            End Try
                        End Try
                        Try
                            ' Only the Hour, Minute and Second of resultado are added. Each pair
                            ' is therefore expected to span less than 24 hours, because any Day
                            ' part of resultado never reaches tiempo.
                            tiempo = tiempo.AddHours(resultado.Hour)
                            tiempo = tiempo.AddMinutes(resultado.Minute)
                            tiempo = tiempo.AddSeconds(resultado.Second)
                            suma = suma.AddHours(hora_retraso.Hour)
                            suma = suma.AddMinutes(hora_retraso.Minute)
                            suma = suma.AddSeconds(hora_retraso.Second)
                            sumahora = sumahora.AddHours(hora_anticipo.Hour)
                            sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                            sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                        Catch ex As Exception
                            gestion_de_error(ex.ToString)
                            MsgBox("Error " & ex.ToString)
                        End Try

                        ' The insert runs on DBCon2 because reader1 is still open on DBCon. A
                        ' Connector/NET connection allows no other command while one of its
                        ' readers is open.
                        If DBCon2 Is Nothing = False Then
                            DBCon2.Close()
                        End If
                        ' DBCon2 is opened and closed around each single insert, so it is never
                        ' left open while the next day's query runs on DBCon.
                        DBCon2.Open()

                        startCom = New MySqlCommand()
                        ' Day rows write empty strings into the three total columns, so day rows
                        ' and total rows in temporal can be told apart by which columns are blank.
                        startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                        startCom.Parameters.AddWithValue("@codusuario", nomusu)
                        startCom.Parameters.AddWithValue("@usuario", nomusu2)
                        ' In this branch Fecha_entrada is the day being listed. The other branches
                        ' store the date of the last Entrada row instead.
                        startCom.Parameters.AddWithValue("@fecha_entrada", fecha_actual2)
                        ' CStr renders the Date with the current culture's date and time patterns,
                        ' so the text stored in Entrada and Salida depends on the regional
                        ' settings of the machine.
                        startCom.Parameters.AddWithValue("@entrada", CStr(hora_entrada))
                        startCom.Parameters.AddWithValue("@fecha_salida", fecha_string2)
                        startCom.Parameters.AddWithValue("@salida", CStr(hora_salida))
                        ' Horas_Trabajadas holds the text of a Date, not a number of hours, so
                        ' anything summing this column must parse the time text.
                        startCom.Parameters.AddWithValue("@horas_trabajadas", CStr(resultado))
                        startCom.CommandType = CommandType.Text

                        startCom.Connection = DBCon2

                        startCom.ExecuteNonQuery()
                        DBCon2.Close()

                    End If
                End While
                ' reader1 is dropped without calling Close. Closing DBCon on the next line ends
                ' the reader, and that must happen before the next ExecuteReader on DBCon.
                reader1 = Nothing
                DBCon.Close()
                'Esto cuando los dos usuarios tengen la misma hora de entrada y salida y por lo tanto no se hace el insert
                If hora_salida = "00:00" Then
                    'Hay que hacer el insert con la misma hora porque el usuario no fichó
                    If Not DBCon2 Is Nothing Then
                        DBCon2.Close()
                    End If
                    DBCon2.Open()
                    ' The blank-day row uses the day being listed for both dates. Salida and
                    ' Horas_Trabajadas carry the midnight values set at the start of the day, and
                    ' Entrada carries the day's last Entrada when one was read.
                    startCom = New MySqlCommand()
                    startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                    startCom.Parameters.AddWithValue("@codusuario", nomusu)
                    startCom.Parameters.AddWithValue("@usuario", nomusu2)
                    startCom.Parameters.AddWithValue("@fecha_entrada", fecha_actual2)
                    startCom.Parameters.AddWithValue("@entrada", CStr(hora_entrada))
                    startCom.Parameters.AddWithValue("@fecha_salida", fecha_actual2)
                    startCom.Parameters.AddWithValue("@salida", CStr(hora_salida))
                    startCom.Parameters.AddWithValue("@horas_trabajadas", CStr(resultado))
                    startCom.CommandType = CommandType.Text

                    startCom.Connection = DBCon2

                    startCom.ExecuteNonQuery()
                    DBCon2.Close()

                End If
                ' When the end date is before the start date, the loop body never runs. No day
                ' rows are written, and the total row that follows shows 00:00:00.
                fecha_actual = fecha_actual.AddDays(1)
            End While
            ' tiempo is not reset in this branch, so it starts from the Date default, the same
            ' base the other branches set with "00:00:00". suma and sumahora likewise start from
            ' that default here.
            tiempo_total = tiempo_total.Add(tiempo - Date.MinValue)


            'Cuando reader esta sin datos hay que hacer el INSERT
            Dim hora_ano, resultado3 As String

            resultado3 = "0"
            hora_ano = "0"
            Dim hora_ano_m, resultado3_m As String
            hora_ano_m = "0"
            resultado3_m = "0"
            ' This turns the Date total into "H:MM:SS" text with hours running past 24. tiempo
            ' starts at the year-1 date at midnight, so the time since that date counts whole
            ' days. Example: 0001-01-03 05:07:09 gives 24*2 + 5 = 53 and is shown as "53:07:09".
            ' A one-digit hour, minute or second gets a leading zero.
            If (tiempo - Date.MinValue).Days > 0 Then
                hora_ano = 24 * (tiempo - Date.MinValue).Days
            End If
            hora_ano = Int(hora_ano) + tiempo.Hour

            If Len(hora_ano) = 1 Then
                hora_ano = "0" & hora_ano

            End If
            hora_ano_m = tiempo.Minute


            If Len(hora_ano_m) = 1 Then
                hora_ano_m = "0" & hora_ano_m

            End If
            resultado3_m = tiempo.Second

            If Len(resultado3_m) = 1 Then
                resultado3_m = "0" & resultado3_m

            End If
            resultado3 = hora_ano & ":" & hora_ano_m & ":" & resultado3_m

            Dim resta_String As String
            resta_String = "0"
            Dim resta As Date = Nothing
            ' The stripped text is written back to the text box, so the form shows it and the same
            ' text is stored in Horas_LaborabLes below.
            fichemp.n_hora.Text = Replace(fichemp.n_hora.Text, " ", "")
            Dim longitud_n_hora As Integer = Len(fichemp.n_hora.Text)
            ' n_hora holds the contracted total, read by its length once spaces are removed. At 8
            ' characters it is "HH:MM:SS", with minutes at position 4 and seconds at position 7.
            ' At 9 and 10 characters the hour part has three or four digits, and the other fields
            ' shift right by one or two. extra_dia receives the hour field, extra_hora the minutes
            ' and extra_minutos the seconds. Any other length parses nothing, and the three keep
            ' their earlier values, which are zero on the first pass.
            If longitud_n_hora = 8 Then
                ' Int converts the digits through Double. Non-numeric text in these positions
                ' throws here and ends the sub.
                extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 2))
                ' For two-digit hours, whole days move into resta_dia and extra_dia keeps the
                ' remaining hours. Example: "40:30:00" gives resta_dia 1 and extra_dia 16, so
                ' resta becomes 0001-01-02 16:30:00, which is 40.5 hours from the base date.
                If extra_dia < 24 Then
                    resta_dia = 0
                ElseIf extra_dia > 24 And extra_dia < 48 Then
                    extra_dia = extra_dia - 24
                    resta_dia = 1
                ElseIf extra_dia > 48 And extra_dia < 72 Then
                    extra_dia = extra_dia - 48
                    resta_dia = 2
                ElseIf extra_dia > 72 And extra_dia < 96 Then
                    extra_dia = extra_dia - 72
                    resta_dia = 3
                ElseIf extra_dia > 96 And extra_dia < 110 Then
                    extra_dia = extra_dia - 96
                    resta_dia = 4
                ElseIf extra_dia > 110 And extra_dia < 124 Then
                    extra_dia = extra_dia - 110
                    resta_dia = 5
                ElseIf extra_dia > 124 And extra_dia < 140 Then
                    extra_dia = extra_dia - 124
                    resta_dia = 6
                ElseIf extra_dia > 140 And extra_dia < 168 Then
                    extra_dia = extra_dia - 140
                    resta_dia = 7
                End If

                ' Example: "40:30:15" gives extra_hora 30 and extra_minutos 15, which become 30
                ' minutes and 15 seconds of resta below.
                extra_hora = Int(Mid(fichemp.n_hora.Text, 4, 2))
                extra_minutos = Int(Mid(fichemp.n_hora.Text, 7, 2))
            ElseIf longitud_n_hora = 9 Then
                extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 3))
                Select Case extra_dia
                    Case extra_dia < 24
                        resta_dia = 0
                    Case extra_dia > 24 And extra_dia < 48
                        extra_dia = extra_dia - 24
                        resta_dia = 1
                    Case extra_dia > 48 And extra_dia < 72
                        extra_dia = extra_dia - 48
                        resta_dia = 2
                    Case extra_dia > 72 And extra_dia < 96
                        extra_dia = extra_dia - 72
                        resta_dia = 3
                    Case extra_dia > 96 And extra_dia < 110
                        extra_dia = extra_dia - 96
                        resta_dia = 4
                    Case extra_dia > 110 And extra_dia < 124
                        extra_dia = extra_dia - 110
                        resta_dia = 5
                    Case extra_dia > 124 And extra_dia < 140
                        extra_dia = extra_dia - 124
                        resta_dia = 6
                    Case extra_dia > 140 And extra_dia < 168
                        extra_dia = extra_dia - 140
                        resta_dia = 7
                End Select
                ' Example: "120:15:30" has a three-digit hour field, so minutes come from
                ' positions 5 and 6 and seconds from 8 and 9, giving 15 and 30.
                extra_hora = Int(Mid(fichemp.n_hora.Text, 5, 2))
                extra_minutos = Int(Mid(fichemp.n_hora.Text, 8, 2))
            ElseIf longitud_n_hora = 10 Then
                extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 4))
                Select Case extra_dia
                    Case extra_dia < 24
                        resta_dia = 0
                    Case extra_dia > 24 And extra_dia < 48
                        extra_dia = extra_dia - 24
                        resta_dia = 1
                    Case extra_dia > 48 And extra_dia < 72
                        extra_dia = extra_dia - 48
                        resta_dia = 2
                    Case extra_dia > 72 And extra_dia < 96
                        extra_dia = extra_dia - 72
                        resta_dia = 3
                    Case extra_dia > 96 And extra_dia < 110
                        extra_dia = extra_dia - 96
                        resta_dia = 4
                    Case extra_dia > 110 And extra_dia < 124
                        extra_dia = extra_dia - 110
                        resta_dia = 5
                    Case extra_dia > 124 And extra_dia < 140
                        extra_dia = extra_dia - 124
                        resta_dia = 6
                    Case extra_dia > 140 And extra_dia < 168
                        extra_dia = extra_dia - 140
                        resta_dia = 7
                End Select
                ' Example: "1000:15:30" has a four-digit hour field, so minutes come from
                ' positions 6 and 7 and seconds from 9 and 10.
                extra_hora = Int(Mid(fichemp.n_hora.Text, 6, 2))
                extra_minutos = Int(Mid(fichemp.n_hora.Text, 9, 2))
            End If


            ' resta starts from Nothing, which is the year-1 date. That is the same origin as
            ' tiempo, so sTiempo compares two spans measured from the same base.
            resta = resta.AddDays(resta_dia)
            resta = resta.AddHours(extra_dia)
            resta = resta.AddMinutes(extra_hora)
            resta = resta.AddSeconds(extra_minutos)
            ' resta_String stays "0" when sTiempo throws. Spaces are removed from the result
            ' before it is stored as Horas_Extra.
            Try

                ' As with each pair, where the Entrada time goes first, the contracted span resta
                ' is passed first and the worked span tiempo second.
                resta_String = sTiempo(resta, tiempo)
            Catch ex As Exception

            End Try
            resta_String = Replace(resta_String, " ", "")

            If Not DBCon2 Is Nothing Then
                DBCon2.Close()
            End If
            DBCon2.Open()
            startCom = New MySqlCommand()
            ' The total row for each employee leaves the date and time columns empty. usuario
            ' carries " Total horas trabajadas " in front of the name. Total_Horas_trabajadas
            ' holds the formatted worked time, Horas_LaborabLes the contracted text without
            ' spaces, and Horas_Extra the sTiempo result.
            startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha_entrada,entrada,fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
            startCom.Parameters.AddWithValue("@codusuario", nomusu)
            startCom.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nomusu2)
            startCom.Parameters.AddWithValue("@total_horas", resultado3)
            ' Horas_LaborabLes stores the contracted text as entered, minus spaces, not the parsed
            ' value held in resta.
            startCom.Parameters.AddWithValue("@horas_laborables", fichemp.n_hora.Text)
            startCom.Parameters.AddWithValue("@horas_extra", resta_String)

            startCom.CommandType = CommandType.Text
            startCom.Connection = DBCon2
            startCom.ExecuteNonQuery()
            DBCon2.Close()


        ElseIf Not fichemp.departamento.SelectedIndex = 0 And fichemp.seccion.SelectedIndex = 0 Then
            'Ya tengo la variable Dep con el departamento hay que leer todos los usuarios que sean el departamento seleccionado
            If DBCon3 Is Nothing = False Then
                DBCon3.Close()
            End If

            ' Three connections are in play: DBCon3 keeps the employee reader open for the whole
            ' loop, DBCon carries each fichajes reader, and DBCon2 takes the inserts. Each
            ' connection has only one reader or command active at a time.
            DBCon3.Open()
            cmd2 = New MySqlCommand()
            cmd2.Connection = DBCon3

            ' Only USUARIOS rows with activo = '1' are listed. With no ORDER BY, employees reach
            ' temporal in whatever order the server returns them.
            cmd2.CommandText = "SELECT id,nombre,apellidos FROM USUARIOS where (activo = '1') and (departamento = @departamento)"
            cmd2.Parameters.AddWithValue("@departamento", Dep)
            cmd2.CommandType = CommandType.Text
            Try
                datReader2 = cmd2.ExecuteReader()
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            ' suma and sumahora run over every employee, and tiempo restarts for each one. The
            ' "00:00:00" strings convert to the year-1 date at midnight, which is the base the
            ' hour formatting relies on.
            suma = "00:00:00"
            sumahora = "00:00:00"
            While datReader2.Read()
                ' The USUARIOS id becomes codusu, which filters fichajes and fills codusuario for
                ' this employee's rows.
                codusu = datReader2.Item("id")

                ' This name is used only until a fichajes row is read. After that each row's
                ' usuaRIO replaces it, and the total row takes whichever name was read last.
                nomusu2 = datReader2.Item("nombre") & " " & datReader2.Item("apellidos")
                tiempo = "00:00:00"

                ' cmdf is reused for every day, so Parameters.Clear is needed before the values
                ' are added again. Otherwise the same parameter names would be added a second
                ' time.
                Dim cmdf As New MySqlCommand
                Dim idfechavar4 As Date
                ' The range restarts from the form's start date for every employee, and the end
                ' date is read again from the form text on each pass.
                idfechavar4 = fichemp.fechalistadosemp1.Text
                While idfechavar4 <= fichemp.fechalistadosemp2.Text
                    fech_fich = Format(idfechavar4, "yyyy-MM-dd")
                    hora_entrada = "00:00"
                    hora_salida = "00:00"
                    resultado = "00:00"
                    If DBCon Is Nothing = False Then
                        DBCon.Close()
                    End If
                    DBCon.Open()
                    ' The reused command is pointed at DBCon again after each reopen of the
                    ' connection.
                    cmdf.Connection = DBCon
                    ' Rows are ordered by Fecha and Hora, so within a day each Entrada is read
                    ' before its Salida.
                    cmdf.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha = @fecha)  order by Fecha ASC, TIME(Hora) ASC"
                    cmdf.Parameters.Clear()
                    cmdf.Parameters.AddWithValue("@codusuario", codusu)
                    cmdf.Parameters.AddWithValue("@fecha", fech_fich)
                    cmdf.CommandType = CommandType.Text
                    Try
                        reader1 = cmdf.ExecuteReader
                    Catch
                        ListBox1.Items.Add("Error " & Err.Description)
                        Exit Sub
                    End Try
                    While reader1.Read
                        nomusu2 = reader1.Item("usuaRIO")
                        es = reader1.Item("ES")
                        fechasinhora = reader1.Item("fecha")
                        Try
                            hora_retraso = reader1.Item("retraso")
                        Catch
                            hora_retraso = Nothing
                        End Try
                        Try
                            hora_anticipo = reader1.Item("anticipo")
                        Catch
                            hora_anticipo = Nothing
                        End Try

                        If es = "Entrada" Then
                            hora_entrada = reader1.Item("hora")

                            Try
                                fecha_entrada = reader1.Item("fecha")
                                nuevafecha = reader1.Item("fecha") & " " & reader1.Item("hora")
                            Catch ex As Exception

                            End Try
                            Try
                                suma = suma.AddHours(hora_retraso.Hour)
                                suma = suma.AddMinutes(hora_retraso.Minute)
                                suma = suma.AddSeconds(hora_retraso.Second)
                                sumahora = sumahora.AddHours(hora_anticipo.Hour)
                                sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                                sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                            Catch ex As Exception
                                gestion_de_error(ex.ToString)
                                MsgBox("Error " & ex.ToString)
                            End Try


                        Else
                            hora_salida = reader1.Item("hora")
                            ' Unlike the single-employee branch, the Salida date is stored as
                            ' read, without the yyyy-MM-dd reformat.
                            fecha_string2 = reader1.Item("fecha")
                            nuevahora = reader1.Item("fecha") & " " & reader1.Item("hora")
                            Try
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                resultado = sTiempo(nuevafecha, nuevahora)


                            Catch ex As Exception
                                Try
                                    resultado = "00:00:00"
                                    Dim diferencia As Date = sTiempo(hora_salida, hora_entrada)
                                    resultado = resultado.AddHours(24)
                                    resultado = resultado.AddHours(-diferencia.Hour)
                                    resultado = resultado.AddMinutes(-diferencia.Minute)
                                    resultado = resultado.AddSeconds(-diferencia.Second)
                                    hora_extra = hora_extra.AddHours(resultado.Hour)
                                    hora_extra = hora_extra.AddMinutes(resultado.Minute)
                                    hora_extra = hora_extra.AddSeconds(resultado.Second)

                                Catch ex1 As Exception
                                    gestion_de_error(ex1.ToString)
                                    MsgBox("Error " & ex1.ToString)
                                End Try
                            End Try

                            Try
                                tiempo = tiempo.AddHours(resultado.Hour)
                                tiempo = tiempo.AddMinutes(resultado.Minute)
                                tiempo = tiempo.AddSeconds(resultado.Second)
                                suma = suma.AddHours(hora_retraso.Hour)
                                suma = suma.AddMinutes(hora_retraso.Minute)
                                suma = suma.AddSeconds(hora_retraso.Second)
                                sumahora = sumahora.AddHours(hora_anticipo.Hour)
                                sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                                sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                            Catch ex As Exception
                                gestion_de_error(ex.ToString)
                                MsgBox("Error " & ex.ToString)
                            End Try

                            If DBCon2 Is Nothing = False Then
                                DBCon2.Close()
                            End If
                            DBCon2.Open()

                            startCom = New MySqlCommand()
                            startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                            ' codusuario here is the USUARIOS id, not text cut from a list item.
                            startCom.Parameters.AddWithValue("@codusuario", codusu)
                            startCom.Parameters.AddWithValue("@usuario", nomusu2)
                            ' fecha_entrada comes from the last Entrada row read. When that
                            ' Entrada fell on an earlier day, this date differs from the Salida
                            ' date.
                            startCom.Parameters.AddWithValue("@fecha_entrada", fecha_entrada)
                            startCom.Parameters.AddWithValue("@entrada", CStr(hora_entrada))
                            startCom.Parameters.AddWithValue("@fecha_salida", fecha_string2)
                            startCom.Parameters.AddWithValue("@salida", CStr(hora_salida))
                            startCom.Parameters.AddWithValue("@horas_trabajadas", CStr(resultado))
                            startCom.CommandType = CommandType.Text

                            startCom.Connection = DBCon2

                            startCom.ExecuteNonQuery()
                            DBCon2.Close()

                        End If
                    End While
                    reader1 = Nothing
                    DBCon.Close()
                    If hora_salida = "00:00" Then
                        'Hay que hacer el insert con la misma hora porque el usuario no fichó
                        If Not DBCon2 Is Nothing Then
                            DBCon2.Close()
                        End If
                        DBCon2.Open()
                        startCom = New MySqlCommand()
                        startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                        startCom.Parameters.AddWithValue("@codusuario", codusu)
                        startCom.Parameters.AddWithValue("@usuario", nomusu2)
                        ' The blank-day row takes the day being listed for both dates, as the
                        ' single-employee branch does.
                        startCom.Parameters.AddWithValue("@fecha_entrada", fech_fich)
                        startCom.Parameters.AddWithValue("@entrada", CStr(hora_entrada))
                        startCom.Parameters.AddWithValue("@fecha_salida", fech_fich)
                        startCom.Parameters.AddWithValue("@salida", CStr(hora_salida))
                        startCom.Parameters.AddWithValue("@horas_trabajadas", CStr(resultado))
                        startCom.CommandType = CommandType.Text

                        startCom.Connection = DBCon2

                        startCom.ExecuteNonQuery()
                        DBCon2.Close()

                    End If
                    idfechavar4 = idfechavar4.AddDays(1)
                End While
                ' Each employee's tiempo is added once, after that employee's last day, so
                ' tiempo_total ends as the sum for the whole department.
                tiempo_total = tiempo_total.Add(tiempo - Date.MinValue)

                'Cuando reader esta sin datos hay que hacer el INSERT
                Dim hora_ano, resultado3 As String

                resultado3 = "0"
                hora_ano = "0"
                Dim hora_ano_m, resultado3_m As String
                hora_ano_m = "0"
                resultado3_m = "0"
                If (tiempo - Date.MinValue).Days > 0 Then
                    hora_ano = 24 * (tiempo - Date.MinValue).Days
                End If
                hora_ano = Int(hora_ano) + tiempo.Hour

                If Len(hora_ano) = 1 Then
                    hora_ano = "0" & hora_ano

                End If
                hora_ano_m = tiempo.Minute


                If Len(hora_ano_m) = 1 Then
                    hora_ano_m = "0" & hora_ano_m

                End If
                resultado3_m = tiempo.Second

                If Len(resultado3_m) = 1 Then
                    resultado3_m = "0" & resultado3_m

                End If
                ' The same H:MM:SS build as in the single-employee branch gives this employee's
                ' Total_Horas_trabajadas text.
                resultado3 = hora_ano & ":" & hora_ano_m & ":" & resultado3_m

                Dim resta_String As String
                resta_String = "0"
                Dim resta As Date = Nothing
                ' The contracted-hours parse is repeated for each employee against the same text,
                ' so every employee is measured against the same contracted total.
                fichemp.n_hora.Text = Replace(fichemp.n_hora.Text, " ", "")
                Dim longitud_n_hora As Integer = Len(fichemp.n_hora.Text)
                If longitud_n_hora = 8 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 2))
                    If extra_dia < 24 Then
                        resta_dia = 0
                    ElseIf extra_dia > 24 And extra_dia < 48 Then
                        extra_dia = extra_dia - 24
                        resta_dia = 1
                    ElseIf extra_dia > 48 And extra_dia < 72 Then
                        extra_dia = extra_dia - 48
                        resta_dia = 2
                    ElseIf extra_dia > 72 And extra_dia < 96 Then
                        extra_dia = extra_dia - 72
                        resta_dia = 3
                    ElseIf extra_dia > 96 And extra_dia < 110 Then
                        extra_dia = extra_dia - 96
                        resta_dia = 4
                    ElseIf extra_dia > 110 And extra_dia < 124 Then
                        extra_dia = extra_dia - 110
                        resta_dia = 5
                    ElseIf extra_dia > 124 And extra_dia < 140 Then
                        extra_dia = extra_dia - 124
                        resta_dia = 6
                    ElseIf extra_dia > 140 And extra_dia < 168 Then
                        extra_dia = extra_dia - 140
                        resta_dia = 7
                    End If

                    extra_hora = Int(Mid(fichemp.n_hora.Text, 4, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 7, 2))
                ElseIf longitud_n_hora = 9 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 3))
                    Select Case extra_dia
                        Case extra_dia < 24
                            resta_dia = 0
                        Case extra_dia > 24 And extra_dia < 48
                            extra_dia = extra_dia - 24
                            resta_dia = 1
                        Case extra_dia > 48 And extra_dia < 72
                            extra_dia = extra_dia - 48
                            resta_dia = 2
                        Case extra_dia > 72 And extra_dia < 96
                            extra_dia = extra_dia - 72
                            resta_dia = 3
                        Case extra_dia > 96 And extra_dia < 110
                            extra_dia = extra_dia - 96
                            resta_dia = 4
                        Case extra_dia > 110 And extra_dia < 124
                            extra_dia = extra_dia - 110
                            resta_dia = 5
                        Case extra_dia > 124 And extra_dia < 140
                            extra_dia = extra_dia - 124
                            resta_dia = 6
                        Case extra_dia > 140 And extra_dia < 168
                            extra_dia = extra_dia - 140
                            resta_dia = 7
                    End Select
                    extra_hora = Int(Mid(fichemp.n_hora.Text, 5, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 8, 2))
                ElseIf longitud_n_hora = 10 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 4))
                    Select Case extra_dia
                        Case extra_dia < 24
                            resta_dia = 0
                        Case extra_dia > 24 And extra_dia < 48
                            extra_dia = extra_dia - 24
                            resta_dia = 1
                        Case extra_dia > 48 And extra_dia < 72
                            extra_dia = extra_dia - 48
                            resta_dia = 2
                        Case extra_dia > 72 And extra_dia < 96
                            extra_dia = extra_dia - 72
                            resta_dia = 3
                        Case extra_dia > 96 And extra_dia < 110
                            extra_dia = extra_dia - 96
                            resta_dia = 4
                        Case extra_dia > 110 And extra_dia < 124
                            extra_dia = extra_dia - 110
                            resta_dia = 5
                        Case extra_dia > 124 And extra_dia < 140
                            extra_dia = extra_dia - 124
                            resta_dia = 6
                        Case extra_dia > 140 And extra_dia < 168
                            extra_dia = extra_dia - 140
                            resta_dia = 7
                    End Select
                    extra_hora = Int(Mid(fichemp.n_hora.Text, 6, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 9, 2))
                End If


                resta = resta.AddDays(resta_dia)
                resta = resta.AddHours(extra_dia)
                resta = resta.AddMinutes(extra_hora)
                resta = resta.AddSeconds(extra_minutos)

                Try

                    ' resta_String falls back to "0" for this employee when sTiempo throws,
                    ' because it is set to "0" just above for each employee.
                    resta_String = sTiempo(resta, tiempo)
                Catch ex2 As Exception

                End Try
                resta_String = Replace(resta_String, " ", "")


                If Not DBCon2 Is Nothing Then
                    DBCon2.Close()
                End If
                DBCon2.Open()
                startCom = New MySqlCommand()
                startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha_entrada,entrada,fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
                startCom.Parameters.AddWithValue("@codusuario", codusu)
                startCom.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nomusu2)
                startCom.Parameters.AddWithValue("@total_horas", resultado3)
                startCom.Parameters.AddWithValue("@horas_laborables", fichemp.n_hora.Text)
                startCom.Parameters.AddWithValue("@horas_extra", resta_String)

                startCom.CommandType = CommandType.Text
                startCom.Connection = DBCon2
                startCom.ExecuteNonQuery()
                DBCon2.Close()
                'Fin de insert
            End While
            ' The user reader is closed only after every employee has been processed, and DBCon3
            ' is closed after it.
            datReader2.Close()
            datReader2 = Nothing

            DBCon3.Close()

        ElseIf Not fichemp.departamento.SelectedIndex = 0 And Not fichemp.seccion.SelectedIndex = 0 Then
            If DBCon3 Is Nothing = False Then
                DBCon3.Close()
            End If

            ' This branch follows the same flow as the department branch, with the employee list
            ' narrowed by both department and section.
            DBCon3.Open()
            cmd2 = New MySqlCommand()
            cmd2.Connection = DBCon3

            cmd2.CommandText = "SELECT id,nombre,apellidos FROM USUARIOS where (activo = '1') and (departamento = @departamento) and (seccion = @seccion)"
            cmd2.Parameters.AddWithValue("@departamento", Dep)
            ' Sec is the section item's text before its first space, parsed at the top of the sub.
            cmd2.Parameters.AddWithValue("@seccion", Sec)
            cmd2.CommandType = CommandType.Text
            Try
                datReader2 = cmd2.ExecuteReader()
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            ' suma and sumahora are reset once for the run, not per employee, so the final labels
            ' cover the whole section.
            suma = "00:00:00"
            sumahora = "00:00:00"
            While datReader2.Read()
                codusu = datReader2.Item("id")

                nomusu2 = datReader2.Item("nombre") & " " & datReader2.Item("apellidos")
                ' tiempo restarts for each employee, so each total row holds only that employee's
                ' worked time.
                tiempo = "00:00:00"

                Dim cmdf As New MySqlCommand
                Dim idfechavar6 As Date
                idfechavar6 = fichemp.fechalistadosemp1.Text
                While idfechavar6 <= fichemp.fechalistadosemp2.Text
                    fech_fich = Format(idfechavar6, "yyyy-MM-dd")
                    hora_entrada = "00:00"
                    hora_salida = "00:00"
                    resultado = "00:00"
                    If DBCon Is Nothing = False Then
                        DBCon.Close()
                    End If
                    DBCon.Open()
                    cmdf.Connection = DBCon
                    ' The day query is the same as in the department branch and is filtered by the
                    ' employee id and the single day.
                    cmdf.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha = @fecha)  order by Fecha ASC, TIME(Hora) ASC"
                    cmdf.Parameters.Clear()
                    cmdf.Parameters.AddWithValue("@codusuario", codusu)
                    cmdf.Parameters.AddWithValue("@fecha", fech_fich)
                    cmdf.CommandType = CommandType.Text
                    Try
                        reader1 = cmdf.ExecuteReader
                    Catch
                        ListBox1.Items.Add("Error " & Err.Description)
                        Exit Sub
                    End Try
                    While reader1.Read
                        nomusu2 = reader1.Item("usuaRIO")
                        es = reader1.Item("ES")
                        fechasinhora = reader1.Item("fecha")
                        Try
                            hora_retraso = reader1.Item("retraso")
                        Catch
                            hora_retraso = Nothing
                        End Try
                        Try
                            hora_anticipo = reader1.Item("anticipo")
                        Catch
                            hora_anticipo = Nothing
                        End Try

                        If es = "Entrada" Then
                            hora_entrada = reader1.Item("hora")

                            Try
                                fecha_entrada = reader1.Item("fecha")
                                nuevafecha = reader1.Item("fecha") & " " & reader1.Item("hora")
                            Catch ex As Exception

                            End Try
                            Try
                                suma = suma.AddHours(hora_retraso.Hour)
                                suma = suma.AddMinutes(hora_retraso.Minute)
                                suma = suma.AddSeconds(hora_retraso.Second)
                                sumahora = sumahora.AddHours(hora_anticipo.Hour)
                                sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                                sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                            Catch ex As Exception
                                gestion_de_error(ex.ToString)
                                MsgBox("Error " & ex.ToString)
                            End Try


                        Else
                            hora_salida = reader1.Item("hora")
                            ' As in the department branch, the Salida date is stored as read,
                            ' without reformatting.
                            fecha_string2 = reader1.Item("fecha")
                            nuevahora = reader1.Item("fecha") & " " & reader1.Item("hora")
                            Try
                                horas_tiempo = 0
                                minutos_tiempo = 0
                                segundos_tiempo = 0
                                resultado = sTiempo(nuevafecha, nuevahora)


                            Catch ex As Exception
                                Try
                                    resultado = "00:00:00"
                                    Dim diferencia As Date = sTiempo(hora_salida, hora_entrada)
                                    resultado = resultado.AddHours(24)
                                    resultado = resultado.AddHours(-diferencia.Hour)
                                    resultado = resultado.AddMinutes(-diferencia.Minute)
                                    resultado = resultado.AddSeconds(-diferencia.Second)
                                    hora_extra = hora_extra.AddHours(resultado.Hour)
                                    hora_extra = hora_extra.AddMinutes(resultado.Minute)
                                    hora_extra = hora_extra.AddSeconds(resultado.Second)

                                Catch ex1 As Exception
                                    gestion_de_error(ex1.ToString)
                                    MsgBox("Error " & ex1.ToString)
                                End Try
                            End Try

                            Try
                                tiempo = tiempo.AddHours(resultado.Hour)
                                tiempo = tiempo.AddMinutes(resultado.Minute)
                                tiempo = tiempo.AddSeconds(resultado.Second)
                                suma = suma.AddHours(hora_retraso.Hour)
                                suma = suma.AddMinutes(hora_retraso.Minute)
                                suma = suma.AddSeconds(hora_retraso.Second)
                                sumahora = sumahora.AddHours(hora_anticipo.Hour)
                                sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                                sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                            Catch ex As Exception
                                gestion_de_error(ex.ToString)
                                MsgBox("Error " & ex.ToString)
                            End Try

                            If DBCon2 Is Nothing = False Then
                                DBCon2.Close()
                            End If
                            DBCon2.Open()


                            startCom = New MySqlCommand()
                            startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                            startCom.Parameters.AddWithValue("@codusuario", codusu)
                            startCom.Parameters.AddWithValue("@usuario", nomusu2)
                            ' Fecha_entrada comes from the last Entrada row read, which can be
                            ' from an earlier day than the Salida.
                            startCom.Parameters.AddWithValue("@fecha_entrada", fecha_entrada)
                            startCom.Parameters.AddWithValue("@entrada", CStr(hora_entrada))
                            startCom.Parameters.AddWithValue("@fecha_salida", fecha_string2)
                            startCom.Parameters.AddWithValue("@salida", CStr(hora_salida))
                            startCom.Parameters.AddWithValue("@horas_trabajadas", CStr(resultado))
                            startCom.CommandType = CommandType.Text

                            startCom.Connection = DBCon2

                            startCom.ExecuteNonQuery()
                            DBCon2.Close()

                        End If
                    End While
                    reader1 = Nothing
                    DBCon.Close()
                    If hora_salida = "00:00" Then
                        'Hay que hacer el insert con la misma hora porque el usuario no fichó
                        If Not DBCon2 Is Nothing Then
                            DBCon2.Close()
                        End If
                        DBCon2.Open()
                        startCom = New MySqlCommand()
                        startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                        startCom.Parameters.AddWithValue("@codusuario", codusu)
                        startCom.Parameters.AddWithValue("@usuario", nomusu2)
                        ' The blank-day row uses the listed day for both dates.
                        startCom.Parameters.AddWithValue("@fecha_entrada", fech_fich)
                        startCom.Parameters.AddWithValue("@entrada", CStr(hora_entrada))
                        startCom.Parameters.AddWithValue("@fecha_salida", fech_fich)
                        startCom.Parameters.AddWithValue("@salida", CStr(hora_salida))
                        startCom.Parameters.AddWithValue("@horas_trabajadas", CStr(resultado))
                        startCom.CommandType = CommandType.Text

                        startCom.Connection = DBCon2

                        startCom.ExecuteNonQuery()
                        DBCon2.Close()

                    End If
                    idfechavar6 = idfechavar6.AddDays(1)
                End While
                ' tiempo_total gains this employee's worked time, measured as a span from the base
                ' date.
                tiempo_total = tiempo_total.Add(tiempo - Date.MinValue)

                'Cuando reader esta sin datos hay que hacer el INSERT
                Dim hora_ano, resultado3 As String

                resultado3 = "0"
                hora_ano = "0"
                Dim hora_ano_m, resultado3_m As String
                hora_ano_m = "0"
                resultado3_m = "0"
                If (tiempo - Date.MinValue).Days > 0 Then
                    hora_ano = 24 * (tiempo - Date.MinValue).Days
                End If
                hora_ano = Int(hora_ano) + tiempo.Hour

                If Len(hora_ano) = 1 Then
                    hora_ano = "0" & hora_ano

                End If
                hora_ano_m = tiempo.Minute


                If Len(hora_ano_m) = 1 Then
                    hora_ano_m = "0" & hora_ano_m

                End If
                resultado3_m = tiempo.Second

                If Len(resultado3_m) = 1 Then
                    resultado3_m = "0" & resultado3_m

                End If
                ' resultado3 becomes this employee's Total_Horas_trabajadas text.
                resultado3 = hora_ano & ":" & hora_ano_m & ":" & resultado3_m

                Dim resta_String As String
                resta_String = "0"
                Dim resta As Date = Nothing
                fichemp.n_hora.Text = Replace(fichemp.n_hora.Text, " ", "")
                Dim longitud_n_hora As Integer = Len(fichemp.n_hora.Text)
                If longitud_n_hora = 8 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 2))
                    If extra_dia < 24 Then
                        resta_dia = 0
                    ElseIf extra_dia > 24 And extra_dia < 48 Then
                        extra_dia = extra_dia - 24
                        resta_dia = 1
                    ElseIf extra_dia > 48 And extra_dia < 72 Then
                        extra_dia = extra_dia - 48
                        resta_dia = 2
                    ElseIf extra_dia > 72 And extra_dia < 96 Then
                        extra_dia = extra_dia - 72
                        resta_dia = 3
                    ElseIf extra_dia > 96 And extra_dia < 110 Then
                        extra_dia = extra_dia - 96
                        resta_dia = 4
                    ElseIf extra_dia > 110 And extra_dia < 124 Then
                        extra_dia = extra_dia - 110
                        resta_dia = 5
                    ElseIf extra_dia > 124 And extra_dia < 140 Then
                        extra_dia = extra_dia - 124
                        resta_dia = 6
                    ElseIf extra_dia > 140 And extra_dia < 168 Then
                        extra_dia = extra_dia - 140
                        resta_dia = 7
                    End If

                    extra_hora = Int(Mid(fichemp.n_hora.Text, 4, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 7, 2))
                ElseIf longitud_n_hora = 9 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 3))
                    Select Case extra_dia
                        Case extra_dia < 24
                            resta_dia = 0
                        Case extra_dia > 24 And extra_dia < 48
                            extra_dia = extra_dia - 24
                            resta_dia = 1
                        Case extra_dia > 48 And extra_dia < 72
                            extra_dia = extra_dia - 48
                            resta_dia = 2
                        Case extra_dia > 72 And extra_dia < 96
                            extra_dia = extra_dia - 72
                            resta_dia = 3
                        Case extra_dia > 96 And extra_dia < 110
                            extra_dia = extra_dia - 96
                            resta_dia = 4
                        Case extra_dia > 110 And extra_dia < 124
                            extra_dia = extra_dia - 110
                            resta_dia = 5
                        Case extra_dia > 124 And extra_dia < 140
                            extra_dia = extra_dia - 124
                            resta_dia = 6
                        Case extra_dia > 140 And extra_dia < 168
                            extra_dia = extra_dia - 140
                            resta_dia = 7
                    End Select
                    extra_hora = Int(Mid(fichemp.n_hora.Text, 5, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 8, 2))
                ElseIf longitud_n_hora = 10 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 4))
                    Select Case extra_dia
                        Case extra_dia < 24
                            resta_dia = 0
                        Case extra_dia > 24 And extra_dia < 48
                            extra_dia = extra_dia - 24
                            resta_dia = 1
                        Case extra_dia > 48 And extra_dia < 72
                            extra_dia = extra_dia - 48
                            resta_dia = 2
                        Case extra_dia > 72 And extra_dia < 96
                            extra_dia = extra_dia - 72
                            resta_dia = 3
                        Case extra_dia > 96 And extra_dia < 110
                            extra_dia = extra_dia - 96
                            resta_dia = 4
                        Case extra_dia > 110 And extra_dia < 124
                            extra_dia = extra_dia - 110
                            resta_dia = 5
                        Case extra_dia > 124 And extra_dia < 140
                            extra_dia = extra_dia - 124
                            resta_dia = 6
                        Case extra_dia > 140 And extra_dia < 168
                            extra_dia = extra_dia - 140
                            resta_dia = 7
                    End Select
                    extra_hora = Int(Mid(fichemp.n_hora.Text, 6, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 9, 2))
                End If


                resta = resta.AddDays(resta_dia)
                resta = resta.AddHours(extra_dia)
                resta = resta.AddMinutes(extra_hora)
                resta = resta.AddSeconds(extra_minutos)

                Try

                    resta_String = sTiempo(resta, tiempo)
                Catch ex2 As Exception

                End Try
                resta_String = Replace(resta_String, " ", "")


                If Not DBCon2 Is Nothing Then
                    DBCon2.Close()
                End If
                DBCon2.Open()
                startCom = New MySqlCommand()
                ' This insert spells the column fecha_Salida. MySQL matches column names
                ' regardless of case, so it fills the same Fecha_Salida column.
                startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha_entrada,entrada,fecha_Salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
                startCom.Parameters.AddWithValue("@codusuario", codusu)
                startCom.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nomusu2)
                startCom.Parameters.AddWithValue("@total_horas", resultado3)
                startCom.Parameters.AddWithValue("@horas_laborables", fichemp.n_hora.Text)
                startCom.Parameters.AddWithValue("@horas_extra", resta_String)

                startCom.CommandType = CommandType.Text
                startCom.Connection = DBCon2
                startCom.ExecuteNonQuery()
                DBCon2.Close()
                'Fin de insert
            End While
            ' The employee reader is closed after the last employee, then DBCon3.
            datReader2.Close()
            datReader2 = Nothing

            DBCon3.Close()
        Else
            ' This branch runs when usuariosempa and departamento are both at index 0, whatever
            ' seccion holds.
            If DBCon3 Is Nothing = False Then
                DBCon3.Close()
            End If

            DBCon3.Open()
            cmd2 = New MySqlCommand()
            cmd2.Connection = DBCon3

            ' Every active employee is listed, in whatever order the server returns them, since
            ' the query has no ORDER BY.
            cmd2.CommandText = "SELECT id,nombre,apellidos FROM USUARIOS where activo = '1'"
            cmd2.CommandType = CommandType.Text
            Try
                datReader3 = cmd2.ExecuteReader()
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            ' suma and sumahora are reset once for the run and collect retraso and anticipo over
            ' all employees.
            suma = "00:00:00"
            sumahora = "00:00:00"
            While datReader3.Read()
                codusu = datReader3.Item("id")

                nomusu2 = datReader3.Item("nombre") & " " & datReader3.Item("apellidos")
                ' tiempo restarts for each employee, so each total row covers one person.
                tiempo = "00:00:00"


                'nombre del usuario ha seleccionar
                Dim nombresele As String
                Dim cont999 As Integer = Len(fichemp.usuariosempa.SelectedItem.ToString)

                For i999 As Integer = 1 To cont999
                    Dim c1 As String
                    c1 = Mid(fichemp.usuariosempa.SelectedItem.ToString, i999, 1)
                    If c1 = " " Then
                        Dim numerillo As Integer = i999 - 1
                        nombresele = Mid(fichemp.usuariosempa.SelectedItem.ToString, 1, numerillo)

                        Exit For
                    End If
                Next

                ' This branch reads the whole range in one query instead of day by day, so days
                ' without any clocking get no row here. The two form dates go to BETWEEN as typed.
                ' Unlike the per-day queries, they are not reformatted to yyyy-MM-dd.
                Dim cmdf As New MySqlCommand
                If DBCon Is Nothing = False Then
                    DBCon.Close()
                End If
                DBCon.Open()
                cmdf.Connection = DBCon
                'aqui por los datos que se ha seleccionado
                cmdf.CommandText = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @desde And @hasta)  order by Fecha ASC, TIME(Hora) ASC"
                ' cmdf is created for each employee here, so its three parameters go into an empty
                ' collection without a Clear.
                cmdf.Parameters.AddWithValue("@codusuario", codusu)
                cmdf.Parameters.AddWithValue("@desde", fichemp.fechalistadosemp1.Text)
                cmdf.Parameters.AddWithValue("@hasta", fichemp.fechalistadosemp2.Text)
                cmdf.CommandType = CommandType.Text
                Try
                    reader4 = cmdf.ExecuteReader
                Catch
                    ListBox1.Items.Add("Error " & Err.Description)
                    Exit Sub
                End Try
                While reader4.Read
                    nomusu2 = reader4.Item("usuaRIO")
                    es = reader4.Item("ES")
                    fechasinhora = reader4.Item("fecha")
                    Try
                        hora_retraso = reader4.Item("retraso")
                    Catch
                        hora_retraso = Nothing
                    End Try
                    Try
                        hora_anticipo = reader4.Item("anticipo")
                    Catch
                        hora_anticipo = Nothing
                    End Try

                    ' hora_entrada, nuevafecha and fecha_entrada are not reset between employees
                    ' in this branch. They carry over from the previous employee until the current
                    ' employee's first Entrada is read.
                    If es = "Entrada" Then
                        hora_entrada = reader4.Item("hora")

                        Try
                            fecha_entrada = reader4.Item("fecha")
                            nuevafecha = reader4.Item("fecha") & " " & reader4.Item("hora")
                        Catch ex As Exception

                        End Try
                        Try
                            suma = suma.AddHours(hora_retraso.Hour)
                            suma = suma.AddMinutes(hora_retraso.Minute)
                            suma = suma.AddSeconds(hora_retraso.Second)
                            sumahora = sumahora.AddHours(hora_anticipo.Hour)
                            sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                            sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                        Catch ex As Exception
                            gestion_de_error(ex.ToString)
                            MsgBox("Error " & ex.ToString)
                        End Try


                    Else
                        hora_salida = reader4.Item("hora")
                        ' Fecha_Salida is stored as read, without the yyyy-MM-dd reformat.
                        fecha_string2 = reader4.Item("fecha")
                        nuevahora = reader4.Item("fecha") & " " & reader4.Item("hora")
                        Try
                            horas_tiempo = 0
                            minutos_tiempo = 0
                            segundos_tiempo = 0
                            ' In this branch the row text comes from resultado_str, straight from
                            ' sTiempo. When sTiempo throws, resultado_str keeps the previous row's
                            ' text, and the fallback resultado is not written to the row.
                            resultado_str = sTiempo(nuevafecha, nuevahora)

                        Catch ex As Exception
                            Try
                                resultado = "00:00:00"
                                Dim diferencia As Date = sTiempo(hora_salida, hora_entrada)
                                resultado = resultado.AddHours(24)
                                resultado = resultado.AddHours(-diferencia.Hour)
                                resultado = resultado.AddMinutes(-diferencia.Minute)
                                resultado = resultado.AddSeconds(-diferencia.Second)
                                hora_extra = hora_extra.AddHours(resultado.Hour)
                                hora_extra = hora_extra.AddMinutes(resultado.Minute)
                                hora_extra = hora_extra.AddSeconds(resultado.Second)

                            Catch ex1 As Exception
                                gestion_de_error(ex1.ToString)
                                MsgBox("Error " & ex1.ToString)
                            End Try
                        End Try

                        Try
                            ' The total here adds horas_tiempo, minutos_tiempo and segundos_tiempo
                            ' instead of resultado. They are zeroed just before sTiempo, so the
                            ' total grows only by what sTiempo leaves in them.
                            tiempo = tiempo.AddHours(horas_tiempo)
                            tiempo = tiempo.AddMinutes(minutos_tiempo)
                            tiempo = tiempo.AddSeconds(segundos_tiempo)
                            suma = suma.AddHours(hora_retraso.Hour)
                            suma = suma.AddMinutes(hora_retraso.Minute)
                            suma = suma.AddSeconds(hora_retraso.Second)
                            sumahora = sumahora.AddHours(hora_anticipo.Hour)
                            sumahora = sumahora.AddMinutes(hora_anticipo.Minute)
                            sumahora = sumahora.AddSeconds(hora_anticipo.Second)
                        Catch ex As Exception
                            gestion_de_error(ex.ToString)
                            MsgBox("Error " & ex.ToString)
                        End Try

                        If DBCon2 Is Nothing = False Then
                            DBCon2.Close()
                        End If
                        DBCon2.Open()


                        startCom = New MySqlCommand()
                        startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,Fecha_entrada,entrada,Fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_Extra) values(@codusuario,@usuario,@fecha_entrada,@entrada,@fecha_salida,@salida, @horas_trabajadas,'','','')"
                        startCom.Parameters.AddWithValue("@codusuario", codusu)
                        startCom.Parameters.AddWithValue("@usuario", nomusu2)
                        startCom.Parameters.AddWithValue("@fecha_entrada", fecha_entrada)
                        startCom.Parameters.AddWithValue("@entrada", CStr(hora_entrada))
                        startCom.Parameters.AddWithValue("@fecha_salida", fecha_string2)
                        startCom.Parameters.AddWithValue("@salida", CStr(hora_salida))
                        ' This branch stores the text returned by sTiempo, not CStr of a Date, so
                        ' its Horas_Trabajadas text can differ in form from the per-day branches.
                        startCom.Parameters.AddWithValue("@horas_trabajadas", resultado_str)
                        startCom.CommandType = CommandType.Text

                        startCom.Connection = DBCon2

                        startCom.ExecuteNonQuery()
                        DBCon2.Close()

                    End If
                End While
                reader4 = Nothing
                DBCon.Close()
                ' Without a day loop, tiempo_total gains each employee's time once, after that
                ' employee's whole range is read.
                tiempo_total = tiempo_total.Add(tiempo - Date.MinValue)


                'Cuando reader esta sin datos hay que hacer el INSERT
                'TOTAL DE HORAS TORABAJADAS
                Dim hora_ano, resultado6 As String
                resultado6 = "0"
                hora_ano = "0"
                Dim hora_ano_m, resultado3_m As String
                hora_ano_m = "0"
                resultado3_m = "0"
                If (tiempo - Date.MinValue).Days > 0 Then
                    hora_ano = 24 * (tiempo - Date.MinValue).Days
                End If
                hora_ano = Int(hora_ano) + tiempo.Hour

                If Len(hora_ano) = 1 Then
                    hora_ano = "0" & hora_ano

                End If
                hora_ano_m = tiempo.Minute


                If Len(hora_ano_m) = 1 Then
                    hora_ano_m = "0" & hora_ano_m

                End If
                resultado3_m = tiempo.Second

                If Len(resultado3_m) = 1 Then
                    resultado3_m = "0" & resultado3_m

                End If
                ' resultado6 becomes the Total_Horas_trabajadas text for this employee.
                resultado6 = hora_ano & ":" & hora_ano_m & ":" & resultado3_m

                Dim resta_String As String
                resta_String = "0"
                Dim resta As Date = Nothing
                fichemp.n_hora.Text = Replace(fichemp.n_hora.Text, " ", "")
                Dim longitud_n_hora As Integer = Len(fichemp.n_hora.Text)
                If longitud_n_hora = 8 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 2))
                    If extra_dia < 24 Then
                        resta_dia = 0
                    ElseIf extra_dia > 24 And extra_dia < 48 Then
                        extra_dia = extra_dia - 24
                        resta_dia = 1
                    ElseIf extra_dia > 48 And extra_dia < 72 Then
                        extra_dia = extra_dia - 48
                        resta_dia = 2
                    ElseIf extra_dia > 72 And extra_dia < 96 Then
                        extra_dia = extra_dia - 72
                        resta_dia = 3
                    ElseIf extra_dia > 96 And extra_dia < 110 Then
                        extra_dia = extra_dia - 96
                        resta_dia = 4
                    ElseIf extra_dia > 110 And extra_dia < 124 Then
                        extra_dia = extra_dia - 110
                        resta_dia = 5
                    ElseIf extra_dia > 124 And extra_dia < 140 Then
                        extra_dia = extra_dia - 124
                        resta_dia = 6
                    ElseIf extra_dia > 140 And extra_dia < 168 Then
                        extra_dia = extra_dia - 140
                        resta_dia = 7
                    End If

                    extra_hora = Int(Mid(fichemp.n_hora.Text, 4, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 7, 2))
                ElseIf longitud_n_hora = 9 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 3))
                    Select Case extra_dia
                        Case extra_dia < 24
                            resta_dia = 0
                        Case extra_dia > 24 And extra_dia < 48
                            extra_dia = extra_dia - 24
                            resta_dia = 1
                        Case extra_dia > 48 And extra_dia < 72
                            extra_dia = extra_dia - 48
                            resta_dia = 2
                        Case extra_dia > 72 And extra_dia < 96
                            extra_dia = extra_dia - 72
                            resta_dia = 3
                        Case extra_dia > 96 And extra_dia < 110
                            extra_dia = extra_dia - 96
                            resta_dia = 4
                        Case extra_dia > 110 And extra_dia < 124
                            extra_dia = extra_dia - 110
                            resta_dia = 5
                        Case extra_dia > 124 And extra_dia < 140
                            extra_dia = extra_dia - 124
                            resta_dia = 6
                        Case extra_dia > 140 And extra_dia < 168
                            extra_dia = extra_dia - 140
                            resta_dia = 7
                    End Select
                    extra_hora = Int(Mid(fichemp.n_hora.Text, 5, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 8, 2))
                ElseIf longitud_n_hora = 10 Then
                    extra_dia = Int(Mid(fichemp.n_hora.Text, 1, 4))
                    Select Case extra_dia
                        Case extra_dia < 24
                            resta_dia = 0
                        Case extra_dia > 24 And extra_dia < 48
                            extra_dia = extra_dia - 24
                            resta_dia = 1
                        Case extra_dia > 48 And extra_dia < 72
                            extra_dia = extra_dia - 48
                            resta_dia = 2
                        Case extra_dia > 72 And extra_dia < 96
                            extra_dia = extra_dia - 72
                            resta_dia = 3
                        Case extra_dia > 96 And extra_dia < 110
                            extra_dia = extra_dia - 96
                            resta_dia = 4
                        Case extra_dia > 110 And extra_dia < 124
                            extra_dia = extra_dia - 110
                            resta_dia = 5
                        Case extra_dia > 124 And extra_dia < 140
                            extra_dia = extra_dia - 124
                            resta_dia = 6
                        Case extra_dia > 140 And extra_dia < 168
                            extra_dia = extra_dia - 140
                            resta_dia = 7
                    End Select
                    extra_hora = Int(Mid(fichemp.n_hora.Text, 6, 2))
                    extra_minutos = Int(Mid(fichemp.n_hora.Text, 9, 2))
                End If


                resta = resta.AddDays(resta_dia)
                resta = resta.AddHours(extra_dia)
                resta = resta.AddMinutes(extra_hora)
                resta = resta.AddSeconds(extra_minutos)
                Try

                    ' resta_String stays "0" for this employee when sTiempo throws.
                    resta_String = sTiempo(resta, tiempo)
                Catch ex3 As Exception

                End Try
                resta_String = Replace(resta_String, " ", "")


                If Not DBCon2 Is Nothing Then
                    DBCon2.Close()
                End If
                DBCon2.Open()
                startCom = New MySqlCommand()
                startCom.CommandText = "INSERT INTO `" & tabla & "`(codusuario,usuario,fecha_entrada,entrada,fecha_salida,salida, horas_trabajadas,Total_Horas_trabajadas,horas_laborables,horas_extra) values(@codusuario,@usuario,'','','','', '',@total_horas,@horas_laborables,@horas_extra)"
                startCom.Parameters.AddWithValue("@codusuario", codusu)
                startCom.Parameters.AddWithValue("@usuario", " Total horas trabajadas " & nomusu2)
                startCom.Parameters.AddWithValue("@total_horas", resultado6)
                startCom.Parameters.AddWithValue("@horas_laborables", fichemp.n_hora.Text)
                startCom.Parameters.AddWithValue("@horas_extra", resta_String)

                startCom.CommandType = CommandType.Text
                startCom.Connection = DBCon2
                startCom.ExecuteNonQuery()
                DBCon2.Close()

            End While
            ' The employee reader is closed after the last employee and before DBCon3 is closed.
            datReader3.Close()
            datReader3 = Nothing

            DBCon3.Close()
        End If

        'FIN START COM


        Dim hora_ano3, resultado_total As String
        Dim hora_ano_m3, resultado3_m3 As String
        ' The grand-total strings start at "0" so that Int can read hora_ano3 even when
        ' tiempo_total has no whole days.
        hora_ano3 = "0"
        hora_ano_m3 = "0"
        resultado_total = "0"
        resultado3_m3 = "0"
        ' These totals read tiempo_total, suma and sumahora as they stand after the branch
        ' above, so the labels and amounts below cover every employee listed.
        If (tiempo_total - Date.MinValue).Days > 0 Then
            hora_ano3 = 24 * (tiempo_total - Date.MinValue).Days
        End If
        ' hora_ano3 and hora_ano_m3 are kept as text, with a leading zero, for the labels. Int
        ' turns them back into numbers for the price, and the zero does not change the value.
        hora_ano3 = Int(hora_ano3) + tiempo_total.Hour

        If Len(hora_ano3) = 1 Then
            hora_ano3 = "0" & hora_ano3

        End If
        hora_ano_m3 = tiempo_total.Minute


        If Len(hora_ano_m3) = 1 Then
            hora_ano_m3 = "0" & hora_ano_m3

        End If
        resultado3_m3 = tiempo_total.Second

        If Len(resultado3_m3) = 1 Then
            resultado3_m3 = "0" & resultado3_m3

        End If
        ' Example: tiempo_total at 0001-01-04 02:05:00 gives 24*3 + 2 = 74 hours and the text
        ' "74:05:00".
        resultado_total = hora_ano3 & ":" & hora_ano_m3 & ":" & resultado3_m3
        ' This prices the hours worked as phn times whole hours plus phn times minutes over 60,
        ' rounded to two decimals. Seconds are dropped. Example: phn 12.5 and a total of 53:30:00
        ' give 12.5*53 + 12.5*0.5 = 668.75. The .Text values go through implicit numeric
        ' conversion, so they follow the current culture's number format.
        fichemp.imphn.Text = Math.Round((configuracion.phn.Text * Int(hora_ano3)) + (configuracion.phn.Text * (Int(hora_ano_m3) / 60)), 2)

        Dim hora_ano4, resultado4 As String
        Dim hora_ano2, resultado2 As String

        Dim hora_ano2_m, resultado2_m As String
        Dim hora_ano4_m, resultado4_m As String
        hora_ano4 = "0"
        hora_ano2 = "0"
        hora_ano4_m = "0"
        hora_ano2_m = "0"
        resultado4 = "0"
        resultado2 = "0"
        resultado4_m = "0"
        resultado2_m = "0"
        ' suma and sumahora are formatted in the same way as tiempo. Their hour and minute strings
        ' are reused as numbers in the imphe line below.
        If (suma - Date.MinValue).Days > 0 Then
            hora_ano2 = 24 * (suma - Date.MinValue).Days
        End If
        hora_ano2 = Int(hora_ano2) + suma.Hour

        If Len(hora_ano2) = 1 Then
            hora_ano2 = "0" & hora_ano2

        End If
        hora_ano2_m = suma.Minute


        If Len(hora_ano2_m) = 1 Then
            hora_ano2_m = "0" & hora_ano2_m

        End If
        resultado2_m = suma.Second

        If Len(resultado2_m) = 1 Then
            resultado2_m = "0" & resultado2_m

        End If
        ' resultado2 is the formatted retraso total. Example: suma at 0001-01-02 01:05:09 gives 24
        ' + 1 = 25 and "25:05:09".
        resultado2 = hora_ano2 & ":" & hora_ano2_m & ":" & resultado2_m
        '*********************************************************************
        If (sumahora - Date.MinValue).Days > 0 Then
            hora_ano4 = 24 * (sumahora - Date.MinValue).Days
        End If
        hora_ano4 = Int(hora_ano4) + sumahora.Hour

        If Len(hora_ano4) = 1 Then
            hora_ano4 = "0" & hora_ano4

        End If
        hora_ano4_m = sumahora.Minute


        If Len(hora_ano4_m) = 1 Then
            hora_ano4_m = "0" & hora_ano4_m

        End If
        resultado4_m = sumahora.Second

        If Len(resultado4_m) = 1 Then
            resultado4_m = "0" & resultado4_m

        End If
        ' resultado4 is the formatted anticipo total, built the same way from sumahora.
        resultado4 = hora_ano4 & ":" & hora_ano4_m & ":" & resultado4_m
        ' This prices extra time as phe times (added hours minus lost hours), plus phe times the
        ' minute difference over 60, rounded to two decimals. Example: sumahora 05:20:00, suma
        ' 02:50:00 and phe 15 give 15*(5-2) + 15*(-30/60) = 37.5. When lost time is larger than
        ' added time, the amount is negative.
        fichemp.imphe.Text = Math.Round((configuracion.phe.Text * (Int(hora_ano4) - Int(hora_ano2))) + (configuracion.phe.Text * ((Int(hora_ano4_m) - Int(hora_ano2_m)) / 60)), 2)

        ' showgrid5 runs after the last insert into temporal and after both amounts are set, but
        ' before the three labels change.
        showgrid5()

        Select Case idioma
            Case 0
                ' Lost time is the total of retraso (suma) and added time is the total of anticipo
                ' (sumahora). These labels show the formatted totals computed above.
                fichemp.tretraso.Text = "Total Horas Perdidas del Horario: " & resultado2
                fichemp.tanticipo.Text = "Total Horas Añadidas al Horario: " & resultado4

                fichemp.thoras.Text = "Total Horas Trabajadas : " & resultado_total

            ' In every language the three labels get the same three totals. Only the wording
            ' differs.
            Case 1
                fichemp.thoras.Text = "Total Hours Worked:" & resultado_total
                fichemp.tretraso.Text = "Total Hours Lost Time:" & resultado2
                fichemp.tanticipo.Text = "Total Overtime:" & resultado4
            Case 2
                fichemp.tretraso.Text = "Gesamt Stunden nach der verlorenen Zeit" & resultado2
                fichemp.tanticipo.Text = "Total Stunden zugegeben, um Zeit: " & resultado4
                fichemp.thoras.Text = "Gesamtzahl der geleisteten Arbeitsstunden: " & resultado_total
            Case 3
                fichemp.tretraso.Text = "Total Hores Perdudes del Horari:" & resultado2
                fichemp.tanticipo.Text = "Total Hores Afegides a Horari:" & resultado4

                fichemp.thoras.Text = "Total Hores Treballades:" & resultado_total
        End Select
        ' This line is reached only when no branch left early, so the cleared status text marks a
        ' finished run.
        ToolStripStatusLabel1.Text = ""

    End Sub

End Class
