Imports MySql.Data.MySqlClient
Imports System.Web
Imports System.IO
Imports System.Management


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Label2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub ToolStripProgressBar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripProgressBar1.Click

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


    End Sub

    
    Private Sub CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListadoDeFichajesTotalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

    End Sub
    ''' <summary>
    ''' Captures fingerprints in a loop until CancelCapture becomes True. The inner loop polls
    ''' objDevice.CheckFinger and pumps window messages until a finger is present. A new capture is
    ''' taken only while Timer3 is off. Timer3 is switched on after each identification, so captures
    ''' are spaced by Timer3's tick cycle.
    ''' </summary>
    Private Sub Button3_Click_1()

        ' The flag is reset on entry so the loop runs. Only code that sets CancelCapture to True,
        ' reached through the DoEvents calls below, can end it.
        CancelCapture = False
        While CancelCapture <> True
            Do While objDevice.CheckFinger = 0
                ' DoEvents keeps the form responsive during the busy wait. It is also what lets
                ' other handlers run and change CancelCapture or Timer3.
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' Capture from the sensor (get only single finger).
            If Timer3.Enabled = False Then
                textcompro.Text = ""
                ' tipo is set before UserIdentify runs, which marks this capture as a clock-in.
                ' ToolStripButton4_Click calls the same routine with "Comprobacion" instead.
                tipo = "Fichaje"
                Dim respuesta As String = ""
                respuesta = NSDK.NSDK_GetHuella()
                UserIdentify(respuesta)
                ' Enabling Timer3 blocks further captures until Timer3_Tick turns it off again
                ' after its count reaches 3.
                Timer3.Enabled = True
            End If
        End While
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The check state is saved to the Hamster2 setting and copied to the configuracion form's
        ' CheckBox2, so both forms show the same choice. Checking starts the reader with
        ' iniciar_bar. Unchecking only logs a line to ListBox1.
        My.Settings.Hamster2 = CheckBox1.CheckState
        configuracion.CheckBox2.CheckState = CheckBox1.CheckState
        My.Settings.Save()
        If CheckBox1.Checked = True Then
            iniciar_bar()
        Else
            ListBox1.Items.Add("No Hamster II!")
        End If

    End Sub

    Private Sub ConfiguracionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Both pairs must match: pwa1 with pwa2 for the administrator code, and pwy1 with pwu2 for
        ' the user code. If either pair differs, nothing is saved.
        If pwa1.Text = pwa2.Text And pwy1.Text = pwu2.Text Then
            My.Settings.cod_usu = pwu2.Text
            My.Settings.cod_Admin = pwa1.Text
            My.Settings.Save()
            Dim enc As New encriptador
            ' FileMode.Create truncates any existing coda.dp, so the file holds only the newly
            ' encrypted administrator code.
            Dim rutamod As String = "c:\infodcpr2\configuracion\coda.dp"
            Dim cadena As String = enc.EncriptarCadena(My.Settings.cod_Admin)
            Dim fil As FileStream = File.Open(rutamod, FileMode.Create, FileAccess.Write)
            Dim write As StreamWriter = New StreamWriter(fil)
            write.Write(cadena)
            write.Close()
            ' The same administrator code is also stored in the CONFIGURACION table under id 7.
            ' The user code below goes under id 9.
            UPDATE_CONFIGURACION(pwa1.Text, 7)

            ' codu.dp is rewritten the same way with the encrypted user code.
            rutamod = "c:\infodcpr2\configuracion\codu.dp"
            Dim cadena1 As String = enc.EncriptarCadena(My.Settings.cod_usu)
            Dim fil1 As FileStream = File.Open(rutamod, FileMode.Create, FileAccess.Write)
            Dim write1 As StreamWriter = New StreamWriter(fil1)
            write1.Write(cadena1)
            write1.Close()
            UPDATE_CONFIGURACION(pwu2.Text, 9)

            ' pass_Ad and pass_usu are the values Button3_Click_1 compares typed codes against, so
            ' new codes take effect right away without a restart.
            pass_Ad.Text = pwa2.Text
            pass_usu.Text = pwu2.Text
            GroupBox3.Visible = False
            MsgBox("Memorizado")

        Else
            MsgBox("Los passwords no coinciden")
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Locks the system by disabling the toolbars, the two employee buttons and
        ' ToolStripButton17, and by showing the login group GroupBox2. Only a successful code in
        ' Button3_Click_1 undoes this.
        ToolStripLabel6.Enabled = False
        ToolStrip1.Enabled = False
        GroupBox2.Visible = True
        GroupBox4.Visible = False
        Button6.Enabled = False
        Button7.Enabled = False
        ToolStripButton17.Enabled = False
        ' An idioma outside 0 to 3 leaves est_Sis unchanged.
        Select Case idioma
            Case 0
                est_Sis.Text = "Sistema Bloqueado"

            Case 1
                est_Sis.Text = "System Locked"
            Case 2
                est_Sis.Text = "System Locked"
            Case 3
                est_Sis.Text = "Sistema Bloquejat"
        End Select
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' Rb1 selects the administrator login, checked against pass_Ad. Otherwise the typed code
        ' is checked against pass_usu. On success the login group is hidden and the typed code is
        ' cleared. On failure the code stays in the box and only a message appears.
        If Rb1.Checked Then

            If pass_usu_Ad.Text = pass_Ad.Text Then
                ' An administrator gets every toolbar, including ToolStripLabel6 and its buttons
                ' 16 and 17.
                ToolStripLabel6.Enabled = True
                ToolStrip1.Enabled = True
                
                Select Case idioma
                    Case 0
                        est_Sis.Text = "Sistema de Administrador"
                        id.Text = "Administrador"
                    Case 1
                        est_Sis.Text = "System Administrator"
                        id.Text = "Administrator"
                    Case 2
                        est_Sis.Text = "System Administrator"
                        id.Text = "Administrator"
                    Case 3
                        est_Sis.Text = "Sistema d'Administrador"
                        id.Text = "Administrador"
                End Select
                pass_usu_Ad.Text = ""
                GroupBox2.Visible = False
                GroupBox4.Visible = True
                Button6.Enabled = True
                Button7.Enabled = True
                ToolStripButton17.Enabled = True
                ToolStripButton16.Enabled = True
            Else
                ' For an idioma outside 0 to 3, a failed login shows no message at all.
                Select Case idioma
                    Case 0
                        MsgBox("Codigo de Adminstrador erroneo")
                    Case 1
                        MsgBox("wrong Admins Code")
                    Case 2
                        MsgBox("falsch Admins Code")
                    Case 3
                        MsgBox("Codi de adminstrador erroni")
                End Select
            End If
        Else
            If pass_usu_Ad.Text = pass_usu.Text Then
                ToolStripButton17.Enabled = False
                ToolStripButton16.Enabled = False
                ' A user session keeps ToolStripLabel6 and ToolStripButton16 disabled while the
                ' main toolbar is enabled.
                ToolStripLabel6.Enabled = False
                ToolStrip1.Enabled = True
                Select Case idioma
                    Case 0
                        est_Sis.Text = "Sistema de Usuario"
                        id.Text = "Usuario"
                    Case 1
                        est_Sis.Text = "System User"
                        id.Text = "User"
                    Case 2
                        est_Sis.Text = "System User"
                        id.Text = "User"
                    Case 3
                        est_Sis.Text = "Sistema d'Usuari"
                        id.Text = "Usuari"
                End Select
                ' ToolStripButton17 stays available to a plain user only when the usu_acc_fichman
                ' setting is exactly "1". Any other value disables it.
                If My.Settings.usu_acc_fichman = "1" Then
                    ToolStripButton17.Enabled = True
                Else
                    ToolStripButton17.Enabled = False
                End If
                GroupBox2.Visible = False
                GroupBox4.Visible = True
                pass_usu_Ad.Text = ""
                Button6.Enabled = True
                Button7.Enabled = True
            Else

                Select Case idioma
                    Case 0
                        MsgBox("Codigo de Usuario erroneo")
                    Case 1
                        MsgBox("User Code wrong")
                    Case 2
                        MsgBox("User Code wrong")
                    Case 3
                        MsgBox("Codi d'usuari erroni")
                End Select
            End If

        End If


    End Sub

    Private Sub ConsolaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        Dim response As String
        ' The expected console code comes from the current date and hour, with slashes removed and
        ' converted to hexadecimal. It therefore changes every hour and needs no stored password.
        Dim vals As String = Now.Date & Now.Hour
        vals = Replace(vals, "/", "")
        Dim hexvalue As String = Hex(vals)
        ' An idioma outside 0 to 3 shows no prompt, so response stays empty.
        Select Case idioma
            Case 0
                response = InputBox("Por favor introduzca el codigo de acceso a la Consola." & vbCrLf & "Solicitelo a Velnenix si no lo tiene.", _
                "Codigo de Acceso a Consola", "")
            Case 1
                response = InputBox("Please enter the confirmation code", "Password")
            Case 2
                response = InputBox("Bitte geben Sie den Zugangscode an die Konsole." & vbCrLf & "Apply to Velnenix wenn es nicht.", _
                "Console Access Code", "")
            Case 3
                response = InputBox("Introduïu el codi d'accés a la consola." & vbCrLf & "demaneu al Velnenix si no en té.", _
                "Codi d'Accés a consola", "")
        End Select


        ' The consola log box is seeded with two time-stamped lines before the dialog opens. The
        ' form is re-enabled after ShowDialog returns.
        If response = hexvalue Then
            consola.TextBox2.Text = Now.ToString & " -> Consola Iniciada"
            consola.TextBox2.Text = consola.TextBox2.Text & vbCrLf & Now.ToString & " -> Esperando comando..."
            consola.ShowDialog()
            Enabled = True
        Else
            MsgBox("Codigo de Acceso a Consola Erroneo")
        End If

    End Sub
   
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Counts ticks while Timer3 runs. Starting from 0, three ticks raise tiempo to 3. The
        ' fourth tick stops the timer and resets tiempo to 0, so the capture loop waits four
        ' intervals between identifications.
        If tiempo = 3 Then
            Timer3.Enabled = False
            tiempo = 0
        Else
            tiempo = tiempo + 1
        End If

    End Sub



    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' A double-click empties the whole message log. There is no confirmation.
        ListBox1.Items.Clear()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub FichajesEIncidenciasManualesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

   

    Private Sub IntroducirLaIDDeLicenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Whatever the box returns is saved. Cancelling the InputBox returns an empty string, and
        ' that overwrites the stored ID_licencia.
        My.Settings.ID_licencia = InputBox("Solicitelo a Velnenix." & vbCrLf & "Su ID de Licencia le conectara con nuestra 'Area Privada'.", "Introducir su ID de Licencia", "")
        My.Settings.Save()


    End Sub

    Private Sub NotificarDeUnErrorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mens As String

        ' The description goes to gestion_de_error even when it is empty, for example after
        ' Cancel.
        mens = InputBox("Describa por favor que operacion estaba realizando cuando aparecio el error." & vbCrLf & "Describanos que Error le aparecio. " & vbCrLf & "Su error quedará archivado en nuestra 'Area Privada', podra acceder para ver su evolucion.", "Notificar un Error", "")
        gestion_de_error(mens)

    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' empleadostrabajando fills the empleact data before it opens. ToolStripButton10 does the
        ' same.
        empleadostrabajando()
        Dim point As System.Drawing.Point
        ' Each dialog opens 209 pixels right of and 25 pixels below the main form's top-left
        ' corner. A form at (100, 50) places the dialog at (309, 75).
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        empleact.Location = point
        empleact.ShowDialog()
        Enabled = True

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' empleadosincidencia must run before empleinci is shown, since the dialog only displays
        ' what it prepares.
        empleadosincidencia()
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        empleinci.Location = point
        empleinci.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ImpresoraDePartesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Updates the company record on the external database. The row is chosen by the ID_IAE
    ''' setting. Values are passed as parameters, so quotes in names or addresses need no escaping.
    ''' </summary>
    Public Sub update_empresa_iad(ByVal laempresa As String, ByVal nif As String, ByVal direccion As String, ByVal telefono As String, ByVal email As String, ByVal ciudad As String)

        ' The connection is closed first so Open starts clean. If Open throws, including when
        ' dbCon_ext has not been created yet, Conexion_externa is called instead to set up the
        ' external connection.
        If dbCon_ext IsNot Nothing Then
            dbCon_ext.Close()
        End If
        Try
            dbCon_ext.Open()

        Catch ex As Exception
            Conexion_externa()
        End Try
     

        Dim strSql As String
        Try
            strSql = "update iadbdc946111b3 set ciudad = @ciudad, email = @email, empresa_t= @empresa_t, nif = @nif, direccion = @direccion, telefono= @telefono Where id = @id"
            Dim Comando As MySqlCommand = New MySqlCommand
            Comando.CommandText = strSql
            Comando.CommandType = CommandType.Text
            Comando.Connection = dbCon_ext
            Comando.Parameters.AddWithValue("@ciudad", ciudad)
            Comando.Parameters.AddWithValue("@email", email)
            Comando.Parameters.AddWithValue("@empresa_t", laempresa)
            Comando.Parameters.AddWithValue("@nif", nif)
            Comando.Parameters.AddWithValue("@direccion", direccion)
            Comando.Parameters.AddWithValue("@telefono", telefono)
            Comando.Parameters.AddWithValue("@id", My.Settings.ID_IAE)
            ' Any failure of the update is caught and dropped, so the caller is never told whether
            ' the row changed.
            Comando.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        dbCon_ext.Close()
    End Sub
    Public Sub update_empresa(ByVal empresa As String, ByVal nif As String, ByVal direccion As String, ByVal telefono As String, ByVal email As String, ByVal ciudad As String)

        ' Unlike update_empresa_iad, this works on the local DBCon, always targets the empresa row
        ' with ID 1, and lets exceptions reach the caller.
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        Dim strSql As String
        strSql = "update empresa set email = @email, empresa= @empresa, nif = @nif, direccion = @direccion, telefono= @telefono, ciudad= @ciudad Where ID = '1'"
        Dim Comando As MySqlCommand = New MySqlCommand
        Comando.CommandText = strSql
        Comando.CommandType = CommandType.Text
        Comando.Connection = DBCon
        Comando.Parameters.AddWithValue("@email", email)
        Comando.Parameters.AddWithValue("@empresa", empresa)
        Comando.Parameters.AddWithValue("@nif", nif)
        Comando.Parameters.AddWithValue("@direccion", direccion)
        Comando.Parameters.AddWithValue("@telefono", telefono)
        Comando.Parameters.AddWithValue("@ciudad", ciudad)
        Comando.ExecuteNonQuery()
        DBCon.Close()

    End Sub


    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Path_Destino As String = ""
        ' The file is saved to a fixed path and then opened with whatever program Windows
        ' associates with .rar. A failure to start that program is ignored.
        Path_Destino = "c:\infoDCPR2\AdaptadorW7.rar"

        Call Descargar_Archivo("https://www.velnenix.example/files/AdaptadorW7.rar", Path_Destino)
        Try
            System.Diagnostics.Process.Start("c:\infoDCPR2\AdaptadorW7.rar")
        Catch
        End Try


    End Sub
    Function Descargar_Archivo(ByVal Url As String, ByVal Path_Destino As String) As Boolean
        ' Returns True only when the download raised no error. Empty or Nothing arguments exit
        ' early with the default False.
        Dim Resultado As Boolean
        If Url = Nothing Or Path_Destino = Nothing Then
            Exit Function
        End If
        ' Dir returns an empty string when the file is missing, so a non-zero length means a
        ' previous copy exists. It is deleted first so the download does not fail on an existing
        ' file.
        If Len(Dir(Path_Destino)) <> 0 Then
            ' Si el archivo ya existe se borra para no generar un error  
            Kill(Path_Destino)
        End If
        ' From here on, errors set Err instead of throwing. A failed download shows
        ' Err.Description and returns False, and Err.Clear stops the error from lingering for
        ' later checks.
        On Error Resume Next
        My.Computer.Network.DownloadFile(Url, Path_Destino)
        If Err.Number = 0 Then
            Resultado = True
        Else
            MsgBox(Err.Description)
        End If
        Err.Clear()
        Return Resultado
    End Function
    Private Sub AxWindowsMediaPlayer1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SolicitarAsistenciaTecnicaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            MsgBox("Por favor, antes de hacer clic sobre 'Soporte Tecnico' llame por telefono para solicitar asistencia. 900 000 000", MsgBoxStyle.Information)

            ' Starts soportedp.exe from the program folder, minimized but focused. If the file is
            ' missing, the exception is caught and its full text is shown.
            Shell(Application.StartupPath & "\soportedp.exe", AppWinStyle.MinimizedFocus)

        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        ' Each ToolStripLabel works as an expand or collapse header. Its Checked flag records
        ' whether its group of buttons is shown, and each click flips both together. This label
        ' owns buttons 1 to 4.
        If ToolStripLabel1.Checked = False Then
            ToolStripLabel1.Checked = True
            ToolStripButton2.Visible = True
            ToolStripButton1.Visible = True
            ToolStripButton3.Visible = True
            ToolStripButton4.Visible = True
        Else
            ToolStripLabel1.Checked = False
            ToolStripButton1.Visible = False
            ToolStripButton2.Visible = False
            ToolStripButton3.Visible = False
            ToolStripButton4.Visible = False

        End If
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        ' Same toggle for buttons 5 and 6, which open departamentos and secciones.
        If ToolStripLabel2.Checked = False Then
            ToolStripLabel2.Checked = True
            ToolStripButton5.Visible = True
            ToolStripButton6.Visible = True
        Else
            ToolStripLabel2.Checked = False
            ToolStripButton5.Visible = False
            ToolStripButton6.Visible = False

        End If
    End Sub

    Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click
        ' Same toggle for buttons 7 to 10, the clock-in listings and the list of working
        ' employees.
        If ToolStripLabel3.Checked = False Then
            ToolStripLabel3.Checked = True
            ToolStripButton7.Visible = True
            ToolStripButton8.Visible = True
            ToolStripButton9.Visible = True
            ToolStripButton10.Visible = True
        Else
            ToolStripLabel3.Checked = False
            ToolStripButton7.Visible = False
            ToolStripButton8.Visible = False
            ToolStripButton9.Visible = False
            ToolStripButton10.Visible = False


        End If
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        ' Same toggle for buttons 11 to 13.
        If ToolStripLabel4.Checked = False Then
            ToolStripLabel4.Checked = True
            ToolStripButton11.Visible = True
            ToolStripButton12.Visible = True
            ToolStripButton13.Visible = True

        Else
            ToolStripLabel4.Checked = False
            ToolStripButton11.Visible = False
            ToolStripButton12.Visible = False
            ToolStripButton13.Visible = False

        End If

    End Sub

    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click
        ' Same toggle for buttons 14 and 15. Button 15 opens the schedule list.
        If ToolStripLabel5.Checked = False Then
            ToolStripLabel5.Checked = True
            ToolStripButton14.Visible = True
            ToolStripButton15.Visible = True

        Else
            ToolStripLabel5.Checked = False
            ToolStripButton14.Visible = False
            ToolStripButton15.Visible = False

        End If

    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click


        ' llenarnumhorarios fills the schedule data first. The dialog then opens with GroupBox1
        ' shown and GroupBox2 hidden.
        llenarnumhorarios()

        listhorarios.GroupBox1.Visible = True
        listhorarios.GroupBox2.Visible = False
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        listhorarios.Location = point
        listhorarios.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ToolStripLabel6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel6.Click
        ' Same toggle for buttons 16 to 18. Button3_Click_1 enables this label only for an
        ' administrator.
        If ToolStripLabel6.Checked = False Then
            ToolStripLabel6.Checked = True
            ToolStripButton16.Visible = True
            ToolStripButton17.Visible = True
            ToolStripButton18.Visible = True

        Else
            ToolStripLabel6.Checked = False
            ToolStripButton16.Visible = False
            ToolStripButton17.Visible = False
            ToolStripButton18.Visible = False

        End If
    End Sub

   
    
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

  
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim marcar_sin_huella As String
        ' The flag comes from usuarios.CheckBox1 before the dialog opens, so it reflects the box
        ' as it was left the last time usuarios was shown. It is passed as "1" or "0" to showgrid.
        If usuarios.CheckBox1.Checked Then
            marcar_sin_huella = "1"
        Else
            marcar_sin_huella = "0"
        End If

        showgrid(marcar_sin_huella)
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)

        usuarios.Location = point
        usuarios.ShowDialog()

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        ' The hire date defaults to today, written as a four-digit year, month and day joined by
        ' hyphens.
        altausuario.faltaalta.Text = Format(Now.Date, "yyyy-MM-dd")

        llenardepartamentos()

        llenarseccionesalta()
        llenarnumhorariosalta()
        ' Timer_Reconexion_huellas is switched off before the new-user dialog opens and is not
        ' switched back on in this handler.
        Timer_Reconexion_huellas.Enabled = False
        ultid()

        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        altausuario.Location = point
        ' reclamado is set to "alta" so code elsewhere can tell the dialog was opened for a new
        ' user.
        configuracion.reclamado = "alta"
        altausuario.ShowDialog()
        Enabled = True

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' SHOWDATA2, showgrid2 and ultid2 prepare the departamentos dialog before it is shown.
        SHOWDATA2()
        showgrid2()
        ultid2()
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        departamentos.Location = point
        departamentos.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        textcompro.Text = ""
        ' A single check capture. tipo is "Comprobacion" instead of "Fichaje", and unlike the
        ' capture loop it neither waits for a finger nor starts Timer3.
        tipo = "Comprobacion"
        Dim respuesta As String = ""
        respuesta = NSDK.NSDK_GetHuella()
        UserIdentify(respuesta)


    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Departments are loaded first because the secciones dialog needs them.
        llenardepartamentos()
        ultid3()
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        secciones.Location = point
        secciones.ShowDialog()
        Enabled = True

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)

        llenardepartamentos()
        ' When zona_Activa is set, the user list is reduced to a "0 - " entry at index 0 and the
        ' zone user at index 1. Index 1 is selected and the user, department and section filters
        ' are locked. Otherwise the filters are enabled and llenarusuarios fills the full list.
        If zona_Activa Then
            listfich.usuarioslistados.Items.Clear()
            listfich.usuarioslistados.Items.Add("0 - ")
            listfich.usuarioslistados.Items.Add(id_usuario_z & " - " & nombre_usuario_z)

            listfich.usuarioslistados.SelectedIndex = 1
            listfich.usuarioslistados.Enabled = False
            listfich.departamento.Enabled = False

            listfich.seccion.Enabled = False

        Else
            listfich.usuarioslistados.Enabled = True
            listfich.departamento.Enabled = True
            listfich.seccion.Enabled = True
            llenarusuarios()

        End If

       
        ' The previous results grid is cleared so an earlier listing is not shown when the dialog
        ' reopens.
        listfich.DataGrid4.DataSource = Nothing
        listfich.Location = point

        listfich.ShowDialog()
        Enabled = True

    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' Same zone rule as the listfich dialog, but departments and sections are loaded in both
        ' branches.
        If zona_Activa Then
            llenardepartamentos()
            llenarseccioneslistado()
            fichemp.usuariosempa.Items.Clear()
            fichemp.usuariosempa.Items.Add("0 - ")
            fichemp.usuariosempa.Items.Add(id_usuario_z & " - " & nombre_usuario_z)

            fichemp.usuariosempa.SelectedIndex = 1
            fichemp.usuariosempa.Enabled = False
            fichemp.departamento.Enabled = False

            fichemp.seccion.Enabled = False

        Else
            fichemp.usuariosempa.Enabled = True
            fichemp.departamento.Enabled = True
            fichemp.seccion.Enabled = True
            llenarusuarios()
            llenardepartamentos()
            llenarseccioneslistado()

        End If
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        fichemp.DataGrid4.DataSource = Nothing
        fichemp.Location = point


        fichemp.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        llenardepartamentos()
        ' Same zone restriction. In the non-zone branch, the user list is not refilled here and
        ' keeps whatever items it already holds.
        If zona_Activa Then
            fichtotal.usuarioslistados.Items.Clear()
            fichtotal.usuarioslistados.Items.Add("0 - ")
            fichtotal.usuarioslistados.Items.Add(id_usuario_z & " - " & nombre_usuario_z)

            fichtotal.usuarioslistados.SelectedIndex = 1
            fichtotal.usuarioslistados.Enabled = False
            fichtotal.departamento.Enabled = False

            fichtotal.seccion.Enabled = False

        Else
            fichtotal.usuarioslistados.Enabled = True
            fichtotal.departamento.Enabled = True
            fichtotal.seccion.Enabled = True

        End If
        fichtotal.DataGrid4.DataSource = Nothing
        fichtotal.Location = point
        fichtotal.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' Same as Button6_Click_1: fills the working-employee data, then shows empleact at the
        ' standard offset.
        empleadostrabajando()
        Dim point As System.Drawing.Point
        point = New Point(Me.Location.X + 209, Me.Location.Y + 25)
        empleact.Location = point
        empleact.ShowDialog()
        Enabled = True
    End Sub


    Private Sub ToolStripLabel7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel7.Click
        ' Same toggle for buttons 19 and 20.
        If ToolStripLabel7.Checked = False Then
            ToolStripLabel7.Checked = True
            ToolStripButton19.Visible = True
            ToolStripButton20.Visible = True
        Else
            ToolStripLabel7.Checked = False
            ToolStripButton19.Visible = False
            ToolStripButton20.Visible = False

        End If
    End Sub
End Class
