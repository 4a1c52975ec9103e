' Records a worker's clock punch or an incident in the MySQL tables, and the form-level tipo value
' picks which: "Comprobando" returns at once, "Incidencia" opens or closes an incident row, and
' any other value records an entry or an exit. For a punch, the user row's DF flag decides entry
' or exit and is then flipped. The day's schedule gives the reference times for retraso and
' anticipo, open incidents may be closed, and one fichajes row is inserted before the status
' messages, an external command and an optional welcome window. Readers run on DBCon, while
' updates nested inside their loops run on DBCon2, and each step closes and reopens its connection
' before querying.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports NBioBSPCOMLib
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' x is used as the user id in every query and as the codusuario that is stored. When hora is
    ''' given, it replaces the current time as the punch or incident time and must be hours and
    ''' minutes, because ":00" is appended: "08:30" becomes 08:30:00.
    ''' </summary>
    Private Sub anotar_fichaje(ByVal x As Integer, Optional ByVal hora As String = "")
        Dim departamento As String
        Dim entrada_salida As String
        Dim refer As Date
        Dim ent1 As String
        Dim ent2 As String
        Dim sal1 As String
        Dim sal2 As String
        Dim dia As String
        Dim laborable As String
        ' Holds the user's DF column, which switches between "d" and "f" on each punch.
        Dim DF As String
        ' Id of the last incident row read; in the incident path it names the row that gets
        ' closed.
        Dim id_ult_incidencia As Integer
        ' The slash in the format is the culture's date separator, so the stored text follows the
        ' machine's regional settings.
        Dim fecha As String = Format(Now.Date, "yyyy/MM/dd")
        ' Current time of day taken from its string form; every stored hora and every schedule
        ' comparison below uses this value.
        Dim hor2 As Date = Now.TimeOfDay.ToString
        ' Receives the result of sTiempo, which is then copied into retraso or anticipo.
        Dim tiempo As Date
        Dim horario As String
        Dim hora_inicio As String
        Dim hora_final As String
        Dim nom_incidencia As String
        ' An empty hora keeps the current time.
        If hora <> "" Then
            hor2 = hora & ":00"
        End If


        ' se conecta a la base de datos
        If DBCon IsNot Nothing Then
            ' Any earlier connection is closed first, because opening a connection that is already
            ' open raises an exception; the same close-then-open step comes before every query
            ' below.
            DBCon.Close()
        End If
        DBCon.Open()

        ' busca en la tabla usuarios a que número vamos a iniciar / retomar las tareas
        If tipo = "Comprobando" Then

            ' In "Comprobando" mode nothing is written, and the connection opened above is left
            ' open.
            Exit Sub

        ElseIf tipo <> "Incidencia" Then

            ' Punch path: reads the user's schedule id, department and DF flag.
            Dim Com As New MySqlCommand
            Com.Connection = DBCon

            Com.CommandText = "SELECT * FROM USUARIOS where id = " & x & ";"

            Com.CommandType = CommandType.Text
            Dim myReader As IDataReader
            Try
                ' If the query fails, the error is logged to ListBox1 and the punch is abandoned
                ' before anything is written.
                myReader = Com.ExecuteReader()
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            While myReader.Read()
                horario = myReader("horario")
                departamento = myReader("Departamento")

                ' DBCon2 is needed for the update because DBCon still has this reader open, and a
                ' MySQL connection serves one open reader at a time.
                If DBCon2 IsNot Nothing Then
                    DBCon2.Close()
                End If
                DBCon2.Open()

                DF = myReader("DF")
                ' This branch does not change the local DF, so the "f" test below cannot also fire
                ' for the same row. A "d" becomes an exit, and the column is set to "f" for the
                ' next punch.
                If DF = "d" Then
                    entrada_salida = "Salida"
                    Dim myComm As New MySqlCommand
                    myComm.CommandText = "update USUARIOS set DF= 'f' Where ID = '" & x & "'"
                    myComm.CommandType = CommandType.Text
                    myComm.Connection = DBCon2

                    myComm.ExecuteNonQuery()
                    Estado = "Salida"
                Else
                End If
                ' An "f" becomes an entry and the column becomes "d". Any other value matches
                ' neither branch, which leaves entrada_salida as Nothing and Estado as it was.
                If DF = "f" Then
                    entrada_salida = "Entrada"
                    Dim myComm As New MySqlCommand
                    myComm.CommandText = "update USUARIOS set DF= 'd' Where ID = '" & x & "'"
                    myComm.CommandType = CommandType.Text
                    myComm.Connection = DBCon2

                    myComm.ExecuteNonQuery()
                    Estado = "Entrada"
                Else
                End If
            End While
            ' If no user row matched, horario and departamento stay Nothing and the schedule
            ' lookup below finds nothing.
            myReader.Close()
            myReader = Nothing
            DBCon2.Close()
            DBCon.Close()

            Dim dia2 As Date = Now.Date
            ' dia is 1 to 7 from Monday (1) to Sunday (7), and each value picks its own five schedule
            ' columns. If several schedule rows match, the last one read wins.
            dia = Weekday(dia2, FirstDayOfWeek.Monday)

            ' se conecta a la base de datos
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()

            Dim com1 As New MySqlCommand
            com1.Connection = DBCon
            com1.CommandText = "SELECT * FROM Horarios where id = @id"
            ' If() sends "" instead of Nothing when the user row was missing; with no matching
            ' schedule, ent1, sal1, ent2, sal2 and laborable stay Nothing for the comparisons
            ' below.
            com1.Parameters.AddWithValue("@id", If(horario, ""))

            com1.CommandType = CommandType.Text
            Dim myReader2 As IDataReader
            myReader2 = com1.ExecuteReader()
            While myReader2.Read()

                Select Case dia

                    Case 1
                        ent1 = myReader2("lhe1")
                        sal1 = myReader2("lhs1")
                        ent2 = myReader2("lhe2")
                        sal2 = myReader2("lhs2")
                        laborable = myReader2("ll")
                    Case 2
                        ent1 = myReader2("mhe1")
                        sal1 = myReader2("mhs1")
                        ent2 = myReader2("mhe2")
                        sal2 = myReader2("mhs2")
                        laborable = myReader2("ml")
                    Case 3
                        ent1 = myReader2("xhe1")
                        sal1 = myReader2("xhs1")
                        ent2 = myReader2("xhe2")
                        sal2 = myReader2("xhs2")
                        laborable = myReader2("xl")
                    Case 4
                        ent1 = myReader2("jhe1")
                        sal1 = myReader2("jhs1")
                        ent2 = myReader2("jhe2")
                        sal2 = myReader2("jhs2")
                        laborable = myReader2("jl")
                    Case 5
                        ent1 = myReader2("vhe1")
                        sal1 = myReader2("vhs1")
                        ent2 = myReader2("vhe2")
                        sal2 = myReader2("vhs2")
                        laborable = myReader2("vl")
                    Case 6
                        ent1 = myReader2("she1")
                        sal1 = myReader2("shs1")
                        ent2 = myReader2("she2")
                        sal2 = myReader2("shs2")
                        laborable = myReader2("sl")
                    Case 7
                        ent1 = myReader2("dhe1")
                        sal1 = myReader2("dhs1")
                        ent2 = myReader2("dhe2")
                        sal2 = myReader2("dhs2")
                        laborable = myReader2("dl")
                End Select


            End While
            myReader2.Close()
            myReader2 = Nothing
            DBCon.Close()


            ' A punch outside both shifts stores no retraso or anticipo.
            retraso = "00:00"
            anticipo = "00:00"
            ' The branch follows Estado, which the DF toggle set. Each call passes the earlier
            ' time first. For an entry at 09:10 with ent1 "09:00" and sal1 "13:00", hor2 is before
            ' sal1 and after ent1, so sTiempo(09:00, 09:10) becomes retraso.
            Select Case Estado

                Case "Entrada" 'aqui se mira cuanto falta y se calcula para ver si hay retraso
                    ' Any entry at or after sal1 is judged against the second shift.
                    If hor2 < sal1 Then 'estamos en la 1ª tanda
                        ' An entry at exactly ent1 falls to the else branch and is measured as
                        ' anticipo from ent1 to itself.
                        If hor2 > ent1 Then 'llega tarde
                            refer = ent1
                            tiempo = sTiempo(refer, hor2)
                            retraso = tiempo
                            anticipo = "00:00"
                        Else 'llega pronto
                            refer = ent1
                            tiempo = sTiempo(hor2, refer)
                            retraso = "00:00"
                            anticipo = tiempo
                        End If
                    Else 'estamos en la 2ª tanda
                        ' After sal2 no branch assigns retraso or anticipo, so the row inserted
                        ' below keeps the "00:00" set above.
                        If hor2 < sal2 Then
                            ' A second-shift entry at or before ent2, for example 14:55 with ent2
                            ' "15:00", calls sTiempo(14:55, 15:00) and stores the result as
                            ' anticipo.
                            If hor2 > ent2 Then 'llega tarde
                                refer = ent2
                                tiempo = sTiempo(refer, hor2)
                                retraso = tiempo
                                anticipo = "00:00"
                            Else 'llega pronto
                                refer = ent2
                                tiempo = sTiempo(hor2, refer)
                                retraso = "00:00"
                                anticipo = tiempo
                            End If
                        Else
                            'fuera de horario
                        End If
                    End If
                Case "Salida"
                    ' For exits, leaving before the reference time is stored as retraso and
                    ' leaving after it as anticipo, the opposite roles from the entry case. The
                    ' first shift covers every exit before ent2, so an exit at 14:00 with sal1
                    ' "13:00" and ent2 "15:00" gives anticipo from sTiempo(13:00, 14:00).
                    If hor2 < ent2 Then 'estamos en la 1ª tanda
                        If hor2 < sal1 Then 'sale pronto
                            refer = sal1
                            tiempo = sTiempo(hor2, refer)
                            retraso = tiempo
                            anticipo = "00:00"
                        Else 'sale tarde
                            refer = sal1
                            tiempo = sTiempo(refer, hor2)
                            retraso = "00:00"
                            anticipo = tiempo
                        End If
                    Else   'estamos en la 2ª tanda
                        ' The comparison is strict, so an exit at exactly ent2 falls to the
                        ' out-of-schedule case and retraso and anticipo keep the "00:00" set
                        ' above.
                        If hor2 > ent2 Then
                            ' For example, an exit at 17:30 with sal2 "18:00" calls sTiempo(17:30,
                            ' 18:00) and stores the result as retraso.
                            If hor2 < sal2 Then 'sale pronto
                                refer = sal2
                                tiempo = sTiempo(hor2, refer)
                                retraso = tiempo
                                anticipo = "00:00"
                            Else  'sale tarde
                                refer = sal2
                                tiempo = sTiempo(refer, hor2)
                                retraso = "00:00"
                                anticipo = tiempo
                            End If
                        Else
                            'fuera de horario
                        End If
                    End If

            End Select

            'mira si hay incidencias sin cerrar y las cierra automaticamente
            If My.Settings.cierre_Auto_inci = "1" Then

                ' se conecta a la base de datos
                If DBCon IsNot Nothing Then
                    DBCon.Close()
                End If
                DBCon.Open()

                ' Runs only when the cierre_Auto_inci setting is "1"; every incident of this user
                ' whose hora_final is empty gets the punch time as its end.
                Dim com2 As New MySqlCommand
                com2.Connection = DBCon
                com2.CommandText = "SELECT id,hora_final FROM incidencias where (codusuario = '" & x & "') and (hora_final ='');"
                com2.CommandType = CommandType.Text
                Dim myReader4 As IDataReader
                Try
                    ' On failure the method returns before the fichajes insert, while the DF flip
                    ' above has already been written.
                    myReader4 = com2.ExecuteReader()
                Catch
                    ListBox1.Items.Add("Error " & Err.Description)


                    Exit Sub

                End Try

                While myReader4.Read()

                    ' Here id_ult_incidencia only identifies the row being updated in this pass.
                    id_ult_incidencia = myReader4("id")
                    If DBCon2 IsNot Nothing Then
                        DBCon2.Close()
                    End If
                    ' As with the user lookup, the update uses DBCon2 because DBCon holds the open
                    ' reader.
                    DBCon2.Open()

                    ' actualiza en la tabla de incidencias el estado del usuario y el horario final
                    Dim com3 As New MySqlCommand
                    com3.CommandText = "update incidencias set hora_final= '" & hor2 & "' Where ID = '" & id_ult_incidencia & "'"

                    com3.CommandType = CommandType.Text
                    com3.Connection = DBCon2

                    com3.ExecuteNonQuery()
                    DBCon2.Close()


                End While
                myReader4.Close()
                DBCon.Close()
                myReader4 = Nothing
            Else

            End If


            ' se conecta a la base de datos
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            ' inserta los datos de fichaje del trabajador 
            Dim com5 As New MySqlCommand
            ' Inserts one row per punch. retraso and anticipo hold the values chosen above, or
            ' "00:00" when no shift matched, and ES is "" when DF matched neither value.
            com5.CommandText = "INSERT INTO fichajes(codusuario,usuario, fecha,hora,retraso,anticipo,ES,departamento) values(@codusuario,@usuario,@fecha,@hora,@retraso,@anticipo,@ES,@departamento)"
            com5.Parameters.AddWithValue("@codusuario", CStr(x))
            com5.Parameters.AddWithValue("@usuario", textcompro2.Text)
            com5.Parameters.AddWithValue("@fecha", fecha)
            com5.Parameters.AddWithValue("@hora", CStr(hor2))
            com5.Parameters.AddWithValue("@retraso", CStr(retraso))
            com5.Parameters.AddWithValue("@anticipo", CStr(anticipo))
            com5.Parameters.AddWithValue("@ES", If(entrada_salida, ""))
            com5.Parameters.AddWithValue("@departamento", If(departamento, ""))

            com5.CommandType = CommandType.Text
            com5.Connection = DBCon

            com5.ExecuteNonQuery()
            DBCon.Close()
            'copio los datos al Sql automantico
            Try
                ' When Automatico is True, the same row is copied to fichajes_automaticos. Any
                ' exception there is caught and ignored, so the messages below still appear.
                If Automatico = True Then
                    If DBCon IsNot Nothing Then
                        DBCon.Close()
                    End If
                    DBCon.Open()
                    Dim com7 As New MySqlCommand
                    com7.CommandText = "INSERT INTO fichajes_automaticos(codusuario,usuario, fecha,hora,retraso,anticipo,ES,departamento) values(@codusuario,@usuario,@fecha,@hora,@retraso,@anticipo,@ES,@departamento)"
                    com7.Parameters.AddWithValue("@codusuario", CStr(x))
                    com7.Parameters.AddWithValue("@usuario", textcompro2.Text)
                    com7.Parameters.AddWithValue("@fecha", fecha)
                    com7.Parameters.AddWithValue("@hora", CStr(hor2))
                    com7.Parameters.AddWithValue("@retraso", CStr(retraso))
                    com7.Parameters.AddWithValue("@anticipo", CStr(anticipo))
                    com7.Parameters.AddWithValue("@ES", If(entrada_salida, ""))
                    com7.Parameters.AddWithValue("@departamento", If(departamento, ""))
                    com7.CommandType = CommandType.Text
                    com7.Connection = DBCon
                    com7.ExecuteNonQuery()
                    DBCon.Close()
                End If
            Catch ex As Exception

            End Try

            ' cambia el mensaje de la barra para indicar que ha  entrado ó salido con éxito
            Select Case idioma
                ' idioma values 0 to 3 choose the label language, and any other value leaves the
                ' label unchanged. Now.ToString shows the real clock time even when hora was
                ' supplied.
                Case 0 ' castellano
                    ToolStripStatusLabel1.Text = "Ultimo registro " & Estado & " " & textcompro2.Text & " a las " & Now.ToString
                Case 1 ' inglés
                    ToolStripStatusLabel1.Text = "Last Record " & Estado & " " & textcompro2.Text & " at " & Now.ToString
                Case 2 ' aleman
                    ToolStripStatusLabel1.Text = "Letzter Eintrag " & Estado & " " & textcompro2.Text & " auf " & Now.ToString
                Case 3 ' catalan
                    ToolStripStatusLabel1.Text = "Últim registre " & Estado & " " & textcompro2.Text & " a les " & Now.ToString
            End Select

            NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail - Fichaje"
            ' The balloon uses the castellano wording whatever idioma is.
            NotifyIcon1.BalloonTipText = "Ultimo registro " & Estado & " " & textcompro2.Text & " a las " & Now.ToString
            ' The argument is the balloon timeout in milliseconds.
            NotifyIcon1.ShowBalloonTip(1000)

            'avisa de la entrada o la salida
            eos = entrada_salida
            ' eos has just received the "Entrada" or "Salida" text; Estado then picks which
            ' configured command to start.
            Select Case Estado
                Case "Entrada"
                    Try
                        ' Shell starts the command text typed in configuracion.comando_Entrada. An
                        ' empty or invalid command raises an exception, which is caught so the
                        ' punch still completes.
                        Shell(configuracion.comando_Entrada.Text)
                    Catch ex As Exception
                        Exit Try
                    End Try

                Case "Salida"
                    Try
                        Shell(configuracion.comando_Salida.Text)
                    Catch ex As Exception
                        Exit Try
                    End Try

            End Select
            ' The welcome window appears only when mostrar_bienv is "1", and any exception in this
            ' block is caught and ignored.
            If My.Settings.mostrar_bienv = "1" Then
                Try
                    If My.Settings.temp = "1" Then
                        ' tiempo is read as seconds, so "5" gives an interval of 5000 ms.
                        bienv.Timer1.Interval = Int(configuracion.tiempo.Text) * 1000
                        bienv.Timer1.Enabled = True
                    Else
                        bienv.Timer1.Enabled = False
                    End If
                    ' The window's data is loaded for user x before its entry or exit picture is
                    ' chosen.
                    cargar_Datos_para_bienv(x)

                    If Estado = "Entrada" Then
                        bienv.entrada.Visible = True

                        bienv.salida.Visible = False
                    Else
                        bienv.entrada.Visible = False
                        bienv.salida.Visible = True
                    End If
                    ' Places the window 209 pixels right of and 25 pixels below this form's
                    ' top-left corner.
                    Dim punto As New Point(Me.Location.X + 209, Me.Location.Y + 25)
                    bienv.Location = punto
                    bienv.Refresh()
                    bienv.PictureBox2.Refresh()
                    Try
                        ' ShowDialog is modal, so this method does not return until the window is
                        ' closed.
                        bienv.ShowDialog()
                    Catch

                    End Try
                Catch ex As Exception
                    Exit Try
                End Try

            End If
        ElseIf tipo = "Incidencia" Then

            ' se conecta a la base de datos
            ' para saver el texto de la incidencia que va ligado al numero en la base de datos!!!
            If DBCon2 IsNot Nothing Then
                DBCon2.Close()
            End If
            DBCon2.Open()
            ' para saver el texto de la incidencia
            Dim com1 As New MySqlCommand
            com1.Connection = DBCon2

            ' Looks up the text of incident type inci. If several rows match, the last one read
            ' wins; if none match, nom_incidencia stays Nothing.
            com1.CommandText = "SELECT * FROM Tipos_Incidencia where id = @id;"
            com1.Parameters.AddWithValue("@id", CStr(inci))

            com1.CommandType = CommandType.Text
            Dim myReader As IDataReader
            Try
                myReader = com1.ExecuteReader()
            Catch
                ListBox1.Items.Add("Error")
                Exit Sub
            End Try

            While myReader.Read()

                nom_incidencia = myReader("descripcion")

            End While
            myReader.Close()
            myReader = Nothing
            ' DBCon2 is closed before DBCon opens, so only one connection is open during the
            ' incident lookups.
            DBCon2.Close()

            ' se conecta a la base de datos 
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()

            ' saca la ultima incidencia de U usuario que 
            Dim Com As New MySqlCommand
            Com.Connection = DBCon
            ' The query has no ORDER BY, so the loop below keeps the id and times of whichever
            ' matching row the server returns last, and that row decides whether this call opens
            ' or closes an incident.
            Com.CommandText = "SELECT * FROM incidencias where (codusuario = @codusuario) and (incidencia = @incidencia);"
            Com.Parameters.AddWithValue("@codusuario", CStr(x))
            Com.Parameters.AddWithValue("@incidencia", CStr(inci))
            Com.CommandType = CommandType.Text
            Dim myReader3 As IDataReader

            Try
                myReader3 = Com.ExecuteReader()
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub

            End Try


            While myReader3.Read()
                ' These values are reset for each row so that values from an earlier row do not
                ' carry over.
                hora_inicio = ""
                hora_final = Nothing
                id_ult_incidencia = myReader3("id")
                hora_inicio = myReader3("Hora_Inicio")
                ' Reading Hora_final as a String fails on a database null; the exception is caught
                ' and hora_final stays Nothing.
                Try
                    hora_final = myReader3("Hora_final")
                Catch

                End Try

            End While
            myReader3.Close()
            DBCon.Close()
            myReader3 = Nothing


            ' With no rows the loop never ran and hora_inicio is still Nothing, which VB's =
            ' treats as equal to "", so this branch runs.
            If hora_inicio = "" Then ' si no hay incidencias en la tabla crea entrada con inicio de incidencia
                ' se conecta a la base de datos 
                If DBCon IsNot Nothing Then
                    DBCon.Close()
                End If
                DBCon.Open()

                '''''''esto es cuando no hay incidencia'''''

                ' inserta los datos de incidencia del trabajador
                Dim Com3 As New MySqlCommand

                ' Opens a new incident and stores hora_final as an empty string, which is what the
                ' auto-close query and the branch below look for when finding an open incident.
                Com3.CommandText = "INSERT INTO incidencias(codusuario,usuario, fecha,hora_inicio,hora_final,incidencia,nombre_incidencia) values(@codusuario,@usuario,@fecha,@hora_inicio,'',@incidencia,@nombre_incidencia)"
                Com3.Parameters.AddWithValue("@codusuario", CStr(x))
                Com3.Parameters.AddWithValue("@usuario", textcompro2.Text)
                Com3.Parameters.AddWithValue("@fecha", fecha)
                Com3.Parameters.AddWithValue("@hora_inicio", CStr(hor2))
                Com3.Parameters.AddWithValue("@incidencia", CStr(inci))
                Com3.Parameters.AddWithValue("@nombre_incidencia", If(nom_incidencia, ""))
                Com3.CommandType = CommandType.Text
                Com3.Connection = DBCon

                Com3.ExecuteNonQuery()
                DBCon.Close()

                ' inciden records which transition happened, and the messages below show it.
                inciden = "Inicio"
                ' cambia el mensaje de la barra para indicar que ha  entrado ó salido con éxito
                Select Case idioma
                    Case 0 ' castellano
                        ToolStripStatusLabel1.Text = "Ultima incidencia Nº " & inci & " - " & nom_incidencia & " Estado " & inciden & " " & textcompro2.Text & " a las " & Now.ToString
                    Case 1 ' inglés
                        ToolStripStatusLabel1.Text = "Last Incidence # " & inci & " - " & nom_incidencia & " Status " & inciden & " " & textcompro2.Text & " at " & Now.ToString
                    Case 2 ' aleman
                        ToolStripStatusLabel1.Text = "Letzte Vorkommen Nr. " & inci & " - " & nom_incidencia & " Staat " & inciden & " " & textcompro2.Text & " a las " & Now.ToString
                    Case 3 ' catalan
                        ToolStripStatusLabel1.Text = "Darrera incidència N º " & inci & " - " & nom_incidencia & " Estat " & inciden & " " & textcompro2.Text & " a les " & Now.ToString
                End Select

                NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail - Incidencia"
                NotifyIcon1.BalloonTipText = "Ultima incidencia Nº " & inci & " - " & nom_incidencia & " Estado " & inciden & " " & textcompro2.Text & " a las " & Now.ToString

                NotifyIcon1.ShowBalloonTip(1000)
                Exit Sub

            ElseIf hora_final = Nothing Or hora_final = "" Then
                ' se conecta a la base de datos 
                If DBCon IsNot Nothing Then
                    DBCon.Close()
                End If
                DBCon.Open()

                ' actualiza en la tabla de incidencias el estado del usuario y el horario final
                Dim Com2 As New MySqlCommand
                ' The last incident read is still open, so its end is set to hor2 and this call
                ' closes it.
                Com2.CommandText = "update incidencias set hora_final= '" & hor2 & "' Where ID = '" & id_ult_incidencia & "'"

                Com2.CommandType = CommandType.Text
                Com2.Connection = DBCon

                Com2.ExecuteNonQuery()
                DBCon.Close()

                ' "Fin" is set only here, when an open incident has just been closed.
                inciden = "Fin"
                ' cambia el mensaje de la barra para indicar que ha  entrado ó salido con éxito
                Select Case idioma
                    Case 0 ' castellano
                        ToolStripStatusLabel1.Text = "Ultima incidencia Nº " & inci & " - " & nom_incidencia & " Estado " & inciden & " " & textcompro2.Text & " a las " & Now.ToString
                    Case 1 ' inglés
                        ToolStripStatusLabel1.Text = "Last Incidence # " & inci & " - " & nom_incidencia & " Estado " & inciden & " " & textcompro2.Text & " at " & Now.ToString
                    Case 2 ' aleman
                        ToolStripStatusLabel1.Text = "Letzte Vorkommen Nr. " & inci & " - " & nom_incidencia & " Staat " & inciden & " " & textcompro2.Text & " a las " & Now.ToString
                    Case 3 ' catalan
                        ToolStripStatusLabel1.Text = "Darrera incidència N º " & inci & " - " & nom_incidencia & " Estat " & inciden & " " & textcompro2.Text & " a les " & Now.ToString
                End Select

                NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail - Incidencia"
                NotifyIcon1.BalloonTipText = "Ultima incidencia Nº " & inci & " - " & nom_incidencia & " Estado " & inciden & " " & textcompro2.Text & " a las " & Now.ToString

                NotifyIcon1.ShowBalloonTip(1000)
            Else
                ' se conecta a la base de datos 
                If DBCon IsNot Nothing Then
                    DBCon.Close()
                End If
                DBCon.Open()

                '''''''esto es cuando ya hay incidencia'''''


                ' inserta los datos de incidencia del trabajador
                Dim Com3 As New MySqlCommand

                ' The last incident read is already closed, so a new one is opened exactly as when
                ' none existed.
                Com3.CommandText = "INSERT INTO incidencias(codusuario,usuario, fecha,hora_inicio,hora_final,incidencia,nombre_incidencia) values(@codusuario,@usuario,@fecha,@hora_inicio,'',@incidencia,@nombre_incidencia)"
                Com3.Parameters.AddWithValue("@codusuario", CStr(x))
                Com3.Parameters.AddWithValue("@usuario", textcompro2.Text)
                Com3.Parameters.AddWithValue("@fecha", fecha)
                Com3.Parameters.AddWithValue("@hora_inicio", CStr(hor2))
                Com3.Parameters.AddWithValue("@incidencia", CStr(inci))
                Com3.Parameters.AddWithValue("@nombre_incidencia", If(nom_incidencia, ""))
                Com3.CommandType = CommandType.Text
                Com3.Connection = DBCon

                Com3.ExecuteNonQuery()
                DBCon.Close()

                inciden = "Inicio"
                ' cambia el mensaje de la barra para indicar que ha  entrado ó salido con éxito
                Select Case idioma
                    Case 0 ' castellano
                        ToolStripStatusLabel1.Text = "Ultima incidencia Nº " & inci & " Estado " & inciden & " " & textcompro2.Text & " a las " & Now.ToString
                    Case 1 ' inglés
                        ToolStripStatusLabel1.Text = "Last Incidence # " & inci & " Estado " & inciden & " " & textcompro2.Text & " at " & Now.ToString
                    Case 2 ' aleman
                        ToolStripStatusLabel1.Text = "Letzte Vorkommen Nr. " & inci & " - " & nom_incidencia & " Staat " & inciden & " " & textcompro2.Text & " a las " & Now.ToString
                    Case 3 ' catalan
                        ToolStripStatusLabel1.Text = "Darrera incidència N º " & inci & " - " & nom_incidencia & " Estat " & inciden & " " & textcompro2.Text & " a les " & Now.ToString
                End Select

                NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail - Incidencia"
                NotifyIcon1.BalloonTipText = "Ultima incidencia Nº " & inci & " - " & nom_incidencia & " Estado " & inciden & " " & textcompro2.Text & " a las " & Now.ToString

                NotifyIcon1.ShowBalloonTip(1000)
            End If

        End If

    End Sub

End Class
