' Sets up the smart-card reader context and the MySQL connections, and holds the form's database
' routines for company data, configuration values, clock records, schedules and fingerprint
' templates. Conexion builds DBCon, DBCon2, DBCon3 and DBCon4 from one connection string, and the
' routines here that touch the database expect those objects to exist. Each such routine closes
' its connection, reopens it, runs its command and closes it again. The idioma value read by
' comprobaridioma picks which language each status message uses. For fingerprints,
' pasar_huella_de_mysql_a_db_nitgen copies templates from the USUARIOS table through
' guardar_huella, and cmdLoadDB_Click loads the fingerprint database file from disk.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.IO.File
Imports System.IO.Directory
Imports System.IO.Path
Imports System.IO.Ports
Imports System.Diagnostics
Imports System.Threading

Imports System.Management
Imports System.Data.OleDb
Imports System.Convert ' Para Pasar Tamaño de archivo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Context handle filled by SCardEstablishContext; it stays 0 when the context could not be
    ''' created, which is how inciar_lectorMifare detects failure.
    ''' </summary>
    Dim hContext As Integer
    Dim hCard As Integer
    Dim SelectedReader As String
    ''' <summary>
    ''' Set to True each time the reader is started.
    ''' </summary>
    Dim fLookForCard As Boolean
    ''' <summary>
    ''' Second and fourth connections, created by Conexion with the same connection string as DBCon;
    ''' DBCon2 is the one used by the fingerprint copy routine.
    ''' </summary>
    Public DBCon2 As MySqlConnection
    Public DBCon4 As MySqlConnection

    Dim usu As String
    ''' <summary>
    ''' Filled from My.Settings.registrado by comprobar_registro.
    ''' </summary>
    Public regi As String
    ''' <summary>
    ''' regipru and regipru2 are filled from My.Settings.prueba and My.Settings.f_prueba by
    ''' comprobar_prueba.
    ''' </summary>
    Public regipru As String
    Dim regipru2 As Date
    ''' <summary>
    ''' Last disk model read by ObtenerSerie, then handed to PasaANumerosH.
    ''' </summary>
    Dim modelo_disco As String

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents OutPutList As System.Windows.Forms.ListBox
    Public WithEvents ReaderList As System.Windows.Forms.ListBox
    Friend WithEvents Timer4 As System.Windows.Forms.Timer

#Region "LECTOR MIFARE"

    ''' <summary>
    ''' Opens a smart-card context, lists the installed readers into ReaderList, selects the last
    ''' one listed and turns on Timer4, then reports readiness in the current language.
    ''' </summary>
    Private Sub inciar_lectorMifare()

        Dim astrReaders(2048) As Byte
        Dim curReader As String
        Dim i As Int16
        Dim RetVal As Integer
        Dim retdata() As Byte
        ReDim retdata(1024)
        hCard = 0
        hContext = 0
        fLookForCard = True
        Dim lngRtn As Integer
        Dim pcchReaders As Integer
        Dim dwReturn As Long
        Dim j As Int16

        lngRtn = 0

        ' On failure hContext keeps its 0 value and the return code is turned into a message by
        ' HandleError.
        dwReturn = SCardEstablishContext(lngRtn, 0, 0, hContext)

        If hContext = 0 Then
            MsgBox(HandleError(dwReturn))
        Else
            ' pcchReaders goes in as the buffer size and comes back from SCardListReaders as the
            ' number of characters actually written, so it bounds the parsing loop below.
            pcchReaders = 2048
            retdata(0) = 0
            retdata(1) = 0
            Try
                RetVal = SCardListReaders(hContext, retdata(LBound(retdata)), astrReaders(LBound(astrReaders)), pcchReaders)
            Catch
                MsgBox("Error")
                pcchReaders = 0
            End Try
            ' A failed call leaves pcchReaders at 0, so the loop below never runs and ReaderList
            ' stays empty.
            If RetVal <> SCARD_S_SUCCESS Then pcchReaders = 0


            ReaderList.Items.Clear()
            ' The buffer holds zero-terminated names followed by one extra zero, and stopping at
            ' pcchReaders - 2 leaves out that final zero. For the bytes A,B,0,C,D,0,0 with a count
            ' of 7, i runs 0 to 5 and the zeros at 2 and 5 each close one name. The zero byte
            ' itself has already been appended to curReader when the name is added.
            For i = 0 To pcchReaders - 2
                curReader = curReader + GetString(astrReaders(i))
                If astrReaders(i) = 0 And i <> 0 Then
                    ' A name is added and curReader is cleared only when it differs from this one
                    ' hard-coded reader name.
                    If curReader <> "OMNIKEY CardMan 5x21 0" Then
                        ReaderList.Items.Add(curReader)
                        curReader = ""
                    End If
                End If
            Next i

            ' Selecting every item in turn leaves the last reader selected. With an empty list,
            ' ReaderList.Text and therefore SelectedReader end up empty.
            For j = 0 To ReaderList.Items.Count - 1
                ReaderList.SelectedIndex = j
                SelectedReader = ReaderList.SelectedItem
            Next j
            OutPutList.Items.Add("Selected Reader is ")
            OutPutList.Items.Add(ReaderList.Text)
            SelectedReader = ReaderList.Text

            Timer4.Enabled = True


            ' Only language 0 also sends the message to lee_orden. A value outside 0 to 3 adds no
            ' message.
            Select Case idioma
                Case 0
                    ListBox1.Items.Add("Lector de Tarjetas Mifare Operativo !")
                    lee_orden("Lector de Tarjetas Mifare Operativo!")
                Case 1
                    ListBox1.Items.Add("Mifare Reader Ready!")
                Case 2
                    ListBox1.Items.Add("Mifare Kartenleser OS! ")
                Case 3
                    ListBox1.Items.Add("Lector de Targetes Mifare Operatiu!")
            End Select
        End If


    End Sub


    ''' <summary>
    ''' Turns one byte into a one-character string with Chr, so reader names are read byte by byte
    ''' in the system's ANSI code page.
    ''' </summary>
    Private Function GetString(ByVal curByte As Byte) As String
        Return New String(Chr(curByte), 1)
    End Function

#End Region

#Region "EMPRESA"
    'Mostramos los datos de la empresa
    Sub showempresa()

        ' Closing first lets Open succeed even when an earlier routine left the connection open.
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        Dim reader As IDataReader
        Dim comando3 As MySqlCommand

        comando3 = New MySqlCommand
        comando3.Connection = DBCon
        ' Only the company row with id 1 is read.
        comando3.CommandText = "SELECT * FROM empresa where id ='" & "1" & "'"
        Try
            reader = comando3.ExecuteReader()

        Catch
            MsgBox("Error")
            Exit Sub
        End Try


        ' The inner Try lets a missing or null ciudad value be skipped while telefono and email
        ' are still filled. A failure on any other field is caught by the outer Catch, and the
        ' fields after it in that row are left unchanged.
        Do While reader.Read
            Try
                configuracion.nempresa.Text = reader("empresa")
                configuracion.nif.Text = reader("nif")
                configuracion.direccion.Text = reader("direccion")
                Try
                    configuracion.ciudad.Text = reader("ciudad")
                Catch
                End Try
                configuracion.telefono.Text = reader("telefono")
                configuracion.email.Text = reader("EMAIL")

            Catch
            End Try
        Loop

        reader.Close()
        reader = Nothing

        DBCon.Close()

    End Sub

#End Region
#Region "CONFIGURACION"
    ''' <summary>
    ''' Writes YT into the valor column of the CONFIGURACION row whose ID is zt. A Nothing value is
    ''' stored as an empty string, and an ID that matches no row changes nothing without any error.
    ''' </summary>
    Sub UPDATE_CONFIGURACION(ByVal YT As String, ByVal zt As Integer)

        Dim comando3 As New MySqlCommand
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        comando3.Connection = DBCon
        comando3.CommandText = "update CONFIGURACION set valor = @valor Where ID = @id"
        comando3.Parameters.AddWithValue("@valor", If(YT, ""))
        comando3.Parameters.AddWithValue("@id", zt)
        comando3.CommandType = CommandType.Text
        comando3.ExecuteNonQuery()

        DBCon.Close()

    End Sub
#End Region

    ''' <summary>
    ''' Removes every row of the fichajes table. No Try is used, so a database error goes to the
    ''' caller and "Hecho" appears only after the command succeeds.
    ''' </summary>
    Sub vaciar_fichajes()
        Dim comando As New MySqlCommand
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        comando.Connection = DBCon
        comando.CommandText = "Truncate table fichajes"
        comando.CommandType = CommandType.Text
        comando.ExecuteNonQuery()
        MsgBox("Hecho")

        DBCon.Close()

    End Sub

#Region "PPALIDIOMAS"
    ''' <summary>
    ''' Reads the language number from the first line of a fixed file and applies it. It ticks the
    ''' matching radio button on configuracion and calls the matching idioma0 to idioma3 routine.
    ''' </summary>
    Private Sub comprobaridioma()
        ' Set before the Try so that any failure, such as a missing folder or an unreadable line,
        ' leaves language 0. In that case the radio buttons are not changed and no idioma routine
        ' runs.
        idioma = 0
        Try
            Dim ArchivoCarga As String
            ArchivoCarga = "c:\infoDCPR2\idiomadcpr.dp"
            Dim fs As FileStream
            Dim sr As StreamReader
            ' OpenOrCreate creates the file when it is missing.
            fs = File.Open(ArchivoCarga, FileMode.OpenOrCreate, FileAccess.Read)
            sr = New StreamReader(fs)
            idioma = sr.ReadLine
            sr.Close()
            ' A number outside 0 to 3 matches no case, so idioma keeps that value but no language
            ' routine is applied.
            Select Case idioma
                Case 0
                    configuracion.RadioButton1.Checked = True
                    configuracion.RadioButton2.Checked = False
                    configuracion.RadioButton3.Checked = False
                    configuracion.RadioButton4.Checked = False
                    idioma0()
                Case 1
                    configuracion.RadioButton1.Checked = False
                    configuracion.RadioButton2.Checked = True
                    configuracion.RadioButton3.Checked = False
                    configuracion.RadioButton4.Checked = False
                    idioma1()
                Case 2
                    configuracion.RadioButton1.Checked = False
                    configuracion.RadioButton2.Checked = False
                    configuracion.RadioButton3.Checked = True
                    configuracion.RadioButton4.Checked = False
                    idioma2()
                Case 3
                    configuracion.RadioButton1.Checked = False
                    configuracion.RadioButton2.Checked = False
                    configuracion.RadioButton3.Checked = False
                    configuracion.RadioButton4.Checked = True
                    idioma3()
            End Select

        Catch
        End Try

    End Sub
#End Region

#Region "DISCODURO"
    ''' <summary>
    ''' Asks WMI for the machine's disk drives and keeps the model of the first drive whose model is
    ''' not empty. That text is then passed to PasaANumerosH.
    ''' </summary>
    Private Sub ObtenerSerie()
        ''ESTO ME DA  EL MODELO DEL DISCO DURO
        Try
            Dim oBusqueda As ManagementObjectSearcher
            oBusqueda = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
            Dim info As discoduro
            Dim Descriptor As ManagementObject
            For Each Descriptor In oBusqueda.Get
                info = New discoduro
                info.Tipo = Descriptor("InterfaceType").ToString()
                info.Modelo = Descriptor("Model").ToString()
                modelo_disco = info.Modelo
                ' An empty model moves on to the next drive. If every model is empty, modelo_disco
                ' holds the last one read.
                If info.Modelo <> "" Then
                    Exit For
                End If
            Next
        Catch
        End Try
        ' Runs even when the WMI query failed or found no drives, in which case modelo_disco keeps
        ' whatever it held before.
        PasaANumerosH(modelo_disco)

    End Sub

#End Region

#Region "PPALREGISTRAR"

    Private Sub comprobar_registro()
        regi = My.Settings.registrado
    End Sub
    Private Sub comprobar_prueba()
        regipru = My.Settings.prueba
        regipru2 = My.Settings.f_prueba
    End Sub
#End Region

#Region "UPDATE_HORARIO"

    ''' <summary>
    ''' Saves the schedule shown in listhorarios into the Horarios row with the given ID. Each day
    ''' index n from 0 to 6 supplies four time texts and one active flag.
    ''' </summary>
    Sub updatehorario(ByVal id As Integer)

        Dim ll As Integer = 0
        Dim ml As Integer = 0
        Dim xl As Integer = 0
        Dim jl As Integer = 0
        Dim vl As Integer = 0
        Dim sl As Integer = 0
        Dim dl As Integer = 0

        With listhorarios
            ' Each labo_n checkbox becomes 1 when checked and 0 otherwise. For example, with only
            ' labo_2 checked, @xl is 1 and the other six flags are 0.
            If .labo_0.Checked = True Then
                ll = 1
            End If
            If .labo_1.Checked = True Then
                ml = 1
            End If
            If .labo_2.Checked = True Then
                xl = 1
            End If
            If .labo_3.Checked = True Then
                jl = 1
            End If
            If .labo_4.Checked = True Then
                vl = 1
            End If
            If .labo_5.Checked = True Then
                sl = 1
            End If
            If .labo_6.Checked = True Then
                dl = 1
            End If

            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()


            Dim comando As New MySqlCommand
            comando.CommandText = "update Horarios set " &
                                     "lhe1= @lhe1, " &
                                     "lhs1 = @lhs1, " &
                                     "lhe2 = @lhe2, " &
                                     "lhs2 = @lhs2, " &
                                     "ll = @ll," &
                                     "mhe1= @mhe1, " &
                                     "mhs1 = @mhs1, " &
                                     "mhe2 = @mhe2, " &
                                     "mhs2 = @mhs2, " &
                                     "ml = @ml, " &
                                     "xhe1= @xhe1, " &
                                     "xhs1 = @xhs1, " &
                                     "xhe2 = @xhe2, " &
                                     "xhs2 = @xhs2, " &
                                     "xl = @xl, " &
                                     "jhe1= @jhe1, " &
                                     "jhs1 = @jhs1, " &
                                     "jhe2 = @jhe2, " &
                                     "jhs2 = @jhs2, " &
                                     "jl = @jl, " &
                                     "vhe1= @vhe1, " &
                                     "vhs1 = @vhs1, " &
                                     "vhe2 = @vhe2, " &
                                     "vhs2 = @vhs2, " &
                                     "vl = @vl, " &
                                     "she1= @she1, " &
                                     "shs1 = @shs1, " &
                                     "she2 = @she2, " &
                                     "shs2 = @shs2, " &
                                     "sl = @sl ," &
                                     "dhe1= @dhe1, " &
                                     "dhs1 = @dhs1, " &
                                     "dhe2 = @dhe2, " &
                                     "dhs2 = @dhs2, " &
                                     "dl = @dl " &
                                     "Where ID = @id"
            ' Parameter prefixes l, m, x, j, v, s and d take the controls with suffixes _0 to _6
            ' in that order. hentr1, hsal1, hentr2 and hsal2 go to the he1, hs1, he2 and hs2
            ' columns. Times are sent as the raw text of the boxes, with no format check here.
            comando.Parameters.AddWithValue("@lhe1", .hentr1_0.Text)
            comando.Parameters.AddWithValue("@lhs1", .hsal1_0.Text)
            comando.Parameters.AddWithValue("@lhe2", .hentr2_0.Text)
            comando.Parameters.AddWithValue("@lhs2", .hsal2_0.Text)
            comando.Parameters.AddWithValue("@ll", ll)
            comando.Parameters.AddWithValue("@mhe1", .hentr1_1.Text)
            comando.Parameters.AddWithValue("@mhs1", .hsal1_1.Text)
            comando.Parameters.AddWithValue("@mhe2", .hentr2_1.Text)
            comando.Parameters.AddWithValue("@mhs2", .hsal2_1.Text)
            comando.Parameters.AddWithValue("@ml", ml)
            comando.Parameters.AddWithValue("@xhe1", .hentr1_2.Text)
            comando.Parameters.AddWithValue("@xhs1", .hsal1_2.Text)
            comando.Parameters.AddWithValue("@xhe2", .hentr2_2.Text)
            comando.Parameters.AddWithValue("@xhs2", .hsal2_2.Text)
            comando.Parameters.AddWithValue("@xl", xl)
            comando.Parameters.AddWithValue("@jhe1", .hentr1_3.Text)
            comando.Parameters.AddWithValue("@jhs1", .hsal1_3.Text)
            comando.Parameters.AddWithValue("@jhe2", .hentr2_3.Text)
            comando.Parameters.AddWithValue("@jhs2", .hsal2_3.Text)
            comando.Parameters.AddWithValue("@jl", jl)
            comando.Parameters.AddWithValue("@vhe1", .hentr1_4.Text)
            comando.Parameters.AddWithValue("@vhs1", .hsal1_4.Text)
            comando.Parameters.AddWithValue("@vhe2", .hentr2_4.Text)
            comando.Parameters.AddWithValue("@vhs2", .hsal2_4.Text)
            comando.Parameters.AddWithValue("@vl", vl)
            comando.Parameters.AddWithValue("@she1", .hentr1_5.Text)
            comando.Parameters.AddWithValue("@shs1", .hsal1_5.Text)
            comando.Parameters.AddWithValue("@she2", .hentr2_5.Text)
            comando.Parameters.AddWithValue("@shs2", .hsal2_5.Text)
            comando.Parameters.AddWithValue("@sl", sl)
            comando.Parameters.AddWithValue("@dhe1", .hentr1_6.Text)
            comando.Parameters.AddWithValue("@dhs1", .hsal1_6.Text)
            comando.Parameters.AddWithValue("@dhe2", .hentr2_6.Text)
            comando.Parameters.AddWithValue("@dhs2", .hsal2_6.Text)
            comando.Parameters.AddWithValue("@dl", dl)
            comando.Parameters.AddWithValue("@id", id)
            comando.CommandType = CommandType.Text
            comando.Connection = DBCon
            comando.ExecuteNonQuery()
            DBCon.Close()
        End With
    End Sub
#End Region

#Region "PPALCONEXION"

    ''' <summary>
    ''' Builds the connection string from serv, the user name, PASS and the database name, then
    ''' creates and opens all four connections. Timer1 starts only if every open succeeds.
    ''' </summary>
    Private Sub Conexion()
        Dim conttb As Boolean = True


        bd = "DCPR2"
        usu = "root"

        ' When sist_web is "1", the settings replace the fixed database name and user.
        If My.Settings.sist_web = "1" Then
            bd = My.Settings.nom_bd
            usu = My.Settings.usu_bd
        End If

        Dim cadena As String = "server=" & serv & ";uid=" & usu & ";password=" & PASS & ";database=" & bd & ""

        DBCon = New MySqlConnection(cadena)
        DBCon2 = New MySqlConnection(cadena)
        DBCon3 = New MySqlConnection(cadena)
        DBCon4 = New MySqlConnection(cadena)
        Try
            ' The connections are opened in order, so a failure on any of them skips the remaining
            ' opens and the Timer1 start.
            DBCon.Open()
            DBCon2.Open()
            DBCon3.Open()
            DBCon4.Open()
            Timer1.Enabled = True
        Catch ex As MySqlException
            MsgBox("No se encontro la Base de Datos, si aun no la creo hagalo ahora.")
            Select Case idioma

                Case 0
                    ListBox1.Items.Add("No se creo la base de datos." & (ControlChars.NewLine) & ex.Message.ToString)
                    lee_orden("No se creo la base de datos.")
                Case 1
                    ListBox1.Items.Add("Database Not Builded" & (ControlChars.NewLine) & ex.Message.ToString)
                Case 2
                    ListBox1.Items.Add("Nicht eine neue Datenbank." & (ControlChars.NewLine) & ex.Message.ToString)
                Case 3
                    ListBox1.Items.Add("No es va crear la base de dades." & (ControlChars.NewLine) & ex.Message.ToString)

            End Select
            ' Places the CrearBD dialog at a fixed offset from this form and shows it modally, so
            ' Conexion returns only after that dialog is closed.
            CrearBD.Location = New Point(Me.Location.X + 209, Me.Location.Y + 25)
            CrearBD.ShowDialog()
            conttb = False

        End Try
    End Sub

    ''' <summary>
    ''' Uploads a local file with the platform's progress UI and a 2500 ms timeout; cancelling from
    ''' the UI raises no exception. The success text is always in Spanish, whatever idioma holds.
    ''' </summary>
    Private Sub SUBIR_Archivo(ByVal Url As String, ByVal Path_Archivo As String, ByVal usuario As String, ByVal password As String)

        Try
            My.Computer.Network.UploadFile(Path_Archivo, Url, usuario, password, True, 2500, FileIO.UICancelOption.DoNothing)

            ListBox1.Items.Add("Base de Datos de Huellas Actualizada Correctamente")
        Catch ex As Exception
            ListBox1.Items.Add(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads to Path_Archivo with the progress UI and a 2000 ms timeout, overwriting any
    ''' existing file. Errors are shown only as a line in ListBox1.
    ''' </summary>
    Private Sub bajar_Archivo(ByVal Url As String, ByVal Path_Archivo As String, ByVal usuario As String, ByVal password As String)

        Try
            My.Computer.Network.DownloadFile(Url, Path_Archivo, usuario, password, True, 2000, True)

            ListBox1.Items.Add("Base de Datos de Huellas Actualizada Correctamente")
        Catch ex As Exception
            ListBox1.Items.Add(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Kills every running process with the fixed name below, and ignores any error raised while
    ''' finding or stopping them.
    ''' </summary>
    Public Sub salir()
        Try
            Dim foundProcesses As Process()
            Dim foundProcess As Process

            foundProcesses = Process.GetProcessesByName("VELTEVIK Retail 2")

            For Each foundProcess In foundProcesses
                foundProcess.Kill()
            Next foundProcess

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Reads every user that has a stored template and adds each one, keyed by user ID, through
    ''' guardar_huella. It uses DBCon2, so DBCon stays free.
    ''' </summary>
    Public Sub pasar_huella_de_mysql_a_db_nitgen()

        If Not DBCon2 Is Nothing Then
            DBCon2.Close()
        End If
        DBCon2.Open()

        Dim huella As String
        Dim respuesta As String
        Dim ascii As New System.Text.ASCIIEncoding
        Dim reader As IDataReader
        Dim comando3 As MySqlCommand


        Try

            comando3 = New MySqlCommand
            comando3.Connection = DBCon2
            ' Rows whose UserFir is empty are filtered out in SQL, and a value of "0" is skipped
            ' again in the loop.
            comando3.CommandText = "SELECT `ID`,`UserFir` FROM `USUARIOS` WHERE `UserFir` <> '';"
            comando3.CommandType = CommandType.Text
            reader = comando3.ExecuteReader()

            Do While reader.Read
                Try
                    huella = reader("id")
                    ' UserFir is read as bytes and decoded as ASCII. If a row yields another type,
                    ' the per-row Catch logs it and the loop goes on to the next row.
                    respuesta = ascii.GetString(reader("userfir"))
                    If respuesta <> Nothing And respuesta <> "0" And respuesta <> "" Then
                        ''AHY QUE GUARDARLA EN LA DE NITGEN
                        guardar_huella(huella, respuesta)
                        ' Outside rebuild mode the fingerprint database is saved after each added
                        ' template. In rebuild mode ("1") that per-template save is skipped.
                        If My.Settings.reconstruir_huellas <> "1" Then
                            cmdSaveDB_Click()
                        End If
                        respuesta = ""
                    End If

                Catch ex As Exception
                    ListBox1.Items.Add("Error en pasar_huella_de_mysql_a_db_nitgen: " & ex.ToString)
                End Try
            Loop

            reader.Close()
            reader = Nothing

        Catch ex As Exception

        End Try

        DBCon2.Close()

    End Sub

    ''' <summary>
    ''' Converts the user ID with CInt, which throws on non-numeric text; that exception reaches the
    ''' caller's per-row Catch. An empty template is not passed on, and the result of NSDK_AddFIR
    ''' changes nothing here.
    ''' </summary>
    Public Sub guardar_huella(ByVal laiuserID As String, ByVal sUserFir As String)
        '========= ADD TO DB ========'
        Dim liId As Integer = CInt(laiuserID)


        If sUserFir <> "" Then
            If (NSDK_AddFIR(sUserFir, liId) = 0) Then
            End If
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Calls ultid, picks the fingerprint database path, may first download it from FTP, then loads
    ''' it with NSDK_LoadDB and reports the result. ActInfoDB runs at the end whatever the outcome.
    ''' </summary>
    Public Sub cmdLoadDB_Click()

        ToolStripStatusLabel1.Text = "Cargando Huellas"
        ultid()

        Dim rutaydocname As String = ""


        ' Rebuild mode reads a fixed file in the local info folder; otherwise the file is taken
        ' from the folder in ruta_bd_h.
        If My.Settings.reconstruir_huellas = "1" Then
            rutaydocname = "c:\infoDCPR2\VELTEVIKRhubc.fdb"
        Else
            rutaydocname = My.Settings.ruta_bd_h & "\VELTEVIKRhubc.fdb"
        End If

        ToolStripStatusLabel1.Text = rutaydocname

        ' The FTP download runs only when all four are true: web mode is on, codalta on
        ' altausuario is not "1", rebuild mode is off and an FTP path is configured.
        If My.Settings.sist_web = "1" And altausuario.codalta.Text <> "1" And My.Settings.reconstruir_huellas <> "1" And My.Settings.rut_ftp <> "" Then
            DescargarArchivoFTP(rutaydocname, "huellas.fdb")
        End If

        Try
            If rutaydocname <> "" Then
                ' Only a 0 result from NSDK_LoadDB writes a message; any other result leaves the
                ' status label showing the file path.
                If NSDK_LoadDB(rutaydocname) = 0 Then
                    Select Case idioma
                        Case 0
                            ListBox1.Items.Add("Se cargo la base de Datos de Huellas Correctamente! ->" & Now.ToString)
                            lee_orden("Se cargo la base de Datos de Huellas Correctamente!")
                            ToolStripStatusLabel1.Text = "Cargado Correctamente"
                        Case 1
                            ListBox1.Items.Add("Fingerprint Database loaded, OK ! ->" & Now.ToString)
                            ToolStripStatusLabel1.Text = "Loaded OK"
                        Case 2
                            ListBox1.Items.Add("Die Ladung der Fingerabdruck-Datenbank Richtig! ->" & Now.ToString)
                            ToolStripStatusLabel1.Text = "erfolgreich geladen"
                        Case 3
                            ListBox1.Items.Add("Es càrrec la base de dades de Empremtes Correctament! ->" & Now.ToString)
                            ToolStripStatusLabel1.Text = "Carregat Correctament"
                    End Select
                End If
            Else
                Select Case idioma
                    Case 0
                        ListBox1.Items.Add("Error Cargando la base de datos de huella, quizas aun no existe !")
                        ToolStripStatusLabel1.Text = "Error Cargando Huellas"
                    Case 1
                        ListBox1.Items.Add("Finger Database cant be loaded, maybe it still dont exist !")
                        ToolStripStatusLabel1.Text = "I cant load Figenprint Database"
                    Case 2
                        ListBox1.Items.Add("Fehler beim Laden der Fingerabdruck-Datenbank, können Sie gar nicht existieren!")
                        ToolStripStatusLabel1.Text = "Fehler beim Laden Footprints"
                    Case 3
                        ListBox1.Items.Add("Error Carregant la base de dades d'empremta, potser encara no existeix!")
                        ToolStripStatusLabel1.Text = "Error Carregant Empremtes"
                End Select

            End If

        Catch
            ' An exception from the load is reported only through Err.Description, and ActInfoDB
            ' still runs afterwards.
            ListBox1.Items.Add("Error " & Err.Description)
        End Try

        ActInfoDB()


    End Sub

End Class
