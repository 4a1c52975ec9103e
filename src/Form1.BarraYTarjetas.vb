' Handles the main form's toolbar buttons and the RFID card reader that drives clock-ins. Most
' buttons open a modal dialog placed at a fixed offset from this form, fill its data first where
' needed, and re-enable the form afterwards. Two toggle buttons show or hide groups of extra
' buttons. Timer4 polls the reader through leer_tarjeta while the shared en_ello flag is clear. A
' successful read formats the card UID as hex and passes it to UserIdentifytarjeta, which looks
' the card up in USUARIOS over DBCon3 and, depending on the shared tipo value, shows a welcome
' dialog or records a clock entry; unknown cards are logged and copied into the user forms.
Imports MySql.Data.MySqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variables Globales"
    ''' <summary>
    ''' Id of the user matched by the last card lookup; UserIdentifytarjeta sets it from the
    ''' matching row and resets it to 0 for an unknown card.
    ''' </summary>
    Dim id_tarj As Integer

    'RFID'
    Private rc As Integer
    ''' <summary>
    ''' Passed to SCardGetAttrib as the ATR buffer size (64) and holds the length the call reports
    ''' back; HexDump and GetCardName both work from that returned length.
    ''' </summary>
    Private ATRLen As Integer

    ''' <summary>
    ''' Set True once SCardConnect succeeds and False when any step of a read fails.
    ''' </summary>
    Private fCardConnected As Boolean

    ' Se establece la bandera para saber si estamos leyendo el cod de tarjeta
    Private tiempo As Integer

#End Region

    ''' <summary>
    ''' ToolStripButton18 uses PrtDialog to pick a printer and copies the chosen settings into
    ''' PrintDocument1.
    ''' </summary>
    Friend WithEvents PrtDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents impre As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton22 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton23 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton24 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton25 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton26 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton27 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton28 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton29 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' ATRText, UIDText and CardNameText are cleared at the start of each read and refilled from
    ''' the card; the UIDText text becomes the database lookup key.
    ''' </summary>
    Public WithEvents ATRText As System.Windows.Forms.TextBox
    Public WithEvents CardNameText As System.Windows.Forms.TextBox
    ''' <summary>
    ''' GroupBox6 is hidden whenever a read fails.
    ''' </summary>
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents UIDText As System.Windows.Forms.TextBox

#Region "Botones Ficha Principal"
    ''' <summary>
    ''' Each dialog button places its form 209 px right and 25 px down from this form's top-left
    ''' corner, then opens it modally.
    ''' </summary>
    Private Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton19.Click
        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        CrearBD.Location = ubicacion_xy
        CrearBD.ShowDialog()
    End Sub

    Private Sub ToolStripButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton20.Click
        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        copia.Location = ubicacion_xy
        copia.ShowDialog()
    End Sub
