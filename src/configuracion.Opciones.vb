' Saves the options chosen on this screen. Each handler writes a value to My.Settings and calls
' Save. Several also write an encrypted copy of the value to a .dp file, push it to Form1 through
' UPDATE_CONFIGURACION, or switch Form1 controls and timers. start_Up adds or removes the
' executable under the machine-wide Run registry key. Timer1 compares the current HH:mm with
' n_hora and then runs empleadostrabajando, which records an automatic clock event through Form1
' for each matching active user.
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb
Imports System.net.mail
Imports System.Management

Partial Public Class configuracion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the flag as the string "1" or "0" in settings, then writes the same value, encrypted
    ''' by encriptador.EncriptarCadena, to iden.dp.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged


        If CheckBox1.Checked = True Then
            My.Settings.identificaciones = "1"

        Else
            My.Settings.identificaciones = "0"
        End If
        ' Saving before encrypting makes the encrypted text come from the value just stored, so
        ' settings and file hold the same flag.
        My.Settings.Save()
        Dim encriptacion As New encriptador


        Dim ruta As String
        ruta = "c:\infodcpr2\configuracion\iden.dp"
        ' FileMode.OpenOrCreate does not truncate an existing file, so a shorter ciphertext
        ' written over a longer one would leave old trailing bytes. Deleting first makes the file
        ' hold only the new text. A failed delete is ignored and the write then overwrites from
        ' the start.
        If File.Exists(ruta) Then
            Try
                File.Delete(ruta)

            Catch ex As Exception

            End Try


        End If


        Dim texto_encriptado As String
        texto_encriptado = encriptacion.EncriptarCadena(My.Settings.identificaciones)
        Dim filestream As FileStream
        filestream = File.Open(ruta, FileMode.OpenOrCreate, _
 FileAccess.Write)
        Dim streamWriter As New StreamWriter(filestream)
        streamWriter.Write(texto_encriptado)
        ' Closing the StreamWriter flushes it and closes the FileStream beneath it.
        streamWriter.Close()

    End Sub

    ''' <summary>
    ''' Hiding instead of closing keeps this form instance and its control values, so showing it
    ''' again restores the same state.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        Form1.Show()

    End Sub

    ''' <summary>
    ''' Shows GroupBox3 on Form1's default instance and leaves this form visible.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Form1.GroupBox3.Visible = True


    End Sub

    ''' <summary>
    ''' Requests that the program start with Windows and shows the message start_Up returns.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        MsgBox(start_Up(True))

    End Sub
    ''' <summary>
    ''' Returns a message rather than throwing. True adds the Run entry and False removes it.
    ''' Because bAutoInicio is the constant True, the ElseIf branch is simply the bCrear = True
    ''' case. Any registry failure, such as lacking rights to write LocalMachine, is logged through
    ''' Form1.gestion_de_error and its message becomes the return value.
    ''' </summary>
    Function start_Up(ByVal bCrear As Boolean) As String
        'bCrear = Creamos la clave en el registro 
        start_Up = ""
        Const bAutoInicio As Boolean = True
        Dim folderRegistry As Microsoft.Win32.RegistryKey
        Dim objRegistryKey As Microsoft.Win32.RegistryKey

        Dim app_Name As String
        app_Name = Application.ProductName.ToString
        Try

            With Microsoft.Win32.Registry.LocalMachine
                ' CreateSubKey opens the Run key, or creates it if absent, with read-write access
                ' to its subtree. All later reads and writes use this key.
                folderRegistry = .CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)

            End With
            objRegistryKey = folderRegistry


            objRegistryKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            If bCrear = False Then


                ' The "" default turns a missing value into an empty string, so DeleteValue runs
                ' only when an entry named after ProductName exists with non-empty data. With no
                ' entry, the second message is returned.
                If objRegistryKey.GetValue(app_Name, "").ToString <> "" Then
                    objRegistryKey.DeleteValue(app_Name)

                    start_Up = "Ok .. clave eliminada"
                Else
                    start_Up = "No se eliminó , por que el programa no iniciaba con windows"

                End If

            ElseIf bCrear = bAutoInicio Then

                ' The value name is the product name and the data is the executable's full path.
                ' SetValue replaces an existing entry of that name, so repeated clicks keep a
                ' single entry.
                objRegistryKey.SetValue(app_Name, Application.ExecutablePath.ToString)
                start_Up = "Ok .. clave añadida"
            End If

            objRegistryKey = Nothing
        Catch err As Exception
            Form1.gestion_de_error(err.ToString)
            start_Up = err.Message.ToString

        Finally
            ' Runs on both success and failure, so the key handle from CreateSubKey is always
            ' released when one was obtained.
            If folderRegistry IsNot Nothing Then folderRegistry.Close()
        End Try

    End Function

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        ' Removes the startup entry and shows the result message.
        MsgBox(start_Up(False))
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The dialog result is not checked, so the text box receives SelectedPath whichever button
        ' closed the dialog.
        fbd.ShowDialog()
        ruta_bd_h.Text = fbd.SelectedPath
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' The path is stored as typed, without validation. The same delete-then-write pattern as
        ' CheckBox1 mirrors it, encrypted, into rut_hue.dp.
        My.Settings.ruta_bd_h = ruta_bd_h.Text
        My.Settings.Save()
        Dim encriptacion As New encriptador
        Dim ruta As String
        ruta = "c:\infodcpr2\configuracion\rut_hue.dp"
        If File.Exists(ruta) Then
            Try
                File.Delete(ruta)

            Catch ex As Exception

            End Try
        End If


        Dim texto_encriptado As String
        texto_encriptado = encriptacion.EncriptarCadena(My.Settings.ruta_bd_h)
        Dim filestream As FileStream
        filestream = File.Open(ruta, FileMode.OpenOrCreate, _
 FileAccess.Write)
        Dim streamWriter As New StreamWriter(filestream)
        streamWriter.Write(texto_encriptado)
        streamWriter.Close()
        MsgBox("Memorizado")

    End Sub

    Private Sub configuracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clearing first keeps repeated calls from duplicating port names. With no serial ports the
    ''' list stays empty and nothing is selected. Any enumeration error is shown in a critical
    ''' message box.
    ''' </summary>
    Sub buscapuerto()

        Try
            ' Clear the list.
            cmbPort3.Items.Clear()

            ' Add all the serial port names to the cmbPort3 list.
            For Each sPort As String In My.Computer.Ports.SerialPortNames
                cmbPort3.Items.Add(sPort)
            Next

            ' If at-least 1 Port found, then select the 1st entry
            If cmbPort3.Items.Count > 0 Then cmbPort3.SelectedIndex = 0
        Catch ex As Exception
            ' Catch any exception or failure to identify COM Ports
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Behaves the same as Button1: hides this form and shows Form1.
    ''' </summary>
    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        Me.Hide()
        Form1.Show()
    End Sub

    ''' <summary>
    ''' Boolean options are kept in settings as the strings "1" and "0", not as booleans.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            My.Settings.mostrar_bienv = "1"

        Else
            My.Settings.mostrar_bienv = "0"
        End If
        My.Settings.Save()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            My.Settings.temp = "1"

        Else
            My.Settings.temp = "0"
        End If
        My.Settings.Save()
    End Sub

    Private Sub tiempo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The text is stored unvalidated, so any non-numeric input is saved as is.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        My.Settings.tiempo_bienv = tiempo.Text
        My.Settings.Save()

    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Only the first checked radio button, tested in order 1 to 9, takes effect, setting
        ' Form1.idioma to 0 through 8. With none checked nothing changes.
        If RadioButton1.Checked = True Then
            Try
                Form1.idioma = 0
                Dim ruta As String
                ' The number is written as plain text, not encrypted like the other .dp files, and
                ' the file is not deleted first. OpenOrCreate overwrites from the start without
                ' truncating, so a single digit replaces the first character: a file holding "3"
                ' becomes "5" after choosing index 5.
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            ' Called outside the Try, so the interface switches language even when writing the
            ' file failed and the choice was not persisted.
            Form1.idioma0()

        ElseIf RadioButton2.Checked = True Then
            Try
                Form1.idioma = 1
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma1()


        ElseIf RadioButton3.Checked = True Then
            Try
                Form1.idioma = 2
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma2()


        ElseIf RadioButton4.Checked = True Then
            Try
                Form1.idioma = 3
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma3()

        ElseIf RadioButton5.Checked = True Then
            Try
                Form1.idioma = 4
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma4()
        ElseIf RadioButton6.Checked = True Then
            Try
                Form1.idioma = 5
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma5()

        ElseIf RadioButton7.Checked = True Then
            Try
                Form1.idioma = 6
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma6()


        ElseIf RadioButton8.Checked = True Then
            Try
                Form1.idioma = 7
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma7()
        ElseIf RadioButton9.Checked = True Then
            Try
                Form1.idioma = 8
                Dim ruta As String
                ruta = "c:\infoDCPR2\idiomadcpr.dp"
                Dim filestream As FileStream
                filestream = File.Open(ruta, FileMode.OpenOrCreate, _
         FileAccess.Write)
                Dim streamWriter As New StreamWriter(filestream)
                streamWriter.Write(Form1.idioma)
                streamWriter.Close()
            Catch

            End Try
            Form1.idioma8()
        End If

    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Only five fields are required. ciudad may be blank and is still passed on.
        If nempresa.Text = "" Or nif.Text = "" Or email.Text = "" Or direccion.Text = "" Or telefono.Text = "" Then
            MsgBox("Por favor rellene todos los datos")
        Else
            ' Both update methods receive the same values in the same order: name, nif, address,
            ' phone, email, city.
            Form1.update_empresa(nempresa.Text, nif.Text, direccion.Text, telefono.Text, email.Text, ciudad.Text)
            Form1.update_empresa_iad(nempresa.Text, nif.Text, direccion.Text, telefono.Text, email.Text, ciudad.Text)
            MsgBox("Guardado")
        End If

    End Sub

    Private Sub nempresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' UPDATE_CONFIGURACION takes the value first and the configuration entry number second:
        ' phn goes to entry 5, phe to entry 6.
        Form1.UPDATE_CONFIGURACION(phn.Text, 5)
        Form1.UPDATE_CONFIGURACION(phe.Text, 6)
        MsgBox("Memorizado")

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        ' The same text is logged through Form1.gestion_de_error and sent as an email body through
        ' registro.enviar_Email with a fixed subject.
        Form1.gestion_de_error("Error Traduccion VELTEVIK Retail 2 en ventana " & VENT_ERR_T.Text & " la palabra incorrecta es " & PAL_ERR_T.Text & " la correcta seria " & TRAD_cOR_ERR_T.Text)
        registro.enviar_Email(" Error Traduccion VELTEVIK Retail 2", "Error Traduccion VELTEVIK Retail 2 en ventana " & VENT_ERR_T.Text & " la palabra incorrecta es " & PAL_ERR_T.Text & " la correcta seria " & TRAD_cOR_ERR_T.Text)
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            My.Settings.noenviarnada = "1"

        Else
            My.Settings.noenviarnada = "0"
        End If
        My.Settings.Save()

    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked = True Then
            My.Settings.usa_omikey = "1"

        Else
            My.Settings.usa_omikey = "0"
        End If
        My.Settings.Save()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Stored as text, in seconds. It reaches Form1's timer only when CheckBox7 changes state.
        My.Settings.Tiempo_recarga_huellas = t_rec_huellas.Text
        My.Settings.Save()


    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked = True Then
            My.Settings.recarga_huellas = "1"

            ' Switches Form1's fingerprint reload timer together with the stored flag.
            Form1.Timer_Reconexion_huellas.Enabled = True
        Else
            My.Settings.recarga_huellas = "0"
            Form1.Timer_Reconexion_huellas.Enabled = False

        End If
        My.Settings.Save()
        Try
            ' Seconds become milliseconds, so "30" gives 30000. Non-numeric text, or "0"
            ' (Timer.Interval rejects values below 1), throws. The error is ignored and the
            ' previous interval stays.
            Form1.Timer_Reconexion_huellas.Interval = Int(t_rec_huellas.Text) * 1000
        Catch

        End Try
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Stored exactly as typed, with no trimming or checks.
        My.Settings.comando_entrada = comando_Entrada.Text
        My.Settings.Save()


    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        My.Settings.comando_salida = comando_Salida.Text
        My.Settings.Save()

    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged

        If CheckBox8.Checked = True Then
            My.Settings.cierre_Auto_inci = "1"
            ' The local setting and configuration entry 8 are written together so both stores hold
            ' the same "1" or "0".
            Form1.UPDATE_CONFIGURACION("1", 8)
        Else
            My.Settings.cierre_Auto_inci = "0"
            Form1.UPDATE_CONFIGURACION("0", 8)
        End If
        
        My.Settings.Save()

    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged

        If CheckBox9.Checked = True Then
            My.Settings.Fichaje_salida_auto = "1"
            ' Timer1 drives the automatic check-out. Panel2 on Form1 is shown or hidden to match.
            ' The flag is then mirrored, encrypted, into Fich_sal_Auto.dp with the same
            ' delete-then-write pattern.
            Timer1.Enabled = True
            Form1.Panel2.Visible = True
        Else
            My.Settings.Fichaje_salida_auto = "0"
            Timer1.Enabled = False
            Form1.Panel2.Visible = False
        End If

        My.Settings.Save()
        Dim encriptacion As New encriptador


        Dim ruta As String
        ruta = "c:\infodcpr2\configuracion\Fich_sal_Auto.dp"
        If File.Exists(ruta) Then
            Try
                File.Delete(ruta)

            Catch ex As Exception

            End Try


        End If


        Dim texto_encriptado As String
        texto_encriptado = encriptacion.EncriptarCadena(My.Settings.Fichaje_salida_auto)
        Dim filestream As FileStream
        filestream = File.Open(ruta, FileMode.OpenOrCreate, _
 FileAccess.Write)
        Dim streamWriter As New StreamWriter(filestream)
        streamWriter.Write(texto_encriptado)
        streamWriter.Close()


    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' n_hora is the HH:mm trigger time Timer1_Tick compares against, stored in settings and
        ' encrypted into Hora_rev_sal_Auto.dp.
        My.Settings.H_rev_salida_Auto = n_hora.Text
        My.Settings.Save()
        Dim encriptacion As New encriptador
        Dim ruta As String
        ruta = "c:\infodcpr2\configuracion\Hora_rev_sal_Auto.dp"
        If File.Exists(ruta) Then
            Try
                File.Delete(ruta)

            Catch ex As Exception

            End Try

        End If
        ' This repeated existence check only deletes when the first attempt left the file in
        ' place.
        If File.Exists(ruta) Then
            Try
                File.Delete(ruta)

            Catch ex As Exception

            End Try

        End If

        Dim texto_encriptado As String
        texto_encriptado = encriptacion.EncriptarCadena(My.Settings.H_rev_salida_Auto)
        Dim filestream As FileStream
        filestream = File.Open(ruta, FileMode.OpenOrCreate, _
 FileAccess.Write)
        Dim streamWriter As New StreamWriter(filestream)
        streamWriter.Write(texto_encriptado)
        streamWriter.Close()

    End Sub

    ''' <summary>
    ''' Builds the current time as zero-padded HH:mm. At 9:05 this gives "09:05", so n_hora must use
    ''' the same form; "9:05" never matches.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim hora As String
        hora = Now.Hour.ToString
        If Len(hora) = 1 Then

            hora = "0" + hora
        End If
        Dim minutos As String
        minutos = Now.Minute.ToString

        If Len(minutos) = 1 Then

            minutos = "0" + minutos
        End If
        
         ' The condition holds on every tick within the matching minute. trabajando_revision only
         ' blocks a new run while one is in progress.
         If CheckBox9.Checked = True And (hora & ":" & minutos = n_hora.Text) And trabajando_revision = False Then
            trabajando_revision = True
            ' Form1.Automatico is True only while empleadostrabajando runs. It is reset even on
            ' that method's early exit, since errors there are handled internally.
            Form1.Automatico = True
            empleadostrabajando()
            Form1.Automatico = False
            trabajando_revision = False

        End If
    End Sub

    ''' <summary>
    ''' For each active user, restricted to department depa_limi when limita_x_dep is "1", whose df
    ''' column is "d", records a clock event through Form1.UserIdentifymanual.
    ''' </summary>
    Sub empleadostrabajando()
        Try
            ' Closing first puts the connection in a known closed state before Open, since opening
            ' an already open connection throws.
            If Not Form1.DBCon3 Is Nothing Then
                Form1.DBCon3.Close()


            End If
            Dim user_ids As String
            Dim df_v As String
            Form1.DBCon3.Open()
            Dim comando_sql As New MySqlCommand
            comando_sql.Connection = Form1.DBCon3
            If My.Settings.limita_x_dep = "1" Then
                comando_sql.CommandText = "SELECT * FROM USUARIOS where (activo ='1') and (departamento =@departamento)"
                ' The department is passed as a query parameter, not joined into the SQL text.
                comando_sql.Parameters.AddWithValue("@departamento", My.Settings.depa_limi)
            Else
                comando_sql.CommandText = "SELECT * FROM USUARIOS where activo ='1'"
            End If
            comando_sql.CommandType = CommandType.Text
            Dim datareader2 As MySqlDataReader
            Try
                datareader2 = comando_sql.ExecuteReader
            Catch
                Form1.ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try


            While datareader2.Read
                user_ids = datareader2("id")
                ' A NULL df cannot be converted to String. The exception jumps to the log handler
                ' below, and the remaining rows are not processed.
                df_v = datareader2("df")
                If df_v = "d" Then
                    Form1.tipo = "Fichaje"
                    ' The time recorded is the configured n_hora_fich text, not the current clock
                    ' time. Form1.tipo is set before each call.
                    Form1.UserIdentifymanual(user_ids, n_hora_fich.Text)
                End If

            End While
            datareader2.Close()
            datareader2 = Nothing
            Form1.DBCon3.Close()
         

        Catch ex As Exception
            ' Other errors are appended with a timestamp to log.txt and not shown to the user.
            Dim fileReader As String
            fileReader = "c:\infodcpr2\log.txt"
            Dim objWriter As StreamWriter
            objWriter = File.AppendText(fileReader)

            objWriter.WriteLine(Now.ToString + " Error en sacar empleados automaticamente: " + ex.ToString)
            objWriter.Flush()
            objWriter.Close()
        Finally
            ' Closes the connection on success, on error and on the early exit after a failed
            ' query.
            If Form1.DBCon3 IsNot Nothing Then Form1.DBCon3.Close()
        End Try

    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' n_hora_fich is the time passed to UserIdentifymanual during automatic check-out. It is
        ' mirrored, encrypted, into Hora_Fichaje_sal_Auto.dp with the same repeated delete before
        ' writing.
        My.Settings.H_fichaje_salida_Auto = n_hora_fich.Text
        My.Settings.Save()
        Dim encriptacion As New encriptador
        Dim ruta As String
        ruta = "c:\infodcpr2\configuracion\Hora_Fichaje_sal_Auto.dp"
        If File.Exists(ruta) Then
            Try
                File.Delete(ruta)

            Catch ex As Exception

            End Try

        End If
        If File.Exists(ruta) Then
            Try
                File.Delete(ruta)

            Catch ex As Exception

            End Try

        End If

        Dim texto_encriptado As String
        texto_encriptado = encriptacion.EncriptarCadena(My.Settings.H_fichaje_salida_Auto)
        Dim filestream As FileStream
        filestream = File.Open(ruta, FileMode.OpenOrCreate, _
 FileAccess.Write)
        Dim streamWriter As New StreamWriter(filestream)
        streamWriter.Write(texto_encriptado)
        streamWriter.Close()
    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        ' Keeps the local setting and configuration entry 10 in step, both holding "1" or "0".
        If CheckBox10.Checked = True Then
            My.Settings.usu_acc_fichman = "1"
            Form1.UPDATE_CONFIGURACION("1", 10)

        Else
            My.Settings.usu_acc_fichman = "0"
            Form1.UPDATE_CONFIGURACION("0", 10)

        End If

        My.Settings.Save()
    End Sub
End Class
