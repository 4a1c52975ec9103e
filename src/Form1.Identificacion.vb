' Identifies people by fingerprint and acts on the result for the current mode, and fills the
' form's punch and incident grids from MySQL. At startup, cmdLoadDB_Click_inicio settles the
' fingerprint file, either rebuilt from MySQL or taken from a configured folder and possibly
' refreshed over FTP first, then hands it to the NSDK fingerprint component. UserIdentify then
' matches a captured print through NSDK, reads the person from USUARIOS, and branches on the
' shared tipo string. UserIdentifymanual does the same lookup from a typed id. The listing and
' identification routines all reuse the shared DBCon connection, closing and reopening it at the
' start of each call.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports WMPLib
Imports System.Net
Imports System.IO
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True while cmdLoadDB_Click_inicio chooses the file and possibly rebuilds it, and
    ''' reset to False before any download or load takes place.
    ''' </summary>
    Public iniciando_huella As Boolean
    ''' <summary>
    ''' Set together with id_usuario_z and nombre_usuario_z, only when a fingerprint is recognised
    ''' while tipo is "Zona".
    ''' </summary>
    Public zona_Activa As Boolean
    Public id_usuario_z As String
    Public nombre_usuario_z As String
    ''' <summary>
    ''' UserIdentify clears this before its mode dispatch and reads it right after to choose a
    ''' sound. Any value other than "Entrada" or "Salida" plays the generic recognition sound.
    ''' </summary>
    Dim eos As String

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton10 As ToolStripButton
    Friend WithEvents ToolStripButton11 As ToolStripButton
    Friend WithEvents ToolStripButton13 As ToolStripButton
    Friend WithEvents ToolStripButton16 As ToolStripButton
    Friend WithEvents ToolStripButton17 As ToolStripButton
    Friend WithEvents ToolStripLabel1 As ToolStripButton
    Friend WithEvents ToolStripLabel2 As ToolStripButton
    Friend WithEvents ToolStripLabel5 As ToolStripButton
    Friend WithEvents ToolStripLabel6 As ToolStripButton
    Friend WithEvents ToolStripLabel7 As ToolStripButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents textcompro2 As TextBox
    Friend WithEvents textcompro As TextBox
    Friend WithEvents Button12 As Button
    Friend WithEvents pusuario As Panel
    Friend WithEvents Usuario_z As Label


    ''' <summary>
    ''' When reconstruir_huellas is "1", the file is rebuilt from MySQL but NSDK_LoadDB is skipped,
    ''' and only the "not loaded" message is shown. Otherwise the file in ruta_bd_h is loaded, after
    ''' an FTP refresh if one is configured. idioma picks the message language (0 Spanish, 1
    ''' English, 2 German, 3 Catalan).
    ''' </summary>
    Private Sub cmdLoadDB_Click_inicio()

        ToolStripStatusLabel1.Text = "Cargando Huellas"
        ultid()

        Dim a As String = ""
        iniciando_huella = True
        If My.Settings.reconstruir_huellas = "1" Then
            pasar_huella_de_mysql_a_db_nitgen()
            a = "c:\infoDCPR2\VELTEVIKRhubc.fdb"
        Else

            a = My.Settings.ruta_bd_h & "\VELTEVIKRhubc.fdb"
        End If

        iniciando_huella = False
        ToolStripStatusLabel1.Text = a
        ' VB's And does not short-circuit, so all four settings are read. The download overwrites
        ' the same path that is loaded next.
        If My.Settings.sist_web = "1" And altausuario.codalta.Text <> "1" And My.Settings.reconstruir_huellas <> "1" And My.Settings.rut_ftp <> "" Then
            DescargarArchivoFTP(a, "huellas.fdb")
        End If
        Try


            ' Both branches above give a a non-empty value, so the Else below is reached only when
            ' the file was rebuilt.
            If a <> "" And My.Settings.reconstruir_huellas <> "1" Then
                ' A return value of 0 counts as success. Any other value adds no message and
                ' leaves the status label showing the path.
                If (NSDK.NSDK_LoadDB(a) = 0) Then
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
                        ListBox1.Items.Add("No base de datos de huella de archivo, quizas aun no existe !")
                        ToolStripStatusLabel1.Text = "No se cargo BD huellas de archivo"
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
            ListBox1.Items.Add("Error " & Err.Description)
        End Try

        ' Runs after every path, including a failed load.
        ActInfoDB()
    End Sub

    Public Sub DescargarArchivoFTP(ByVal RutaArchivo As String, ByVal NombreArchivo As String)

        Dim MyArchivoDescargado As String = RutaArchivo
        Dim MyArchivo As String = NombreArchivo
        Dim MyServidor As String = My.Settings.rut_ftp
        Dim MyUsuarioFTP As String = My.Settings.usu_ftp
        Dim MyClaveFTP As String = My.Settings.pass_ftp

        Dim Request As FtpWebRequest = FtpWebRequest.Create(MyServidor + MyArchivo)
        Request.Credentials = New Net.NetworkCredential(MyUsuarioFTP, MyClaveFTP)
        ' Binary mode keeps the file's bytes from being altered by ASCII line-ending translation,
        ' and the control connection is dropped after this one transfer.
        Request.KeepAlive = False
        Request.UseBinary = True
        Request.Method = Net.WebRequestMethods.Ftp.DownloadFile
        Try
            Using Respuesta As FtpWebResponse = Request.GetResponse

                Using S As Stream = Respuesta.GetResponseStream()
                    ' The local file is created, replacing any existing one, only after
                    ' GetResponse succeeds. A server error before that leaves the old file in
                    ' place.
                    Using Fs As New FileStream(MyArchivoDescargado, FileMode.Create)
                        Dim Buffer() As Byte = New Byte(2047) {}
                        Dim ByteCount As Integer = 0

                        ' Read returns 0 only at end of stream, so a 5000-byte file is written in
                        ' chunks of 2048, 2048 and 904, plus a final zero-length write.
                        Do
                            ByteCount = S.Read(Buffer, 0, Buffer.Length)
                            Fs.Write(Buffer, 0, ByteCount)
                        Loop While ByteCount <> 0

                        S.Close()
                        Fs.Flush()
                        Fs.Close()
                    End Using
                    S.Close()
                End Using

                Respuesta.Close()
            End Using
        Catch ex As Exception
            ' The error is shown but not rethrown, so cmdLoadDB_Click_inicio goes on to load
            ' whatever file is at the path.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        textcompro.Text = ""
        ' Captures a print from the reader and runs identification. The function's return value is
        ' ignored here.
        UserIdentify(NSDK.NSDK_GetHuella())
    End Sub
    ''' <summary>
    ''' An empty NSDK result plays error.wav and shows "----" and "Desconocido". A non-empty result
    ''' is trimmed to its last four characters, used as the USUARIOS id, and then handled according
    ''' to tipo.
    ''' </summary>
    Public Function UserIdentify(ByVal sUserFIR As String) As String
        Dim Result As String = ""
        textcompro.Text = ""
        Result = NSDK.NSDK_IdentifyUser(sUserFIR, 5)

        If Result <> "" Then
            If DBCon IsNot Nothing Then
                ' Closing first lets the Open below succeed even if an earlier call exited with
                ' the connection still open.
                DBCon.Close()

            End If

            DBCon.Open()
            Result = Result
            ' Only the last four characters are kept as the user id, for example "00000123"
            ' becomes "0123".
            Result = Microsoft.VisualBasic.Right(Result, 4)


            textcompro.Text = Result

            Dim DBCommand As New MySqlCommand
            DBCommand.Connection = DBCon
            DBCommand.CommandText = "SELECT * FROM USUARIOS where id = @id"
            DBCommand.Parameters.AddWithValue("@id", Result)
            DBCommand.CommandType = CommandType.Text
            Dim DBReader As IDataReader
            Try
                DBReader = DBCommand.ExecuteReader
            Catch
                ListBox1.Items.Add("Error " & Err.Description)

                ' Exiting here leaves DBCon open. The next call's close-then-open restores it.
                Exit Function
            End Try

            ' If several rows match, the last one's name wins. If none match, textcompro2 is
            ' left empty.
            textcompro2.Text = ""
            Do While DBReader.Read()
                textcompro2.Text = DBReader.Item("Nombre") & " " & DBReader.Item("Apellidos")
            Loop
            DBReader = Nothing
            eos = ""
            ' tipo decides the action. "Comprobacion" only shows the result box, "Fichaje" and
            ' "Incidencia" both record through anotar_fichaje with no time, and "Zona" starts a
            ' user session. Any other value is shown in a message box.
            Select Case tipo
                Case "Comprobacion"
                    GroupBox1.Visible = True
                Case "Fichaje"
                    anotar_fichaje(Result, "")
                Case "Incidencia"
                    anotar_fichaje(Result, "")
                ' Zona mode disables ten toolbar buttons but leaves the strip enabled, and
                ' relabels Button12 as the exit from the user zone.
                Case "Zona"
                    id_usuario_z = Result
                    nombre_usuario_z = textcompro2.Text
                    zona_Activa = True
                    Usuario_z.Text = nombre_usuario_z
                    pusuario.Visible = True
                    ToolStripLabel6.Enabled = False
                    ToolStripLabel5.Enabled = False
                    ToolStripLabel2.Enabled = False
                    ToolStripLabel1.Enabled = False
                    ToolStripLabel7.Enabled = False
                    ToolStripButton10.Enabled = False
                    ToolStripButton11.Enabled = False
                    ToolStripButton13.Enabled = False
                    ToolStripButton17.Enabled = False
                    ToolStripButton16.Enabled = False
                    ToolStrip1.Enabled = True

                    Button12.Text = "Salir de 'Zona Usuario'"
                Case Else
                    MsgBox(tipo)
            End Select
            ' Sounds are loaded from the Resources folder beside the executable. Player errors are
            ' swallowed so that a missing file does not stop identification.
            Dim cio As String = ""
            Try
                Select Case eos
                    Case "Entrada"
                        cio = Application.StartupPath & "\Resources\entrada.wav"
                    Case "Salida"
                        cio = Application.StartupPath & "\Resources\salida.wav"
                    Case Else
                        cio = Application.StartupPath & "\Resources\reconocida.wav"
                End Select

                axwindowsmediaplayer1.URL = cio
                axwindowsmediaplayer1.controls.play()
            Catch

            End Try
        Else
            Try
                Dim cio As String = Application.StartupPath & "\Resources\error.wav"
                axwindowsmediaplayer1.URL = cio
                axwindowsmediaplayer1.controls.play()
            Catch

            End Try
            textcompro.Text = "----"
            textcompro2.Text = "Desconocido"
        End If
        ' Runs for both matched and unmatched prints.
        DBCon.Close()
    End Function
    ''' <summary>
    ''' Lists punches on fich_man between fechalistados1 and fechalistados2, passed as text, into
    ''' DataGrid4. The user code is the text before the first space of the selected list item, for
    ''' example "0123 Ana" gives "0123". Index 0 lists every user.
    ''' </summary>
    Public Sub showgridmanual()
        Dim apa As Integer
        Dim sin As Integer = 1
        Dim cur As Integer
        Dim sFIR As String
        With fich_man
            Dim DBCommand As New MySqlCommand
            If DBCon IsNot Nothing Then
                DBCon.Close()

            End If

            DBCon.Open()
            DBCommand.Connection = DBCon
            Dim aa As Integer
            ' A user list item must be selected, otherwise SelectedItem.ToString fails.
            aa = Len(.usuarioslistados.SelectedItem.ToString)
            For cur = 1 To aa
                sFIR = Mid(.usuarioslistados.SelectedItem.ToString, cur, 1)
                If sFIR = " " Then
                    Dim hh As Integer
                    hh = cur - 1
                    sFIR = Mid(.usuarioslistados.SelectedItem.ToString, 1, hh)

                    Exit For
                End If
            Next
            If .usuarioslistados.SelectedIndex = 0 Then
                DBCommand.CommandText = "SELECT * FROM fichajes where fecha between @fecha1 And @fecha2  order by Fecha ASC, Hora ASC"
            Else

                DBCommand.CommandText = "SELECT id,usuario,fecha,hora,ES FROM fichajes where (codusuario = @codusuario)and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
                DBCommand.Parameters.AddWithValue("@codusuario", sFIR)
            End If
            DBCommand.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            DBCommand.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)
            DBCommand.CommandType = CommandType.Text
            DBCommand.Connection = DBCon

            Dim adapter1 As New MySqlDataAdapter(DBCommand)


            Dim ds1 As New DataSet()
            adapter1.Fill(ds1)
            .DataGrid4.DataSource = ds1.Tables(0).DefaultView
            ' apa is half the row count, rounded up, and Esp is two spaces when the count is odd.
            ' For example, 7 rows give apa 4 and Esp "  ", while 6 rows give 3 and "". Each
            ' division result is a whole number, so the Integer conversion does no rounding.
            Dim Anchura As Integer = .DataGrid4.RowCount
            Dim Esp As String

            If Anchura Mod 2 = 0 Then
                apa = Anchura / 2
                Esp = ""
            Else
                apa = (Anchura + 1) / 2
                Esp = "  "

            End If
            Dim DBCommand2 As New MySqlCommand
            DBCommand2.Connection = DBCon
            If .usuarioslistados.SelectedIndex = 0 Then
                DBCommand2.CommandText = "SELECT * FROM fichajes where fecha between @fecha1 And @fecha2  order by Fecha ASC, Hora ASC"
            Else

                DBCommand2.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes where (codusuario = '" & .usuarioslistados.SelectedIndex & "')and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, Hora ASC"
            End If
            DBCommand2.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            DBCommand2.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)
            DBCommand2.CommandType = CommandType.Text
            Dim DBReader2 As IDataReader
            Try
                DBReader2 = DBCommand2.ExecuteReader
            Catch
                MsgBox("Error " & Err.Description)
                Exit Sub
            End Try

            DBReader2 = Nothing
            DBCon.Close()
        End With
    End Sub
    ''' <summary>
    ''' Lists incidents between fechalistados3 and fechalistados4 into DGinci, using the same
    ''' selection and code extraction as showgridmanual. It then narrows the first two columns and
    ''' highlights incidents that have no end time.
    ''' </summary>
    Public Sub showgridmanual_incidencias()
        Dim sin As Integer = 1
        Dim cur As Integer
        Dim sFIR As String
        With fich_man
            Dim DBCommand As New MySqlCommand
            If DBCon IsNot Nothing Then
                DBCon.Close()

            End If

            DBCon.Open()
            DBCommand.Connection = DBCon
            Dim aa As Integer
            aa = Len(.usuarioslistados.SelectedItem.ToString)
            For cur = 1 To aa
                sFIR = Mid(.usuarioslistados.SelectedItem.ToString, cur, 1)
                If sFIR = " " Then
                    Dim hh As Integer
                    hh = cur - 1
                    sFIR = Mid(.usuarioslistados.SelectedItem.ToString, 1, hh)

                    Exit For
                End If
            Next
            If .usuarioslistados.SelectedIndex = 0 Then
                DBCommand.CommandText = "SELECT * FROM incidencias where fecha between @fecha1 And @fecha2"


            Else

                DBCommand.CommandText = "SELECT id,codusuario,usuario,fecha,hora_inicio,hora_final,incidencia,nombre_incidencia FROM incidencias where (codusuario = @codusuario)and (fecha between @fecha1 And @fecha2)"
                DBCommand.Parameters.AddWithValue("@codusuario", sFIR)
            End If
            DBCommand.Parameters.AddWithValue("@fecha1", .fechalistados3.Text)
            DBCommand.Parameters.AddWithValue("@fecha2", .fechalistados4.Text)
            DBCommand.CommandType = CommandType.Text
            DBCommand.Connection = DBCon

            Dim adapter1 As New MySqlDataAdapter(DBCommand)


            Dim ds1 As New DataSet()
            adapter1.Fill(ds1)
            .DGinci.DataSource = ds1.Tables(0).DefaultView
            .DGinci.Columns(0).Width = 30
            .DGinci.Columns(1).Width = 30
            Dim cur2 As Integer
            Dim aa2 As String
            Dim bb As Integer
            bb = .DGinci.RowCount - 1
            ' With zero rows, bb is -1 and the loop does not run.
            For cur2 = 0 To bb
                ' In the per-user query, cell 5 is hora_final. A database null converts to "", so
                ' an incident with no end time is relabelled "Abierta" and drawn white on red.
                aa2 = .DGinci.Rows(cur2).Cells(5).Value.ToString
                If aa2 = "" Then
                    .DGinci.Rows(cur2).Cells(5).Value = "Abierta"
                    .DGinci.Rows(cur2).DefaultCellStyle.BackColor = Color.Red
                    .DGinci.Rows(cur2).DefaultCellStyle.ForeColor = Color.White
                Else
                    .DGinci.Rows(cur2).DefaultCellStyle.BackColor = Color.White
                    .DGinci.Rows(cur2).DefaultCellStyle.ForeColor = Color.Black
                End If
            Next


            DBCon.Close()

        End With
    End Sub
    ''' <summary>
    ''' Takes the USUARIOS id directly instead of a fingerprint. The time passed in reaches
    ''' anotar_fichaje only in "Fichaje" mode. Unlike UserIdentify, this method has no "Zona" case
    ''' and plays no sound.
    ''' </summary>
    Public Function UserIdentifymanual(ByVal sUserFIR As String, Optional ByVal hora As String = "") As String

        If DBCon IsNot Nothing Then
            DBCon.Close()

        End If

        DBCon.Open()

        Dim DBCommand As New MySqlCommand
        DBCommand.Connection = DBCon
        DBCommand.CommandText = "SELECT * FROM USUARIOS where id = @id"
        DBCommand.Parameters.AddWithValue("@id", sUserFIR)
        DBCommand.CommandType = CommandType.Text
        Dim DBReader As IDataReader
        Try
            DBReader = DBCommand.ExecuteReader
        Catch
            ListBox1.Items.Add("Error " & Err.Description)

            Exit Function
        End Try

        ' The text boxes are not cleared first, so an id with no matching row leaves the previous
        ' person's values showing.
        Do While DBReader.Read()
            textcompro.Text = sUserFIR
            textcompro2.Text = DBReader.Item("Nombre") & " " & DBReader.Item("Apellidos")
        Loop
        DBReader = Nothing

        Select Case tipo
            Case "Comprobacion"
                GroupBox1.Visible = True
            Case "Fichaje"
                anotar_fichaje(sUserFIR, hora)
            Case "Incidencia"
                anotar_fichaje(sUserFIR, "")
            Case Else

                MsgBox(tipo)
        End Select
        DBCon.Close()
    End Function
    Private Sub AltaDeUsuarioToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

End Class
