Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft
Imports System.IO
Imports System.Net.Mail
Imports System.Management.ManagementObject

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a report of worked hours and pay per employee for a date range, starts a fingerprint
    ''' reader, and records errors locally or in a remote database. creartablatempfichajestotales
    ''' drops and recreates temporal_total through DBCon, walks the users listed on fichtotal, and
    ''' reads each user's punches over DBCon while the user reader stays open on DBCon3. It sums the
    ''' entry-to-exit spans and writes one summary row per user, then showgridtotal binds that table
    ''' to fichtotal's grid. gestion_de_error first looks up the licence's user id over dbCon_ext
    ''' and then inserts the error, so that enviar_error can read id_usuario_licencia. Each method
    ''' closes a connection before opening it, so a connection left open elsewhere does no harm.
    ''' </summary>
    Friend WithEvents aviso As System.Windows.Forms.Label
    Friend WithEvents server As System.Windows.Forms.TextBox
    Friend WithEvents password As System.Windows.Forms.TextBox

    ''' <summary>
    ''' creartablatempfichajestotales reads these fields after each sTiempo call to advance the
    ''' running total, and zeroes them when that call throws.
    ''' </summary>
    Public horas_tiempo, minutos_tiempo, segundos_tiempo As Integer

    Public Sub creartablatempfichajestotales()
        Dim dato_buscando, codusuario_list, nombre_buscando As String
        Dim contador As Integer
        Dim indice_lista As Integer
        Dim estado As String
        Dim fecha_hoy As String = Format(Now.Date, "yyyy/MM/dd")

        Dim consultaSQL As String
        Dim miComando, miComando2 As MySqlCommand
        Dim datos, datos_fichajes As IDataReader
        Dim sigletra As String
        Dim nombre_buscando_recortar_control As Integer
        Dim nombre_buscando_recortar_control2 As Integer
        Dim consultaSQL2_1 As String
        Dim hora_sig, minuto_sig, segundo_sig, hora_sig2 As String
        Dim dias As Integer
        Dim miComando2_3 As MySqlCommand
        Dim fichajes_entrada_hora, fichajes_salida_hora, fichajes_salida_fecha_hora, tiempo, fichajes_entrada_hora_sumar_tiempo, fichajes_entrada_tiempo_mas_salida As Date

        ' DBCon must already be constructed. Open throws on a connection that is already open, so
        ' closing first lets Open succeed either way.
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()

        Dim nombretablafichajes As String = "temporal_total"

        ' The drop fails when the table does not exist yet, and that error is ignored. Each run
        ' therefore discards the previous report.
        Try
            Dim miComando_borrar_temporal As New MySqlCommand
            miComando_borrar_temporal.CommandText = "drop table " & nombretablafichajes
            miComando_borrar_temporal.CommandType = CommandType.Text
            miComando_borrar_temporal.Connection = DBCon
            miComando_borrar_temporal.ExecuteNonQuery()
        Catch
        End Try

        ' The table is created in the schema named by bd, so bd must be set before this runs. The
        ' auto-increment id keeps rows in insertion order.
        consultaSQL = "CREATE TABLE `" & bd & "`.`" & nombretablafichajes & "` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"

        miComando = New MySqlCommand

        miComando.CommandText = consultaSQL
        miComando.CommandType = CommandType.Text
        miComando.Connection = DBCon
        miComando.ExecuteNonQuery()

        ' Six varchar(40) columns are added one ALTER at a time. All values, including hours and
        ' amount, are stored as text.
        consultaSQL = "ALTER TABLE `" & bd & "`.`" & nombretablafichajes & "` ADD COLUMN `Codusuario` varchar(40) NULL DEFAULT NULL;"

        miComando = New MySqlCommand

        miComando.CommandText = consultaSQL
        miComando.CommandType = CommandType.Text
        miComando.Connection = DBCon
        miComando.ExecuteNonQuery()


        consultaSQL = "ALTER TABLE `" & bd & "`.`" & nombretablafichajes & "` ADD COLUMN `Usuario` varchar(40) NULL DEFAULT NULL;"

        miComando = New MySqlCommand

        miComando.CommandText = consultaSQL
        miComando.CommandType = CommandType.Text
        miComando.Connection = DBCon
        miComando.ExecuteNonQuery()


        consultaSQL = "ALTER TABLE `" & bd & "`.`" & nombretablafichajes & "` ADD COLUMN `Fecha_Inicio` varchar(40) NULL DEFAULT NULL;"

        miComando = New MySqlCommand

        miComando.CommandText = consultaSQL
        miComando.CommandType = CommandType.Text
        miComando.Connection = DBCon
        miComando.ExecuteNonQuery()

        consultaSQL = "ALTER TABLE `" & bd & "`.`" & nombretablafichajes & "` ADD COLUMN `Fecha_Fin` varchar(40) NULL DEFAULT NULL;"

        miComando = New MySqlCommand

        miComando.CommandText = consultaSQL
        miComando.CommandType = CommandType.Text
        miComando.Connection = DBCon
        miComando.ExecuteNonQuery()

        consultaSQL = "ALTER TABLE `" & bd & "`.`" & nombretablafichajes & "` ADD COLUMN `Horas_Trabajadas` varchar(40) NULL DEFAULT NULL;"

        miComando = New MySqlCommand

        miComando.CommandText = consultaSQL
        miComando.CommandType = CommandType.Text
        miComando.Connection = DBCon
        miComando.ExecuteNonQuery()

        consultaSQL = "ALTER TABLE `" & bd & "`.`" & nombretablafichajes & "` ADD COLUMN `Importe_Horas` varchar(40) NULL DEFAULT NULL;"

        miComando = New MySqlCommand

        miComando.CommandText = consultaSQL
        miComando.CommandType = CommandType.Text
        miComando.Connection = DBCon
        miComando.ExecuteNonQuery()

        DBCon.Close()

        ' Index 0 of usuarioslistados is skipped. Processing starts at the second item.
        For indice_lista = 1 To fichtotal.usuarioslistados.Items.Count - 1

            ' The user code is the text before the first space, so "12 Juan" gives "12". If an
            ' item has no space, codusuario_list keeps its previous value.
            For nombre_buscando_recortar_control = 1 To Len(fichtotal.usuarioslistados.Items(indice_lista).ToString)

                sigletra = Microsoft.VisualBasic.Mid(fichtotal.usuarioslistados.Items(indice_lista).ToString, nombre_buscando_recortar_control, 1)
                If sigletra = " " Then
                    nombre_buscando_recortar_control2 = nombre_buscando_recortar_control - 1
                    codusuario_list = Microsoft.VisualBasic.Mid(fichtotal.usuarioslistados.Items(indice_lista).ToString, 1, nombre_buscando_recortar_control2)
                    Exit For

                End If
            Next

            If DBCon3 IsNot Nothing Then DBCon3.Close()

            DBCon3.Open()

            ' This reader lives on DBCon3 so that DBCon stays free. A MySQL connection allows only
            ' one open reader, and the punch query below runs while this one is still reading.
            miComando = New MySqlCommand
            miComando.Connection = DBCon3

            miComando.CommandText = "SELECT * FROM USUARIOS where id  =@id;"
            miComando.Parameters.AddWithValue("@id", codusuario_list)
            miComando.CommandType = CommandType.Text

            Try
                datos = miComando.ExecuteReader
            Catch
                ' A failed query logs "Error" and leaves the whole method. The table keeps the
                ' rows written so far, and showgridtotal is not called.
                ListBox1.Items.Add("Error")
                Exit Sub
            End Try

            While datos.Read
                ' The Date values are reset for each user. "00:00:00" converts to 0001-01-01 at
                ' midnight, which is the zero point for the accumulated total.
                tiempo = "00:00:00"
                fichajes_entrada_hora_sumar_tiempo = "00:00:00"
                fichajes_entrada_tiempo_mas_salida = "00:00:00"
                fichajes_salida_hora = "00:00:00"
                fichajes_entrada_hora = "00:00:00"

                contador = contador + 1
                dato_buscando = datos("id")
                nombre_buscando = datos("nombre")

                If DBCon IsNot Nothing Then DBCon.Close()

                DBCon.Open()

                miComando2 = New MySqlCommand
                miComando2.Connection = DBCon

                ' BETWEEN is inclusive on both dates, which are the raw texts of the two date
                ' controls. Ordering by date and then time lets each exit pair with the entry just
                ' before it.
                consultaSQL2_1 = "SELECT * FROM fichajes where (codusuario = @codusuario) and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, TIME(Hora) ASC"
                miComando2.CommandText = consultaSQL2_1
                miComando2.Parameters.AddWithValue("@codusuario", dato_buscando)
                miComando2.Parameters.AddWithValue("@fecha1", fichtotal.fechalistadosemp1.Text)
                miComando2.Parameters.AddWithValue("@fecha2", fichtotal.fechalistadosemp2.Text)
                miComando2.CommandType = CommandType.Text
                Try
                    datos_fichajes = miComando2.ExecuteReader
                Catch
                    ListBox1.Items.Add("Error")
                    Exit Sub
                End Try
                While datos_fichajes.Read
                    ' Any ES value other than "Entrada" is treated as an exit. Two exits in a row
                    ' both pair with the same last entry, because the full entry timestamp is
                    ' never cleared.
                    estado = datos_fichajes("ES")

                    If estado = "Entrada" Then
                        Try
                            ' The time of day goes into one variable and the full date plus time
                            ' into another. The fallback path below uses the time-of-day values.
                            fichajes_entrada_hora_sumar_tiempo = datos_fichajes("hora")
                            fichajes_entrada_hora = datos_fichajes("fecha") & " " & datos_fichajes("hora")
                        Catch ex As Exception
                            Me.gestion_de_error(ex.ToString)
                            MsgBox("Error " & ex.ToString)
                        End Try

                    Else
                        'NOVA SALIDA!

                        Try
                            fichajes_salida_hora = datos_fichajes("hora")
                            fichajes_salida_fecha_hora = datos_fichajes("fecha") & " " & datos_fichajes("hora")
                        Catch ex As Exception
                            Me.gestion_de_error(ex.ToString)
                            MsgBox("Error " & ex.ToString)
                        End Try

                        Try

                            ' If sTiempo throws, the duration fields are zeroed and sTiempo is
                            ' called again. tiempo then becomes its previous value plus 24 hours,
                            ' minus the sTiempo result for exit time and entry time in reversed
                            ' order.
                            tiempo = sTiempo(fichajes_entrada_hora, fichajes_salida_fecha_hora)
                        Catch
                            Me.horas_tiempo = 0
                            Me.minutos_tiempo = 0
                            Me.segundos_tiempo = 0

                            sTiempo(fichajes_entrada_hora, fichajes_salida_fecha_hora)
                            Dim dia As Date

                            Try

                                dia = sTiempo(fichajes_salida_hora, fichajes_entrada_hora_sumar_tiempo)

                                tiempo = tiempo.AddHours(24)
                                tiempo = tiempo.AddHours(-dia.Hour)
                                tiempo = tiempo.AddMinutes(-dia.Minute)
                                tiempo = tiempo.AddSeconds(-dia.Second)


                            Catch exx As Exception
                                Me.gestion_de_error(exx.ToString)
                                MsgBox("Error " & exx.ToString)
                            End Try

                        End Try

                        Try

                            ' The running total grows by the values in horas_tiempo,
                            ' minutos_tiempo and segundos_tiempo, not by tiempo. A failure here is
                            ' ignored and the total is left unchanged.
                            fichajes_entrada_tiempo_mas_salida = fichajes_entrada_tiempo_mas_salida.AddHours(Me.horas_tiempo)
                            fichajes_entrada_tiempo_mas_salida = fichajes_entrada_tiempo_mas_salida.AddMinutes(Me.minutos_tiempo)
                            fichajes_entrada_tiempo_mas_salida = fichajes_entrada_tiempo_mas_salida.AddSeconds(Me.segundos_tiempo)

                        Catch ex As Exception
                        End Try
                        ' Only the time-of-day values are reset after each exit. The full entry
                        ' timestamp is kept for the next pair.
                        fichajes_entrada_hora_sumar_tiempo = "00:00:00"
                        fichajes_salida_hora = "00:00:00"

                    End If

                End While

                ' The punch reader must be closed before DBCon is closed and reopened for the
                ' insert.
                datos_fichajes.Close()
                datos_fichajes = Nothing

                DBCon.Close()

                hora_sig2 = "0"

                ' The total sits in year 1, which is not a leap year, so February counts 28 days.
                ' Days past January 1 convert the total to hours. The Year is not read, so this
                ' holds only while the total stays below 365 days.
                dias = fichajes_entrada_tiempo_mas_salida.Day

                Select Case fichajes_entrada_tiempo_mas_salida.Month

                    Case 1

                    Case 2
                        dias = dias + 31

                    Case 3
                        dias = dias + 31 + 28

                    Case 4
                        dias = dias + 31 + 28 + 31

                    Case 5
                        dias = dias + 31 + 28 + 31 + 30

                    Case 6
                        dias = dias + 31 + 28 + 31 + 30 + 31

                    Case 7
                        dias = dias + 31 + 28 + 31 + 30 + 31 + 30

                    Case 8
                        dias = dias + 31 + 28 + 31 + 30 + 31 + 30 + 31

                    Case 9
                        dias = dias + 31 + 28 + 31 + 30 + 31 + 30 + 31 + 31

                    Case 10
                        dias = dias + 31 + 28 + 31 + 30 + 31 + 30 + 31 + 31 + 30

                    Case 11
                        dias = dias + 31 + 28 + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31

                    Case 12
                        dias = dias + 31 + 28 + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31 + 30

                End Select

                ' Example: 30h15m accumulates to 0001-01-02 06:15:00. That gives dias=2, so
                ' hora_sig = 24*(2-1) + 6 = 30.
                hora_sig = 24 * (dias - 1)
                hora_sig = Int(hora_sig) + fichajes_entrada_tiempo_mas_salida.Hour
                ' Only single digits are padded. Totals of 100 hours or more keep three digits, as
                ' in "130:05:09".
                If Len(hora_sig) = 1 Then
                    hora_sig = "0" & hora_sig
                End If

                minuto_sig = fichajes_entrada_tiempo_mas_salida.Minute
                If Len(minuto_sig) = 1 Then
                    minuto_sig = "0" & minuto_sig
                End If

                segundo_sig = fichajes_entrada_tiempo_mas_salida.Second
                If Len(segundo_sig) = 1 Then
                    segundo_sig = "0" & segundo_sig
                End If

                hora_sig2 = hora_sig & ":" & minuto_sig & ":" & segundo_sig

                'finalmente calculamos el importe de las horas:
                Dim horas_import As String

                ' The pay rate is the text of configuracion.phn, multiplied by whole hours plus
                ' minutes/60, and seconds are ignored. With a rate of 10 and 30h15m: 10*30 +
                ' 10*0.25 = 302.5.
                horas_import = Math.Round(((configuracion.phn.Text * Int(hora_sig)) + (configuracion.phn.Text * (Int(minuto_sig) / 60))), 2)

                ' A CONTINUACION SE INTRODUZCA EN LA BASE DE DATOS

                If DBCon IsNot Nothing Then DBCon.Close()

                DBCon.Open()

                miComando2_3 = New MySqlCommand

                ' One row is written per user record found, carrying the report's date range and
                ' the formatted hours and amount.
                miComando2_3.CommandText = "INSERT INTO " & nombretablafichajes & " (codusuario,usuario,fecha_inicio,fecha_fin, horas_trabajadas, importe_horas) values(@codusuario,@usuario,@fecha_inicio,@fecha_fin, @horas_trabajadas,@importe_horas)"
                miComando2_3.Parameters.AddWithValue("@codusuario", dato_buscando)
                miComando2_3.Parameters.AddWithValue("@usuario", nombre_buscando)
                miComando2_3.Parameters.AddWithValue("@fecha_inicio", fichtotal.fechalistadosemp1.Text)
                miComando2_3.Parameters.AddWithValue("@fecha_fin", fichtotal.fechalistadosemp2.Text)
                miComando2_3.Parameters.AddWithValue("@horas_trabajadas", hora_sig2)
                miComando2_3.Parameters.AddWithValue("@importe_horas", horas_import)
                miComando2_3.CommandType = CommandType.Text
                miComando2_3.Connection = DBCon
                miComando2_3.ExecuteNonQuery()

                DBCon.Close()

            End While
            ' The user reader is released by closing DBCon3, which is reopened for the next list
            ' item.
            datos = Nothing
            DBCon3.Close()
        Next

        ' The grid is refreshed only when every list item finished without the early Exit Sub.
        showgridtotal()

    End Sub
    ''' <summary>
    ''' Binds the current contents of temporal_total to DataGrid4 through a DataSet.
    ''' </summary>
    Private Sub showgridtotal()

        Dim objconsulta As New MySqlCommand
        Dim ds As DataSet
        Dim da As MySqlDataAdapter

        If DBCon IsNot Nothing Then DBCon.Close()

        DBCon.Open()

        objconsulta.Connection = DBCon
        objconsulta.CommandText = "SELECT * FROM temporal_total"
        objconsulta.CommandType = CommandType.Text

        objconsulta.Connection = DBCon
        da = New MySqlDataAdapter(objconsulta)

        ds = New DataSet

        Try

            da.Fill(ds) 'Obtiene los datos del DataAdapter
            fichtotal.DataGrid4.DataSource = ds.Tables(0).DefaultView
        Catch
            ' On failure DBCon is left open. Later callers close it before opening, so they still
            ' work.
            ListBox1.Items.Add("Error")
            Exit Sub
        End Try

        DBCon.Close()

    End Sub

#Region "NBio"

    ''' <summary>
    ''' These COM objects are created by iniciar_bar. The device object is opened there and reused
    ''' for capture.
    ''' </summary>
    Private objNBioBSP As NBioBSPCOMLib.NBioBSP
    Private objDevice As NBioBSPCOMLib.IDevice
    Private objExtraction As NBioBSPCOMLib.IExtraction
    Private objMatching As NBioBSPCOMLib.IMatching
    Private objFPData As NBioBSPCOMLib.IFPData

    ''' <summary>
    ''' Gets the device, extraction, matching and data interfaces from one library instance and
    ''' enumerates the devices. It then reopens the device in auto mode and reports the result.
    ''' </summary>
    Public Sub iniciar_bar()
        objNBioBSP = New NBioBSPCOMLib.NBioBSP
        objDevice = objNBioBSP.Device
        objExtraction = objNBioBSP.Extraction
        objMatching = objNBioBSP.Matching
        objFPData = objNBioBSP.FPData
        objDevice.Enumerate()

        For i As Integer = 0 To objDevice.EnumCount - 1
        Next
        ' Any device already opened by this instance is closed first, so reopening does not fail
        ' on a busy handle.
        objDevice.Close(objDevice.OpenedDeviceID)
        objDevice.Open(4) 'Open for BSPDevice.DEVICE_AUTO
        Try


            ' The outcome is read from ErrorCode after Open, where zero means success. An
            ' exception in this block is swallowed without a message.
            If (objDevice.ErrorCode = 0) Then

                ' idioma 0–3 selects Spanish, English, German or Catalan. Any other value adds no
                ' message.
                Select Case idioma

                    Case 0

                        ListBox1.Items.Add("Se inicio correctamente el Lector de Huellas Hamster II !")
                    Case 1
                        ListBox1.Items.Add(" Hamster II Init OK!")

                    Case 2
                        ListBox1.Items.Add("Dieser Start richtig Hamster Fingerprint Reader II!")

                    Case 3
                        ListBox1.Items.Add("Es inici correctament el Lector de Empremtes Hamster II!")

                End Select

                ' Button3_Click_1 runs only after a successful open.
                Call Button3_Click_1()
            Else
                Select Case idioma

                    Case 0

                        ListBox1.Items.Add("Fallo, no encontrado el Lector de Huellas Hamster II !")
                    Case 1
                        ListBox1.Items.Add(" Hamster II Init Fail, not found!")

                    Case 2
                        ListBox1.Items.Add("Fehler gefunden Hamster Fingerprint Reader II!")

                    Case 3
                        ListBox1.Items.Add("Decisió, no trobat el Lector de Empremtes Hamster II!")


                End Select
            End If
        Catch
        End Try



    End Sub


#End Region
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the form always runs salir.
        salir()

    End Sub
#Region "CONEXION EXTERNA"
    ''' <summary>
    ''' Replaces dbCon_ext with a new connection to the remote server and tries to open it. A failed
    ''' open is silently ignored, so later commands on it fail inside their own Try blocks.
    ''' </summary>
    Private Sub Conexion_externa()
        ' Setting noenviarnada to "1" turns off all remote contact, and dbCon_ext keeps its
        ' previous value.
        If My.Settings.noenviarnada = "1" Then

        Else

            Dim strConexSQL As String

            'Paso la cadena de conexión a variable.
            strConexSQL = "server=www.velnenix.example;uid=velnenix_inter;password=YOUR_PASSWORD;database=velnenix_interna"

            'Creo la conexión.
            dbCon_ext = New MySqlConnection(strConexSQL)
            Try
                'Abrir conexión.
                dbCon_ext.Close()
                dbCon_ext.Open()

            Catch ex As Exception
                'Ocurrió un error al intentar abrir la conexión.

            End Try

        End If

    End Sub

    Private Sub descargar_Adaptador()
        ' The download is attempted only when the archive is not already on disk.
        Dim path_descarga As String = ""
        path_descarga = "c:\infoDCPR2\AdaptadorW7.rar"
        If File.Exists("c:\infoDCPR2\AdaptadorW7.rar") Then

        Else
            Try
                ' Descargar_Archivo reports success as a Boolean. Only on success is the user
                ' told, and the archive opened with the program Windows associates with it.
                If Descargar_Archivo("https://www.velnenix.example/files/AdaptadorW7.rar", path_descarga) Then
                    Try
                        MsgBox("Se descargo el Adaptador, descomprimalo y ejecutelo por favor")
                        Process.Start("c:\infoDCPR2\AdaptadorW7.rar")

                    Catch
                    End Try
                End If
            Catch
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Set by sacar_id_usuario_licencia and read by enviar_error. If no licence row is found, it
    ''' keeps its previous value.
    ''' </summary>
    Dim id_usuario_licencia As String

#Region "ERROR"

    ''' <summary>
    ''' Called from the Catch blocks of creartablatempfichajestotales, so each failed punch
    ''' conversion there also sends a remote report.
    ''' </summary>
    Public Sub gestion_de_error(ByVal desc_error As String)
        If My.Settings.noenviarnada = "1" Then
        Else
            ' The lookup must come first, because enviar_error sends id_usuario_licencia as it
            ' stands.
            sacar_id_usuario_licencia()
            enviar_error("VELTEVIK Retail 2 - " & desc_error)
        End If


    End Sub
    Public Sub sacar_id_usuario_licencia()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Conexion_externa()
        Dim myComando As MySqlCommand

        Dim myLector As IDataReader
        Try
            myComando = New MySqlCommand
            myComando.Connection = dbCon_ext
            ' The licence row is selected by the ID_licencia setting. If several rows match, the
            ' last one read supplies id_usuario.
            myComando.CommandText = "SELECT * FROM `n_licenciabdc946111b3` WHERE id = @id;"
            myComando.Parameters.AddWithValue("@id", My.Settings.ID_licencia)
            myComando.CommandType = CommandType.Text
            myLector = myComando.ExecuteReader

            While myLector.Read
                Me.id_usuario_licencia = myLector("id_usuario")

            End While
            myLector.Close()
            myLector = Nothing
        Catch
        End Try
        ' Runs outside the Try block, so dbCon_ext is closed whether the lookup succeeded or not.
        dbCon_ext.Close()
    End Sub

    Public Sub enviar_error(ByVal desc_error As String)
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Conexion_externa()

        Dim myComando4 As MySqlCommand
        Dim hora, fecha_hoy As String

        ' The parts are not zero-padded, so 9:05:03 becomes "9:5:3" in the stored timestamp.
        hora = Now.Hour.ToString & ":" & Now.Minute.ToString & ":" & Now.Second.ToString

        fecha_hoy = Format(Now.Date, "yyyy/MM/dd") & " " & hora

        myComando4 = New MySqlCommand
        myComando4.Connection = dbCon_ext
        ' New incidents are stored with estado '0'. The licence id comes from settings and the
        ' user id from the earlier lookup.
        myComando4.CommandText = "INSERT INTO incidencias_licenciabdc946111b3 (id_licencia,id_usuario,descripcion_error,fecha,estado) values(@id_licencia,@id_usuario,@descripcion_error,@fecha,'0')"
        myComando4.Parameters.AddWithValue("@id_licencia", My.Settings.ID_licencia)
        myComando4.Parameters.AddWithValue("@id_usuario", id_usuario_licencia)
        myComando4.Parameters.AddWithValue("@descripcion_error", desc_error)
        myComando4.Parameters.AddWithValue("@fecha", fecha_hoy)
        myComando4.CommandType = CommandType.Text

        Try
            myComando4.ExecuteNonQuery()
            ' Green text and the message on aviso show that the insert succeeded. The Catch below
            ' shows red text when it failed.
            aviso.ForeColor = Color.Green

            Select Case idioma

                Case 0

                    aviso.Text = "Fue enviado un informe sobre el error a Velnenix, puede consultar su estado entrando en el 'Area Privada' de www.velnenix.example."
                Case 1

                    aviso.Text = "was sent a bug report to Velnenix, you can check its status by entering the 'private area' of www.velnenix.example."
                Case 2

                    aviso.Text = "war ein Fehlerbericht an Velnenix gesendet, können Sie seinen Status, indem Sie den 'privaten Bereich' des www.velnenix.example überprüfen."
                Case 3

                    aviso.Text = "Va ser enviat un informe sobre l'error a Velnenix, pot consultar el seu estat entrant al 'Àrea Privada' de www.velnenix.example."


            End Select

            aviso.Visible = True

        Catch ex As Exception
            aviso.ForeColor = Color.Red

            Select Case idioma

                Case 0

                    aviso.Text = "No pudo ser enviado un informe sobre el error a Velnenix, puede deberse a que no tiene conexion libre a internet."
                Case 1

                    aviso.Text = "Could not be sent a bug report to Velnenix, may be because they do not have free internet connection."
                Case 2

                    aviso.Text = "Konnte nicht einen Fehlerbericht an Velnenix geschickt werden, kann sein, weil sie keinen freien Internet-Verbindung."
                Case 3

                    aviso.Text = "No va poder ser enviat un informe sobre l'error a Velnenix, pot ser degut a que no té connexió lliure a internet."


            End Select

            aviso.Visible = True
        End Try
        dbCon_ext.Close()
    End Sub

    ''' <summary>
    ''' Records a fingerprint identification error in the local fichajes_erroneos table. It stores a
    ''' zero-padded time, and insert failures are ignored.
    ''' </summary>
    Public Sub enviar_identificacion_huella_error(ByVal desc_error As String)

        Dim hora, fecha_hoy, hora_completa As String
        Dim myComando4 As MySqlCommand
        If DBCon IsNot Nothing Then DBCon.Close()

        DBCon.Open()

        hora = Now.Hour.ToString
        ' Each time part is padded to two digits, so 9:05:03 is stored as "09:05:03".
        If Len(hora) = 1 Then
            hora = "0" & hora
        End If

        Dim minutos As String = Now.Minute.ToString
        If Len(minutos) = 1 Then
            minutos = "0" & minutos
        End If


        Dim segundos As String = Now.Second.ToString
        If Len(segundos) = 1 Then
            segundos = "0" & segundos
        End If

        hora_completa = hora & ":" & minutos & ":" & segundos

        fecha_hoy = Format(Now.Date, "yyyy/MM/dd")

        myComando4 = New MySqlCommand
        myComando4.Connection = DBCon
        myComando4.CommandText = "INSERT INTO fichajes_erroneos (fecha,hora,mensaje) values(@fecha,@hora,@mensaje)"
        myComando4.Parameters.AddWithValue("@fecha", fecha_hoy)
        myComando4.Parameters.AddWithValue("@hora", hora_completa)
        myComando4.Parameters.AddWithValue("@mensaje", desc_error)
        myComando4.CommandType = CommandType.Text
        Try

            myComando4.ExecuteNonQuery()
        Catch
        End Try

        DBCon.Close()

    End Sub
#End Region

    ''' <summary>
    ''' The second local connection, which holds the user reader while DBCon runs the per-user
    ''' queries.
    ''' </summary>
    Public DBCon3 As MySqlConnection

    ''' <summary>
    ''' The schema name placed into the CREATE and ALTER statements of the report table.
    ''' </summary>
    Friend bd As String
#End Region
End Class