#Region "Botones Ficha inci"
    ''' <summary>
    ''' SHOWDATAinci runs before the dialog opens so its data is ready when shown; Enabled is set
    ''' back to True after the modal dialog returns.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        SHOWDATAinci()
        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        tipoinici.Location = ubicacion_xy
        tipoinici.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ' With an active zone the user list is locked to a blank "0 - " entry plus the zone's own
        ' user, pre-selected at index 1; otherwise the list is left editable and filled by
        ' llenarusuarios.
        If zona_Activa = True Then
            Listadoinci.usuariosempa.Items.Clear()
            Listadoinci.usuariosempa.Items.Add("0 - ")
            Listadoinci.usuariosempa.Items.Add(id_usuario_z & " - " & nombre_usuario_z)
            Listadoinci.usuariosempa.SelectedIndex = 1
            Listadoinci.usuariosempa.Enabled = False
        Else
            Listadoinci.usuariosempa.Enabled = True
            llenarusuarios()
        End If


        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        ' Clearing the grid's data source makes the listing open empty instead of showing the
        ' previous result.
        Listadoinci.DataGrid4.DataSource = Nothing
        Listadoinci.Location = ubicacion_xy
        Listadoinci.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        ' empleadosincidencia prepares the employee data before empleinci opens.
        empleadosincidencia()

        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        empleinci.Location = ubicacion_xy
        empleinci.ShowDialog()
        Enabled = True
    End Sub


    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        ' ulthorario runs first so Nhorario opens with its data prepared.
        ulthorario()

        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        Nhorario.Location = ubicacion_xy
        Nhorario.ShowDialog()
        Enabled = True
    End Sub
#End Region
    ''' <summary>
    ''' Flips the check mark and shows or hides ToolStripButton21 and ToolStripButton22 together, so
    ''' both follow the check state.
    ''' </summary>
    Private Sub ToolStripLabel8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel8.Click
        If ToolStripLabel8.Checked = False Then
            ToolStripLabel8.Checked = True
            ToolStripButton21.Visible = True
            ToolStripButton22.Visible = True

        Else
            ToolStripLabel8.Checked = False
            ToolStripButton21.Visible = False
            ToolStripButton22.Visible = False
        End If
    End Sub
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        ' The stored database path is copied into the configuration dialog before it opens.
        configuracion.ruta_bd_h.Text = My.Settings.ruta_bd_h
        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        ' The department list must be filled before the stored department is chosen in it.
        llenardepartamentos_opciones()
        ' Only "1" ticks CheckBox13; any other value leaves the box as it already was.
        If My.Settings.limita_x_dep = "1" Then
            configuracion.CheckBox13.Checked = True
        End If
        If My.Settings.depa_limi <> "" Then
            ' depa_limi stores a department id (Button18); its item starts with that id.
            configuracion.departamento.SelectedIndex = configuracion.departamento.FindString(My.Settings.depa_limi & " - ")
        End If

        configuracion.Location = ubicacion_xy
        configuracion.ShowDialog()
        Enabled = True
    End Sub

    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton17.Click

        ' User and incidence lists are both filled before fich_man opens; unlike the other dialog
        ' buttons this one does not set Enabled afterwards.
        llenarusuarios()
        llenarincidencias()
        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)
        fich_man.Location = ubicacion_xy
        fich_man.ShowDialog()
    End Sub

    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton18.Click
        Dim result As DialogResult
        result = PrtDialog.ShowDialog()


        ' Only OK applies the choice: the printer name is stored in impresora_facturas, shown in
        ' the status label impre and saved at once; Cancel changes nothing.
        If result = Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrtDialog.PrinterSettings
            My.Settings.impresora_facturas = PrtDialog.PrinterSettings.PrinterName
            impre.Text = PrtDialog.PrinterSettings.PrinterName
            My.Settings.Save()

        End If
    End Sub



#End Region
#Region "Botones Ayuda"
    ''' <summary>
    ''' Same toggle pattern as ToolStripLabel8, covering the six buttons 24 to 29 at once.
    ''' </summary>
    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton23.Click
        If ToolStripButton23.Checked = False Then
            ToolStripButton23.Checked = True
            ToolStripButton24.Visible = True
            ToolStripButton25.Visible = True
            ToolStripButton26.Visible = True
            ToolStripButton27.Visible = True
            ToolStripButton28.Visible = True
            ToolStripButton29.Visible = True
        Else
            ToolStripButton23.Checked = False
            ToolStripButton24.Visible = False
            ToolStripButton25.Visible = False
            ToolStripButton26.Visible = False
            ToolStripButton27.Visible = False
            ToolStripButton28.Visible = False
            ToolStripButton29.Visible = False

        End If
    End Sub

    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        acercade.ShowDialog()
    End Sub

    Private Sub ToolStripButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton25.Click
        Try
            ' The help file path is built from AppPath; if loading fails, the full exception text
            ' goes to gestion_de_error and the short message is shown to the user.
            Help.ShowHelp(Me, AppPath & "\Resources\Ayuda VELTEVIK Retail.chm")
        Catch ex As Exception
            gestion_de_error(ex.ToString)
            MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub ToolStripButton26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton26.Click
        ' Button3 of registro is disabled before the dialog opens from here.
        registro.Button3.Enabled = False
        registro.ShowDialog()

    End Sub

    Private Sub ToolStripButton27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton27.Click
        ' Whatever the input box returns replaces ID_licencia and is saved immediately.
        My.Settings.ID_licencia = InputBox("Solicitelo a Velnenix." & vbNewLine & "Su ID de Licencia le conectara con nuestra 'Area Privada'.", "Introducir su ID de Licencia", "")
        My.Settings.Save()
    End Sub

    Private Sub ToolStripButton28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton28.Click
        Dim error_ As String
        ' The user's free-text description goes through gestion_de_error, the same routine that
        ' receives exception text elsewhere in this form.
        error_ = InputBox("Describa por favor que operacion estaba realizando cuando aparecio el error." & vbNewLine & "Describanos que Error le aparecio. " & vbNewLine & "Su error quedará archivado en nuestra 'Area Privada', podra acceder para ver su evolucion.", "Notificar un Error", "")
        gestion_de_error(error_)
    End Sub

    Private Sub ToolStripButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton29.Click
        Try

            ' The instructions are shown first, then the support program starts minimised from the
            ' startup folder; if it cannot be started, the exception text is shown.
            MsgBox("Por favor, despues de hacer clic sobre 'Soporte Tecnico' llame por telefono para solicitar asistencia. 900 000 000 o envienos el ID por email a soporte@soporte-tecnico.example", MsgBoxStyle.Information)
            Shell(Application.StartupPath & "\" & "TeamViewerQS_es.exe", AppWinStyle.MinimizedFocus)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
#End Region

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' The prompt language follows idioma (0 to 3); on Yes, salir runs before Close. Any other
        ' idioma value shows no prompt and the form stays open.
        Select Case idioma
            Case 0
                If MsgBox("¿Esta seguro de que desea salir?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    salir()
                    Me.Close()
                Else

                End If
            Case 1
                If MsgBox("Are you sure you want to exit?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    salir()
                    Me.Close()
                Else

                End If
            Case 2
                If MsgBox("Sie sind sicher, dass Sie verlassen?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    salir()
                    Me.Close()
                Else

                End If
            Case 3
                If MsgBox("Esteu segur que voleu sortir?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    salir()
                    Me.Close()
                Else

                End If
        End Select


    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        ' Hides the form rather than closing it and shows the tray icon's balloon; the argument is
        ' the balloon timeout in milliseconds.
        Me.Visible = False
        NotifyIcon1.ShowBalloonTip(30)
    End Sub

    ''' <summary>
    ''' Polls the reader on each tick; en_ello skips the tick while a read is marked as in progress,
    ''' and leer_tarjeta clears it only in its failure branch.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        ' Se pregunta el la bandera de si estamos leyendo el cod de tarjeta
        If en_ello <> True Then
            leer_tarjeta("fichaje")
        End If

    End Sub

    ''' <summary>
    ''' Reads one card: connects to the reader named in ReaderList, fetches the ATR and then the
    ''' UID, shows both as hex and hands the UID to UserIdentifytarjeta. Progress and errors are
    ''' written to OutPutList.
    ''' </summary>
    Public Sub leer_tarjeta(ByVal caso As String)
        en_ello = True

        Dim GroupName As String
        Dim mpf As Integer
        Dim shareParam As Integer
        Dim protocolParam As Integer
        Dim response(12) As Byte
        Dim lenr As Integer

        ATRText.Text = ""
        UIDText.Text = ""
        CardNameText.Text = ""

        GroupName = ReaderList.Text
        ' Shared mode lets other applications use the reader as well, and the T=1 protocol is
        ' requested; hCard receives the card handle used by the next two calls.
        shareParam = SCARD_SHARE_SHARED
        protocolParam = SCARD_PROTOCOL_T1
        ' rc is overwritten by each of the three calls, so the checks further down see the code of
        ' whichever call failed.
        rc = SCardConnect(hContext, GroupName, shareParam, protocolParam, hCard, mpf)


        If rc = SCARD_S_SUCCESS Then
            OutPutList.Items.Add(" Card has been connected Succesfully")
            fCardConnected = True

            ' ATR(LBound(ATR)) passes the first array element by reference, so the call writes
            ' into the whole array.
            ATRLen = 64
            rc = SCardGetAttrib(hCard, SCARD_ATTR_ATR_STRING, ATR(LBound(ATR)), ATRLen)
            If rc = SCARD_S_SUCCESS Then
                ATRText.Text = ATRText.Text & HexDump(ATR, ATRLen)
                ' lenr goes in as the buffer size, 12 bytes of the 13-element response array, and
                ' the value it holds afterwards sets how many bytes HexDump formats.
                lenr = 12
                rc = SCardCLGetUID(hCard, response(LBound(response)), 12, lenr)
                If rc = SCARD_S_SUCCESS Then
                    ' For UID bytes 04 A1 2B 3C the text becomes "04 A1 2B 3C " with a trailing
                    ' space, and that exact text is what USUARIOS.n_Tarjeta must hold for a match.
                    UIDText.Text = UIDText.Text & HexDump(response, lenr)
                    ' se guarda el cod de la ultima tarjeta leida
                    tarjeta_en_uso = UIDText.Text
                    If tarjeta_en_uso <> "" Then
                        UserIdentifytarjeta(tarjeta_en_uso)
                        ' When the current mode is "Incidencia", the incidence list is hidden once
                        ' the card has been handled.
                        If tipo = "Incidencia" Then
                            listinci.Hide()

                        End If

                    Else

                    End If
                    ' GetCardName writes the text box itself and also returns the same text.
                    CardNameText.Text = GetCardName()

                End If

                ' Because rc keeps the failing code, a UID failure also triggers the
                ' SCardGetAttrib and SCardConnect messages below, so OutPutList gets entries at
                ' each level above the failed step.
                If rc <> SCARD_S_SUCCESS Then
                    OutPutList.Items.Add(" Error in SCardCLGetUID")
                    OutPutList.Items.Add(HandleError(rc))
                End If
            End If

            If rc <> SCARD_S_SUCCESS Then
                OutPutList.Items.Add("Error in SCardGetAttrib")
                OutPutList.Items.Add(HandleError(rc))
            End If

        End If

        ' Any failed call among the three reaches this block: the card group is hidden, the
        ' connection flag and last card code are cleared and en_ello is released, so the next
        ' Timer4 tick reads again.
        If rc <> SCARD_S_SUCCESS Then
            GroupBox6.Visible = False
            OutPutList.Items.Add("Error in SCardConnect")
            OutPutList.Items.Add(HandleError(rc))
            fCardConnected = False
            'Si leemos y cambiamos el resultado de la rutina para leer tarjeta permitimos la lectura de las demas tarjetas
            If tarjeta_en_uso <> "" Then
                tarjeta_en_uso = ""

            Else

            End If

            en_ello = False
        End If

        ' Selecting the last entry keeps the newest message in view; at least one entry was added
        ' on either path.
        OutPutList.SelectedIndex = OutPutList.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Looks a card code up in USUARIOS and acts on each matching row according to tipo. Returns
    ''' the matched id as text, the last row's id if several match; for an unknown card or a failed
    ''' query it exits without setting a value, so the result is Nothing.
    ''' </summary>
    Public Function UserIdentifytarjeta(ByVal sUserFIR As String) As String
        Dim Lector As IDataReader
        Dim Comando As MySqlCommand
        Dim id_t As String
        ' Only an unknown card or a failed query clears the flag again inside this function. A
        ' recognised card leaves en_ello set after return.
        en_ello = True
        id_t = ""

        ' The display starts as unknown so it stays that way if no row matches.
        textcompro.Text = "----"
        textcompro2.Text = "Desconocido"
        ' DBCon3 is closed and reopened so each lookup starts from a newly opened connection.
        If DBCon3 IsNot Nothing Then
            DBCon3.Close()
        End If

        DBCon3.Open()
        Comando = New MySqlCommand
        Comando.Connection = DBCon3

        ' The card code is bound as a parameter, so its spaces and hex letters are compared
        ' literally.
        Comando.CommandText = "SELECT * FROM USUARIOS " & "where n_Tarjeta = @n_tarjeta" & ";"
        Comando.Parameters.AddWithValue("@n_tarjeta", sUserFIR)
        Comando.CommandType = CommandType.Text

        Try
            ' If the query fails, the exception text goes to ListBox1 and the connection is closed
            ' before leaving.
            Lector = Comando.ExecuteReader()
        Catch ex As Exception
            ListBox1.Items.Add(ex.ToString)
            DBCon3.Close()
            en_ello = False

            Exit Function
        End Try


        While Lector.Read()


            id_t = Lector("id")
            id_tarj = id_t
            textcompro.Text = Lector("id")
            textcompro2.Text = Lector("Nombre") & " " & Lector("apellidos")

            ' tipo is a mode shared with the rest of the form; an unexpected value is shown in a
            ' message box instead of being processed.
            Select Case tipo
                Case "Comprobacion"
                    GroupBox1.Visible = True
                    If My.Settings.mostrar_bienv = "1" Then
                        ' When temp is "1" the welcome form's Timer1 runs with the configured
                        ' number of seconds: a tiempo value of 5 gives 5 × 1000 = 5000 ms.
                        If My.Settings.temp = "1" Then

                            bienv.Timer1.Interval = Int(configuracion.tiempo.Text) * 1000
                            bienv.Timer1.Enabled = True
                        Else
                            bienv.Timer1.Enabled = False
                        End If
                        ' Data is loaded and the form and its picture refreshed before ShowDialog,
                        ' which holds the lookup until the welcome form closes.
                        cargar_Datos_para_bienv(id_t)
                        Dim ubicacion_xy As New Point(Me.Location.X + 209, Me.Location.Y + 25)

                        bienv.Location = ubicacion_xy
                        bienv.Refresh()
                        bienv.PictureBox2.Refresh()
                        bienv.ShowDialog()
                    Else

                    End If

                Case "Fichaje"
                    ' Fichaje and Incidencia record the entry the same way, with the row's id and
                    ' an empty second argument.
                    anotar_fichaje(Lector("id"), "")

                Case "Incidencia"
                    anotar_fichaje(Lector("id"), "")

                Case Else
                    MsgBox(tipo)

            End Select

        End While

        ' The reader is released and the connection closed before a sound plays or the
        ' unknown-card path runs.
        Lector = Nothing
        DBCon3.Close()

        If id_t <> "" Then
            Dim wav As String
            wav = ""
            Try
                ' eos picks the sound: "Entrada", "Salida", or a generic recognised sound for any
                ' other value; playback errors are swallowed so they do not interrupt the
                ' clock-in.
                Select Case eos
                    Case "Entrada"
                        wav = Application.StartupPath & "\Resources\entrada.wav"
                    Case "Salida"
                        wav = Application.StartupPath & "\Resources\salida.wav"
                    Case Else
                        wav = Application.StartupPath & "\Resources\reconocida.wav"
                End Select
                Try
                    axwindowsmediaplayer1.URL = wav
                    axwindowsmediaplayer1.controls.play()
                Catch

                End Try


            Catch
            End Try


        Else
            ' Unknown card: the display is reset, the code is copied into the card-number fields
            ' of altausuario and listusu, and tarjeta_en_uso and UIDText are cleared.
            id_tarj = 0
            textcompro.Text = "----"
            textcompro2.Text = "Desconocido"
            altausuario.n_tarjeta.Text = sUserFIR
            listusu.n_tarjeta.Text = sUserFIR
            tarjeta_en_uso = ""
            UIDText.Text = ""

            ' The unknown code is also passed to UPDATE_CONFIGURACION with 26 as its second
            ' argument.
            UPDATE_CONFIGURACION(sUserFIR, 26)
            ' The log line is written in the language chosen by idioma; any other value logs
            ' nothing.
            Select Case idioma
                Case 0
                    ListBox1.Items.Add("Tarjeta Mifare desconocida: " & sUserFIR)
                Case 1
                    ListBox1.Items.Add("Unknown Mifare Card: " & sUserFIR)
                Case 2
                    ListBox1.Items.Add("Mifare-Karte unbekannt: " & sUserFIR)
                Case 3
                    ListBox1.Items.Add("Targeta Mifare desconeguda:" & sUserFIR)

            End Select
            en_ello = False
            Exit Function

        End If


        Return id_t
    End Function
#Region "Cosas de solo tarjeta"
    ''' <summary>
    ''' Formats the first lenr bytes as two uppercase hex digits plus a space each. For 171, Fix(171
    ''' / 16) = 10 gives Chr(65) = "A" and 171 Mod 16 = 11 gives Chr(66) = "B", adding "AB ". Digits
    ''' 0 to 9 add 48 to reach "0" to "9"; 10 to 15 add 55 to reach "A" to "F". The result starts as
    ''' Nothing, which concatenates as an empty string, so lenr 0 returns Nothing.
    ''' </summary>
    Private Function HexDump(ByRef response() As Byte, ByVal lenr As Integer) As String
        Dim i As Short
        Dim c As Object
        Dim res As Short

        For i = 0 To lenr - 1
            res = response(i)
            c = Fix(res / 16)
            If (c > -1 And c < 10) Then
                HexDump = HexDump & Chr(c + 48)
            ElseIf (c > 9 And c < 16) Then
                HexDump = HexDump & Chr(c + 55)
            End If
            res = Fix(res Mod 16)
            If (res > -1 And res < 10) Then
                HexDump = HexDump & Chr(res + 48)
            ElseIf (res > 9 And res < 16) Then
                HexDump = HexDump & Chr(res + 55)
            End If
            HexDump = HexDump & " "

        Next i

    End Function
    ''' <summary>
    ''' Names the card type from the ATR just read: for a 17-byte ATR with 15 at index 1 the name
    ''' comes from ATR(16), and for a 20-byte ATR with 0 at index 13 it comes from ATR(14). Any
    ''' other length or value leaves "UNKNOWN CARD". The name is written to CardNameText and the
    ''' same text is returned.
    ''' </summary>
    Private Function GetCardName() As String
        CardNameText.Text = "UNKNOWN CARD"
        If ATRLen = 17 Then
            If ATR(1) = 15 Then
                ' PC/SC v2.01
                If (ATR(16) = 17) Then CardNameText.Text = "Mifare Standard 1K"
                If (ATR(16) = 33) Then CardNameText.Text = "Mifare Standard 4K"
                If (ATR(16) = 49) Then CardNameText.Text = "Mifare Ultra Light"
                If (ATR(16) = 22) Then CardNameText.Text = "AT88RF020"
                If (ATR(16) = 38) Then CardNameText.Text = "AT88SC6416CRF"
                If (ATR(16) = 229) Then CardNameText.Text = "STm SR176"
                If (ATR(16) = 245) Then CardNameText.Text = "STm SRI X4K"
                If (ATR(16) = 24) Then CardNameText.Text = "I.CODE 1"
                If (ATR(16) = 131) Then CardNameText.Text = "iClass"
                If (ATR(16) = 212) Then CardNameText.Text = "KSW TempSens"
                If (ATR(16) = 20) Then CardNameText.Text = "SRF55V10P"
                If (ATR(16) = 180) Then CardNameText.Text = "I.CODE SLI"
                If (ATR(16) = 148) Then CardNameText.Text = "Tag It"
                If (ATR(16) = 164) Then CardNameText.Text = "X-ident STm LRI 512"
                If (ATR(16) = 195) Then CardNameText.Text = "iCLASS 2K"
                If (ATR(16) = 147) Then CardNameText.Text = "iCLASS 2KS"
                If (ATR(16) = 211) Then CardNameText.Text = "iCLASS 16K"
                If (ATR(16) = 163) Then CardNameText.Text = "iCLASS 16KS"
                If (ATR(16) = 227) Then CardNameText.Text = "iCLASS 8x2K"
                If (ATR(16) = 179) Then CardNameText.Text = "iCLASS 8x2KS"
            End If
        End If
        If ATRLen = 20 Then
            ' PC/SC v2.01
            If (ATR(13) = 0) Then
                If (ATR(14) = 1) Then CardNameText.Text = "Mifare Standard 1K"
                If (ATR(14) = 2) Then CardNameText.Text = "Mifare Standard 4K"
                If (ATR(14) = 3) Then CardNameText.Text = "Mifare Ultra Light"
                If (ATR(14) = 4) Then CardNameText.Text = "SLE55R_XXXX"
                If (ATR(14) = 6) Then CardNameText.Text = "SR176"
                If (ATR(14) = 7) Then CardNameText.Text = "SRI_X4K"
                If (ATR(14) = 8) Then CardNameText.Text = "AT88RF020"
                If (ATR(14) = 9) Then CardNameText.Text = "AT88SC0204CRF"
                If (ATR(14) = 10) Then CardNameText.Text = "AT88SC0808CRF"
                If (ATR(14) = 11) Then CardNameText.Text = "AT88SC1616RF"
                If (ATR(14) = 12) Then CardNameText.Text = "AT88SC3216CRF"
                If (ATR(14) = 13) Then CardNameText.Text = "AT88SC6416CRF"
                If (ATR(14) = 14) Then CardNameText.Text = "SRF55V10P"
                If (ATR(14) = 15) Then CardNameText.Text = "SRF55V02P"
                If (ATR(14) = 16) Then CardNameText.Text = "SRF55V10S"
                If (ATR(14) = 17) Then CardNameText.Text = "SRF55V02S"
                If (ATR(14) = 18) Then CardNameText.Text = "TAG_IT"
                If (ATR(14) = 19) Then CardNameText.Text = "LRI512"
                If (ATR(14) = 20) Then CardNameText.Text = "ICODE.SII"
                If (ATR(14) = 21) Then CardNameText.Text = "TEMPSENS"
                If (ATR(14) = 22) Then CardNameText.Text = "i.CODE1"
                If (ATR(14) = 24) Then CardNameText.Text = "iCLASS2KS"
                If (ATR(14) = 26) Then CardNameText.Text = "iCLASS16KS"
                If (ATR(14) = 28) Then CardNameText.Text = "iCLASS8x2KS"
                If (ATR(14) = 29) Then CardNameText.Text = "iCLASS32KS_16_16"
                If (ATR(14) = 30) Then CardNameText.Text = "iCLASS32KS_16_8x2"
                If (ATR(14) = 31) Then CardNameText.Text = "iCLASS32KS_8x2_16"
                If (ATR(14) = 32) Then CardNameText.Text = "iCLASS32KS_8x2_8x2"
            End If
        End If
        Return CardNameText.Text

    End Function
#End Region
End Class
