Partial Public Class configuracion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last complete card reading from the serial reader, left by DATA_RECI_3 and emptied by
    ''' Timer2_Tick once delivered; empty means nothing is waiting.
    ''' </summary>
    Dim ddd_recib_1 As String
    ''' <summary>
    ''' Joins the serial chunks of a reading until it reaches the configured length; cleared when a
    ''' reading completes or is delivered.
    ''' </summary>
    Dim temp_ddd_rec_1 As String
    ''' <summary>
    ''' Chooses where Timer2_Tick sends a card reading: "" goes to entrdat and is looked up at once,
    ''' "alta" fills altausuario.n_tarjeta, "list" fills listusu.n_tarjeta.
    ''' </summary>
    Public reclamado As String

    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' When ticked, Ventana_emergente is shown on top at the position kept in V_E_X and V_E_Y. The
    ''' choice is saved as "1" or "0" in emu_teclado, the same pattern the other check boxes here
    ''' follow.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        If CheckBox11.Checked Then
            Ventana_emergente.TopMost = True
            Ventana_emergente.Location = New Point(My.Settings.V_E_X, My.Settings.V_E_Y)
            Ventana_emergente.Show()
            My.Settings.emu_teclado = "1"
        Else
            Ventana_emergente.TopMost = False
            Ventana_emergente.Hide()
            My.Settings.emu_teclado = "0"
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Mirrors the choice into Form1.CheckBox2, which entrdat.guardar reads to clock (ticked) or
    ''' only check (unticked) a card, and keeps it in tarj_fich.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.Checked Then
            Form1.CheckBox2.Checked = True
            My.Settings.tarj_fich = "1"
        Else 'False
            Form1.CheckBox2.Checked = False
            My.Settings.tarj_fich = "0"
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Opens the listfich_Auto dialog at this form's position after refilling Form1's departments
    ''' and, when no zone is active, its users.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim posicion As Point
        posicion = New Point(Me.Location.X, Me.Location.Y)

        Form1.llenardepartamentos()
        ' With a zone active the dialog is locked to the zone's user: a placeholder "0 - " takes
        ' index 0, so selecting index 1 picks that user, and the filters are disabled.
        If Form1.zona_Activa = True Then
            listfich_Auto.usuarioslistados.Items.Clear()
            listfich_Auto.usuarioslistados.Items.Add("0 - ")
            listfich_Auto.usuarioslistados.Items.Add(Form1.id_usuario_z & " - " & Form1.nombre_usuario_z)
            listfich_Auto.usuarioslistados.SelectedIndex = 1
            listfich_Auto.usuarioslistados.Enabled = False
            listfich_Auto.departamento.Enabled = False
            listfich_Auto.seccion.Enabled = False
        Else
            listfich_Auto.usuarioslistados.Enabled = True
            listfich_Auto.departamento.Enabled = True
            listfich_Auto.seccion.Enabled = True
            Form1.llenarusuarios()
        End If

        listfich_Auto.DataGrid4.DataSource = Nothing
        listfich_Auto.Location = posicion
        ' ShowDialog blocks until the dialog closes; this form is then enabled again.
        listfich_Auto.ShowDialog()
        Enabled = True
    End Sub

    Private Sub CheckBox63_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox63.CheckedChanged
        Dim val As String
        If CheckBox63.Checked = True Then
            val = "1"
        Else 'False
            val = "0"
        End If
        My.Settings.reconstruir_huellas = val
        My.Settings.Save()
    End Sub

    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If CheckBox13.Checked Then
            My.Settings.limita_x_dep = "1"
        Else 'False
            My.Settings.limita_x_dep = "0"
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Stores in depa_limi the text before the first space of the chosen department; with "12 -
    ''' Ventas" the loop meets the space at position 3 and keeps Mid(..., 1, 2) = "12".
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim simbolo As String
        Dim bucle As Integer
        Dim cadena_sacada As String
        Dim nocaracterproblema As Integer
        For bucle = 1 To Len(departamento.SelectedItem.ToString)
            cadena_sacada = Mid(departamento.SelectedItem.ToString, bucle, 1)
            If cadena_sacada = " " Then
                nocaracterproblema = bucle - 1
                simbolo = Mid(departamento.SelectedItem.ToString, 1, nocaracterproblema)
                Exit For
            End If
        Next
        My.Settings.depa_limi = simbolo
        My.Settings.Save()
    End Sub

    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        If CheckBox14.Checked Then
            My.Settings.ev_ctrl_O = "1"
        Else
            My.Settings.ev_ctrl_O = "0"
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Only a Yes answer runs Form1.vaciar_fichajes; No leaves the clockings untouched.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If MsgBox("¿Esta seguro de que desea eliminar todos los fichajes?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Form1.vaciar_fichajes()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Saves the list position of the chosen port, not its name, so it points at the same port only
    ''' while the port list keeps its order.
    ''' </summary>
    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        My.Settings.puerto_pcr = cmbPort3.SelectedIndex
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Connect button; unlike CheckBox85 it leaves USAR_PCR unchanged.
    ''' </summary>
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        conectar_pcr()
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens sppuerto3 at 9600 baud, 8 data bits, no parity and one stop bit on the port named in
    ''' cmbPort3.
    ''' </summary>
    Sub conectar_pcr()
        Try
            With sppuerto3
                .BaudRate = 9600
                .DataBits = 8
                .ReadTimeout = 4000
                .Parity = IO.Ports.Parity.None
                .StopBits = IO.Ports.StopBits.One
                .PortName = cmbPort3.Text
                ' Open throws for an unknown or busy port name; control then jumps to the Catch,
                ' which shows the message.
                .Open()
                Timer2.Enabled = True
                If .IsOpen Then
                    Label58.Text = "CONECTADO"
                Else
                    MsgBox("CONEXION FALLIDA!", MsgBoxStyle.Critical)
                End If
            End With
            ' Reached only after Open returned, so a failed open adds no handler.
            AddHandler sppuerto3.DataReceived, AddressOf DataReceviedHandler_3
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the serial port's own thread when bytes arrive; it only reads what is buffered and
    ''' hands it to DATA_RECI_3, and the controls are filled later by Timer2_Tick on the UI thread.
    ''' </summary>
    Public Sub DataReceviedHandler_3(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Dim ddd_rec_sppuerto_3 As String
        Dim sp3 As IO.Ports.SerialPort = CType(sender, IO.Ports.SerialPort)
        ddd_rec_sppuerto_3 = sp3.ReadExisting()
        DATA_RECI_3(ddd_rec_sppuerto_3)
    End Sub

    ''' <summary>
    ''' Appends the chunk, strips STX, LF, CR, ESC and spaces, and completes a reading once its
    ''' length reaches tam_tarj.
    ''' </summary>
    Sub DATA_RECI_3(ByVal DATA As String)
        temp_ddd_rec_1 = temp_ddd_rec_1 & DATA
        Dim STX As String
        Dim LineFeed As String
        Dim CR As String
        Dim ESC As String

        STX = Chr(2)
        LineFeed = Chr(10)
        CR = Chr(13)
        ESC = Chr(27)

        temp_ddd_rec_1 = Replace(temp_ddd_rec_1, STX, "")
        temp_ddd_rec_1 = Replace(temp_ddd_rec_1, LineFeed, "")
        temp_ddd_rec_1 = Replace(temp_ddd_rec_1, CR, "")
        temp_ddd_rec_1 = Replace(temp_ddd_rec_1, ESC, "")
        temp_ddd_rec_1 = Replace(temp_ddd_rec_1, " ", "")
        ' With tam_tarj "10": STX+"12345" leaves "12345" (5, keep waiting), then "67890"+CR+LF
        ' gives "1234567890" (10, complete). Longer readings are kept whole; Val turns a
        ' non-numeric size into 0.
        If Len(temp_ddd_rec_1) >= Val(My.Settings.tam_tarj) Then
            ddd_recib_1 = temp_ddd_rec_1
            ddd_recib_1 = ddd_recib_1.Trim
            temp_ddd_rec_1 = ""
        End If
    End Sub

    ''' <summary>
    ''' Delivers a completed reading according to reclamado; any other value of reclamado leaves it
    ''' waiting in ddd_recib_1.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If ddd_recib_1 <> "" Then
            Select Case reclamado
                Case ""
                    Ult_lectura3.Text = ddd_recib_1
                    entrdat.TextBox1.Text = ddd_recib_1
                    ' Both fields are emptied before guardar, so the card is not delivered twice
                    ' and any partial chunk received meanwhile is dropped.
                    ddd_recib_1 = ""
                    temp_ddd_rec_1 = ""
                    ' guardar looks the number up, clocking or checking it per Form1.CheckBox2,
                    ' then hides entrdat.
                    entrdat.guardar()
                Case "alta"
                    Ult_lectura3.Text = ddd_recib_1
                    altausuario.n_tarjeta.Text = ddd_recib_1
                    ddd_recib_1 = ""
                    temp_ddd_rec_1 = ""
                Case "list"
                    Ult_lectura3.Text = ddd_recib_1
                    listusu.n_tarjeta.Text = ddd_recib_1
                    ddd_recib_1 = ""
                    temp_ddd_rec_1 = ""
            End Select
        End If
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        ' Stored as text; DATA_RECI_3 reads it with Val on every chunk, so a new size applies to
        ' the next chunk without reconnecting.
        My.Settings.tam_tarj = tam_tarj.Text
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Connects or closes the port together with Timer2 and keeps the choice in USAR_PCR.
    ''' </summary>
    Private Sub CheckBox85_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox85.CheckedChanged
        Dim habilita_pcr As String
        If CheckBox85.Checked = True Then
            habilita_pcr = "1"
            conectar_pcr()
            Timer2.Enabled = True
        Else
            habilita_pcr = "0"
            sppuerto3.Close()
            Label58.Text = "DESCONECTADO"
            Timer2.Enabled = False
        End If
        My.Settings.USAR_PCR = habilita_pcr
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Disconnect button: closes the port and stops polling without changing USAR_PCR.
    ''' </summary>
    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        sppuerto3.Close()
        Label58.Text = "DESCONECTADO"
        Timer2.Enabled = False
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fichero As System.IO.StreamWriter
        Dim Filename As String
        Filename = "c:\infodcpr2\log.txt"
        fichero = System.IO.File.AppendText(Filename)
        fichero.WriteLine(Now.ToString & " Error en sacar empleados automaticamente:")
        fichero.Flush()
        fichero.Close()
    End Sub

    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        Dim val As String
        If CheckBox15.Checked = True Then
            val = "1"
        Else 'False
            val = "0"
        End If
        My.Settings.arrancar_minimizado = val
        My.Settings.Save()
    End Sub
End Class
