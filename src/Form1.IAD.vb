' Talks to a remote MySQL database through the shared dbCon_ext connection to check licences,
' register this installation, fetch remote instructions, and update status labels and settings on
' the form. Each database method closes and reopens dbCon_ext itself, so the methods can run one
' after another, but a reader has to be closed before another of them is called.
' IAD_recibe_intrucciones reads the command, message and assistance end date for the stored ID_IAE
' and reports any new command back. It then hands control to IAD_Actua, which sets the assistance
' indicators and acts on the command. existo_en_IAD and insertar_ID_en_IAD look up or create this
' installation's row and save its id, with xx_sal limiting how often they repeat.
Imports System
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.IO.File


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ver As System.Windows.Forms.Label
    Friend WithEvents iad As System.Windows.Forms.Label
    Friend WithEvents msgIAD As System.Windows.Forms.Label
    Friend WithEvents la_ID_IAD As System.Windows.Forms.Label

    Friend WithEvents asis_cuidado As System.Windows.Forms.PictureBox
    Friend WithEvents asis_no As System.Windows.Forms.PictureBox
    Friend WithEvents asis_si As System.Windows.Forms.PictureBox
    Friend WithEvents asis_nose As System.Windows.Forms.PictureBox
    Friend WithEvents comen_asis As System.Windows.Forms.Label
    Friend WithEvents f_hasta_Asis As System.Windows.Forms.Label
    Friend WithEvents est_Asis As System.Windows.Forms.Label

    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents ultima_version_Autorizada As System.Windows.Forms.Label
    Friend WithEvents P_Act As System.Windows.Forms.Panel

    ''' <summary>
    ''' Text delivered with the remote command; it is shown in msgIAD only when the command is "1".
    ''' </summary>
    Dim mensaje_IAD As String
    ''' <summary>
    ''' Counts passes through existo_en_IAD. Nothing shown here resets it, so the count runs for the
    ''' life of the form.
    ''' </summary>
    Dim xx_sal As Integer
    Dim n As Integer
    ''' <summary>
    ''' Version string of this program. It is compared with the server's version, sent in connection
    ''' and registration reports, and stored as the authorized version.
    ''' </summary>
    Dim versiondcpr As String

#Region "ANULADA"

    ''' <summary>
    ''' Writes this machine's MAC and the given in-use flag to the licence row whose id is in ID_L,
    ''' then enables Timer6.
    ''' </summary>
    Private Sub enviar_mac_uso(ByVal uso As String)
        Dim comand As New MySql.Data.MySqlClient.MySqlCommand
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        dbCon_ext.Open()

        comand.Connection = dbCon_ext
        comand.CommandText = "update n_licenciabdc946111b3 set MAC=@mac, en_uso =@uso Where id = @id"
        comand.Parameters.AddWithValue("@mac", configuracion.mac.Text)
        comand.Parameters.AddWithValue("@uso", uso)
        comand.Parameters.AddWithValue("@id", ID_L.Text)
        comand.CommandType = CommandType.Text
        comand.ExecuteNonQuery()
        dbCon_ext.Close()

        Timer6.Enabled = True

    End Sub


    ''' <summary>
    ''' Returns True when at least one mac_anulada row matches this machine's MAC. If the connection
    ''' or the query fails, the function exits early and returns the Boolean default, False.
    ''' </summary>
    Public Function existo_en_MAC_ANU() As Boolean
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Function
        End Try
        Dim exi As Boolean = False
        Dim comand As New MySql.Data.MySqlClient.MySqlCommand
        comand.Connection = dbCon_ext
        comand.CommandText = "select * from mac_anulada where (mac = @mac) "
        comand.Parameters.AddWithValue("@mac", configuracion.mac.Text)
        comand.CommandType = CommandType.Text
        Dim reader As IDataReader
        Try
            reader = comand.ExecuteReader
        Catch
            Exit Function
        End Try


        While reader.Read()
            exi = True

        End While

        reader.Close()
        reader = Nothing
        dbCon_ext.Close()
        existo_en_MAC_ANU = exi
    End Function

#End Region

#Region "IAD"


    ''' <summary>
    ''' Reads the row with id 1 of versiones_software. If several rows came back, the last one read
    ''' would win. The row's fields are copied into the Actualizacion form only when a newer version
    ''' is found.
    ''' </summary>
    Public Sub revisar_Actualizacion()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim Version As String = ""
        Dim mejoras As String = ""
        Dim software As String = ""
        Dim F As Date
        Dim comm As New MySql.Data.MySqlClient.MySqlCommand
        comm.Connection = Me.dbCon_ext
        comm.CommandText = "select * from versiones_software where id = '1';"
        comm.CommandType = CommandType.Text
        Dim readeraa As IDataReader
        Try
            readeraa = comm.ExecuteReader
        Catch
            Exit Sub
        End Try


        While readeraa.Read()

            Try
                software = readeraa("software")
                Version = readeraa("version")
                mejoras = readeraa("mejoras")
                F = readeraa("fecha")
            Catch ex As Exception
                Exit Sub
            End Try

        End While
        readeraa.Close()

        ' Dots are stripped and the digits before any letter read as a whole number, so "2.01" and
        ' "2.01J" become 201, "2.10" becomes 210 and an empty version 0. verApp_nueva holds this
        ' program's version from versiondcpr and verApp holds the server's. The update panel shows
        ' only when the local number is lower.
        Dim verApp_nueva As Integer = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Replace(versiondcpr, ".", ""))
        Dim verApp As Integer = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Replace(Version, ".", ""))
        If verApp_nueva < verApp Then
            P_Act.Visible = True
            Actualizacion.soft.Text = software
            Actualizacion.ver.Text = Version
            Actualizacion.mej.Text = mejoras
            Actualizacion.fech.Text = F
        Else
            P_Act.Visible = False
        End If
        readeraa = Nothing
        dbCon_ext.Close()
    End Sub

    ''' <summary>
    ''' Fetches the command, message and assistance end date for this installation's ID_IAE.
    ''' IAD_Actua runs even when the query fails, so the form still reflects the state already held.
    ''' </summary>
    Public Sub IAD_recibe_intrucciones()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim comm As New MySql.Data.MySqlClient.MySqlCommand
        comm.Connection = dbCon_ext
        comm.CommandText = "select * from iadbdc946111b3 where id = @id;"
        comm.Parameters.AddWithValue("@id", My.Settings.ID_IAE)
        comm.CommandType = CommandType.Text
        Dim mc_reader As IDataReader
        Try
            mc_reader = comm.ExecuteReader()
        Catch
            Try
                IAD_Actua()
            Catch

            End Try

            Exit Sub
        End Try

        While mc_reader.Read()

            Try

                comando_IAD = mc_reader("comando")
                mensaje_IAD = mc_reader("mensaje")


                ' The end date is read in its own Try, so a missing or unconvertible date is
                ' logged to ListBox1 without discarding the command and message read just before
                ' it.
                Try

                    ' The end date goes to three places: the field IAD_Actua tests, the visible
                    ' label, and the saved setting used as a fallback when the field holds the
                    ' sentinel date.
                    fecha_fin_Asis = mc_reader("Fecha_hasta_asistencia")
                    f_hasta_Asis.Text = mc_reader("Fecha_hasta_asistencia")
                    My.Settings.fecha_hasta_Asistencia = fecha_fin_Asis
                Catch ex As Exception
                    ListBox1.Items.Add("Error IAD_recibe: " & ex.ToString)
                    If f_hasta_Asis.Text = "Sin determinar" Then f_hasta_Asis.Text = "Sin determinar"
                End Try

            Catch ex As Exception
                Try
                    IAD_Actua()
                Catch

                End Try
                Exit Sub
            End Try

        End While
        ' The reader is closed before IAD_informa_comando_recibido runs, because that method
        ' closes and reopens the same dbCon_ext.
        mc_reader.Close()

        ' A command equal to the last one handled is not reported again. Any other command is
        ' written back to the server as received before IAD_Actua processes it.
        If My.Settings.ULT_COM_IAD = comando_IAD Then

        Else
            iad.Text = "I.A.D.: Ejecutando Instrucciones ..."
            IAD_informa_comando_recibido()

        End If

        IAD_Actua()
        mc_reader = Nothing
        dbCon_ext.Close()

    End Sub

    ''' <summary>
    ''' Records versiondcpr as the latest authorized version, both in the server row for ID_IAE and
    ''' in local settings. The label is shown from the saved setting. IAD_Actua calls this only
    ''' while assistance is active.
    ''' </summary>
    Public Sub IAD_informa_ultima_version_permitida()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch

            Exit Sub
        End Try


        Dim hoy As String
        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand

        cmd3.Connection = Me.dbCon_ext

        hoy = Format(Now.Date, "yyyy/MM/dd")

        cmd3.CommandText = "update iadbdc946111b3 set ult_version_autorizada = @version where id = @id;"
        cmd3.Parameters.AddWithValue("@version", versiondcpr)
        cmd3.Parameters.AddWithValue("@id", My.Settings.ID_IAE)
        cmd3.CommandType = CommandType.Text
        cmd3.ExecuteNonQuery()
        My.Settings.ult_version_autorizada = versiondcpr
        ultima_version_Autorizada.Text = My.Settings.ult_version_autorizada
        My.Settings.Save()
        dbCon_ext.Close()
    End Sub

    ''' <summary>
    ''' An empty version is replaced with "2.01J", the same default IAD_Actua shows, and the Select
    ''' is evaluated again through the requi label.
    ''' </summary>
    Sub Limita_por_version(ByVal ult_version_Autorizada As String)

requi:
        Select Case ult_version_Autorizada
            Case ""
                ult_version_Autorizada = "2.01J"
                GoTo requi
            Case "2.01K"


        End Select

    End Sub


    ''' <summary>
    ''' Looks up a licence row matching all four values. For each row read, it copies id_usuario
    ''' into id_usuario_licencia and saves the row id to ID_licencia and ID_L, so with several
    ''' matches the last one wins.
    ''' </summary>
    Public Function EXISTE_licencia(ByVal MAQUINA As String, ByVal N_SERIE As String, ByVal EMAIL As String, ByVal EMPRESA As String) As Boolean
        Conexion_externa()
        EXISTE_licencia = False

        Dim U As String
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch ex As Exception
            MsgBox("Error conectando con el servidor de licencias de VelneNix." & vbCrLf & ex.ToString)
            Exit Function
        End Try

        ' Any failure while querying or reading is swallowed here. U is then left Nothing and the
        ' function returns False.
        Try
            Dim comm As New MySql.Data.MySqlClient.MySqlCommand
            comm.Connection = Me.dbCon_ext
            comm.CommandText = "SELECT * FROM `n_licenciabdc946111b3` WHERE (n_maquina = @maquina) AND  ( n_serie = @serie ) AND ( email_cliente = @email) AND ( empresa = @empresa);"
            comm.Parameters.AddWithValue("@maquina", MAQUINA)
            comm.Parameters.AddWithValue("@serie", N_SERIE)
            comm.Parameters.AddWithValue("@email", EMAIL)
            comm.Parameters.AddWithValue("@empresa", EMPRESA)
            comm.CommandType = CommandType.Text

            Dim reader As IDataReader

            reader = comm.ExecuteReader
            While reader.Read()
                U = reader("id_usuario")
                id_usuario_licencia = U
                My.Settings.ID_licencia = reader("id")
                ID_L.Text = My.Settings.ID_licencia

                My.Settings.Save()
            End While

            reader.Close()

            reader = Nothing

        Catch

        End Try

        dbCon_ext.Close()
        ' In VB a Nothing string compares equal to "", so no matching row, or a failed query,
        ' yields False.
        If U <> "" Then
            EXISTE_licencia = True
        Else
            EXISTE_licencia = False
        End If
        EXISTE_licencia = EXISTE_licencia
    End Function


    ''' <summary>
    ''' Sets the assistance indicators from fecha_fin_Asis and the f_hasta_Asis label, then acts on
    ''' comando_IAD. Three cases: a date after today counts as active, an earlier date as expired,
    ''' and the "Sin determinar" label as unknown.
    ''' </summary>
    Public Sub IAD_Actua()
        If My.Settings.ult_version_autorizada = "" Then
            ultima_version_Autorizada.Text = "2.01J"
        Else
            ultima_version_Autorizada.Text = My.Settings.ult_version_autorizada
        End If

        ' A field value equal to 1 January 2000 is a sentinel meaning no date was received, so the
        ' saved setting is used instead.
        If fecha_fin_Asis = ("01/01/2000") Then
            fecha_fin_Asis = My.Settings.fecha_hasta_Asistencia
        End If

        If f_hasta_Asis.Text <> "Sin determinar" Then
            ' The comparison is strict, so assistance that ends today already counts as expired.
            If fecha_fin_Asis > Now.Date Then
                est_Asis.Text = "Activa"
                comen_asis.Text = "Su sistema esta Actualizado y Operativo."
                asis_si.Visible = True
                asis_cuidado.Visible = False
                asis_no.Visible = False
                asis_nose.Visible = False

                IAD_informa_ultima_version_permitida()

            Else
                est_Asis.Text = "Caducada / Inactiva"
                comen_asis.Text = "Su sistema No esta Actualizado y no tiene contratada la Asistencia Tecnica Online. Por favor no actualize su software."
                asis_si.Visible = False
                asis_cuidado.Visible = False
                asis_no.Visible = True
                asis_nose.Visible = False

                Limita_por_version((ultima_version_Autorizada.Text))

            End If
        Else
            ' When the end date is unknown, Button15 is disabled and only the "don't know" picture
            ' stays visible.
            Button15.Enabled = False
            asis_si.Visible = False
            asis_cuidado.Visible = False
            asis_no.Visible = False
            asis_nose.Visible = True

            Limita_por_version((ultima_version_Autorizada.Text))

        End If

        ' "--" means the server sent no new instruction, so the last stored command is acted on
        ' again.
        If comando_IAD = "--" Then comando_IAD = My.Settings.ULT_COM_IAD

        Select Case comando_IAD

            ' Command "0" resets the local registration only while registrado is "1". Because
            ' registrado becomes "0", a repeated "0" skips the reset but still sends the notice
            ' and shows the warning again.
            Case "0"

                If My.Settings.registrado = "1" Then
                    My.Settings.n_serie = "0"

                    My.Settings.registrado = "0"
                    My.Settings.prueba = "1"
                    My.Settings.Save()
                    Dim W As New encriptador
                    ' Each file is deleted before being reopened, because OpenOrCreate does not
                    ' truncate. A shorter new value would otherwise leave bytes of the old content
                    ' after it.
                    Dim RutaArchivo As String = "c:\infodcpr2\configuracion\ns.dp"
                    If System.IO.File.Exists(RutaArchivo) Then
                        Try
                            System.IO.File.Delete(RutaArchivo)
                        Catch ex As Exception

                        End Try

                    End If
                    ' n_serie was just set to "0", so the file receives the encrypted form of that
                    ' reset value.
                    Dim h As String = W.EncriptarCadena(My.Settings.n_serie)
                    Dim filo = System.IO.File.Open(RutaArchivo, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                    Dim writ = New System.IO.StreamWriter(filo)
                    writ.Write(h)
                    writ.Close()

                    RutaArchivo = "c:\infodcpr2\configuracion\emp.dp"
                    If System.IO.File.Exists(RutaArchivo) Then
                        Try
                            System.IO.File.Delete(RutaArchivo)
                        Catch ex As Exception

                        End Try

                    End If
                    h = W.EncriptarCadena(My.Settings.empresa)
                    filo = System.IO.File.Open(RutaArchivo, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                    writ = New System.IO.StreamWriter(filo)
                    writ.Write(h)
                    writ.Close()

                    RutaArchivo = "c:\infodcpr2\configuracion\reg.dp"
                    If System.IO.File.Exists(RutaArchivo) Then
                        Try
                            System.IO.File.Delete(RutaArchivo)
                        Catch ex As Exception

                        End Try

                    End If
                    h = W.EncriptarCadena(My.Settings.registrado)
                    filo = System.IO.File.Open(RutaArchivo, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                    writ = New System.IO.StreamWriter(filo)
                    writ.Write(h)
                    writ.Close()

                End If

                Try

                    ' The notice joins this form's Label1 with the registration, machine and
                    ' serial labels of the inicio form, separated by hyphens. Any failure to send
                    ' it is ignored.
                    gestion_de_error("Notificado-Licencia Anulada-" & Label1.Text & "-" & inicio.REGISTRADOA.Text & "-" & inicio.nmaquina.Text & "-" & inicio.nserie.Text)

                Catch

                End Try


                Try

                Catch

                End Try

                MsgBox("I.A.D. detecto una anomalia en este producto." & vbCrLf & "Su licencia fue temporalmente suspendida.." & vbCrLf & "Solo dispone de unos dias hasta el BLOQUEO TOTAL del equipo.", MsgBoxStyle.Critical, "I.A.D.")

                ' Storing the command means IAD_recibe_intrucciones will not report it to the
                ' server again on later checks.
                My.Settings.ULT_COM_IAD = comando_IAD

                My.Settings.Save()


            ' Command "1" shows the server's message in msgIAD and stores the command, like
            ' command "0".
            Case "1"

                msgIAD.Text = mensaje_IAD
                msgIAD.Visible = True

                My.Settings.ULT_COM_IAD = comando_IAD

                My.Settings.Save()

            ' Command "2" clears PASS and calls Conexion. ULT_COM_IAD is not updated, so each
            ' fetch of this command is reported back again.
            Case "2"
                PASS = ""

                Conexion()

        End Select

    End Sub

    ''' <summary>
    ''' Writes comando_IAD back to the server as the last command received for this installation's
    ''' ID_IAE.
    ''' </summary>
    Public Sub IAD_informa_comando_recibido()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch

            Exit Sub
        End Try


        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand

        cmd3.Connection = Me.dbCon_ext


        cmd3.CommandText = "update iadbdc946111b3 set ult_com_rec = @comando where id = @id;"
        cmd3.Parameters.AddWithValue("@comando", comando_IAD)
        cmd3.Parameters.AddWithValue("@id", My.Settings.ID_IAE)
        cmd3.CommandType = CommandType.Text
        cmd3.ExecuteNonQuery()

        dbCon_ext.Close()
    End Sub

    ''' <summary>
    ''' Reports today's date, formatted year/month/day, and this program's version as the last
    ''' connection for ID_IAE.
    ''' </summary>
    Public Sub IAD_informa_ultima_conexion()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch

            Exit Sub
        End Try


        Dim hoy As String
        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand

        cmd3.Connection = Me.dbCon_ext

        hoy = Format(Now.Date, "yyyy/MM/dd")

        cmd3.CommandText = "update iadbdc946111b3 set f_ult_cone = @hoy, version = @version where id = @id;"
        cmd3.Parameters.AddWithValue("@hoy", hoy)
        cmd3.Parameters.AddWithValue("@version", versiondcpr)
        cmd3.Parameters.AddWithValue("@id", My.Settings.ID_IAE)
        cmd3.CommandType = CommandType.Text
        cmd3.ExecuteNonQuery()

        dbCon_ext.Close()
    End Sub

    ''' <summary>
    ''' Looks for the row matching this machine, serial number, company and MAC. When one is found,
    ''' its id is saved to ID_IAE and to an encrypted IAD.dp file. When none is found,
    ''' insertar_ID_en_IAD creates the row and calls back here.
    ''' </summary>
    Sub existo_en_IAD()


        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try


        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand

        cmd3.Connection = Me.dbCon_ext

        cmd3.CommandText = "select * from iadbdc946111b3 where (n_maquina = @maquina) and ( n_serie = @serie) and ( empresa = @empresa)  and ( mac = @mac) "
        cmd3.Parameters.AddWithValue("@maquina", registro.nmaquina.Text)
        cmd3.Parameters.AddWithValue("@serie", My.Settings.n_serie)
        cmd3.Parameters.AddWithValue("@empresa", My.Settings.empresa)
        cmd3.Parameters.AddWithValue("@mac", configuracion.mac.Text)
        cmd3.CommandType = CommandType.Text
        Dim readeraa3 As IDataReader
        Try
            readeraa3 = cmd3.ExecuteReader()
        Catch
            Exit Sub
        End Try

        ' With several matching rows, the last id read is the one saved. A failure while writing
        ' the file skips only that row's file output.
        While readeraa3.Read()
            Try

                My.Settings.ID_IAE = readeraa3("id")
                My.Settings.Save()
                Dim W As New encriptador
                Dim RutaArchivo As String = "c:\infoDcpr2\configuracion\IAD.dp"
                If System.IO.File.Exists(RutaArchivo) Then
                    Try
                        System.IO.File.Delete(RutaArchivo)
                    Catch ex As Exception

                    End Try

                End If
                Dim h As String = W.EncriptarCadena(My.Settings.ID_IAE)
                Dim filo = System.IO.File.Open(RutaArchivo, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                Dim writ = New System.IO.StreamWriter(filo)
                writ.Write(h)
                writ.Close()
            Catch

            End Try

        End While

        readeraa3.Close()
        readeraa3 = Nothing
        dbCon_ext.Close()

        ' Trace from zero: the first pass makes xx_sal 1 and inserts; the insert calls back here,
        ' making it 2. If the id is still missing, a second insert follows, and the third pass
        ' hits 3 and sets noenviarnada to "1" instead of inserting again.
        xx_sal = (xx_sal + 1)

        If xx_sal = 3 Then
            My.Settings.noenviarnada = "1"
            My.Settings.Save()
        Else

            If My.Settings.ID_IAE = "" Then
                insertar_ID_en_IAD()
            Else
                la_ID_IAD.Text = My.Settings.ID_IAE
            End If

        End If

    End Sub

    ''' <summary>
    ''' Creates this installation's row with the current MAC, version, machine, serial number,
    ''' company, assistance end date and authorized version. The message and command start empty. It
    ''' then calls existo_en_IAD so the new row's id is read back.
    ''' </summary>
    Public Sub insertar_ID_en_IAD()
        If dbCon_ext IsNot Nothing Then dbCon_ext.Close()
        Try
            dbCon_ext.Open()
        Catch

            Exit Sub
        End Try


        Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand

        cmd3.Connection = Me.dbCon_ext

        Dim hoy As String = Format(Now.Date, "yyyy/MM/dd")
        Dim default_fecha As Date = "01/01/2009"


        Try
            ' An empty assistance date is replaced with default_fecha, and any date earlier than
            ' default_fecha becomes today. Conversion failures in either step leave the setting
            ' unchanged.
            If My.Settings.fecha_hasta_Asistencia = "" Then My.Settings.fecha_hasta_Asistencia = default_fecha
        Catch

        End Try

        Try
            If My.Settings.fecha_hasta_Asistencia < default_fecha Then My.Settings.fecha_hasta_Asistencia = hoy
        Catch ex As Exception

        End Try

        ' Slashes in the formatted date are turned into hyphens, so the parameter reads
        ' year-month-day.
        Dim f_ = Format(My.Settings.fecha_hasta_Asistencia, "yyyy/MM/dd")
        f_ = Microsoft.VisualBasic.Replace(f_, "/", "-")

        cmd3.CommandText = "INSERT INTO iadbdc946111b3 (mac,version,Software,n_maquina,n_serie,empresa,f_1_conec,fecha_hasta_Asistencia,ult_version_autorizada,f_ult_cone,mensaje,comando) values(@mac,@version,'VELTEVIK Retail 2',@maquina,@serie,@empresa,@hoy,@fecha,@ult_version,@hoy,'','')"
        cmd3.Parameters.AddWithValue("@mac", configuracion.mac.Text)
        cmd3.Parameters.AddWithValue("@version", versiondcpr)
        cmd3.Parameters.AddWithValue("@maquina", registro.nmaquina.Text)
        cmd3.Parameters.AddWithValue("@serie", My.Settings.n_serie)
        cmd3.Parameters.AddWithValue("@empresa", My.Settings.empresa)
        cmd3.Parameters.AddWithValue("@hoy", hoy)
        cmd3.Parameters.AddWithValue("@fecha", f_)
        cmd3.Parameters.AddWithValue("@ult_version", My.Settings.ult_version_autorizada)
        cmd3.CommandType = CommandType.Text
        cmd3.ExecuteNonQuery()


        ' xx_sal is only checked here; existo_en_IAD increments it. At 3 the loop between the two
        ' methods stops and noenviarnada is set to "1".
        If xx_sal = 3 Then
            My.Settings.noenviarnada = "1"
            My.Settings.Save()

            Exit Sub
        Else

            dbCon_ext.Close()
            existo_en_IAD()
        End If
    End Sub

#End Region

End Class
