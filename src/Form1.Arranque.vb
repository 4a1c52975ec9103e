Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads, and the steps depend on each other in order. It creates the
    ''' local folders and loads every persisted setting from its encrypted file, or seeds the file
    ''' from the current setting when the file is missing. It then saves the settings and copies
    ''' them into several forms. Next it picks the free-mode or the registration path, connects to
    ''' the database and upgrades the schema one step at a time. Last, it reads the remaining
    ''' configuration keys and starts the background work.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Local counter for attempts to reach the remote server further down; being a local, it
        ' starts at zero on every load.
        Dim intento_existe_IAD As Integer
        ' Receives the decrypted command line read from mr.rut; it is only passed to Shell when no
        ' process with the checked name is running.
        Dim r_Asign As String
        ' Reused for every file path in this method; each block assigns it before opening its
        ' file, so a block never inherits the previous path by accident.
        Dim v_ruta_d As String
        ' Intento de crear reproductor 
        Try
            ' If creating the media player COM object throws, the exception is swallowed and
            ' startup continues with the field left as it was.
            axwindowsmediaplayer1 = New WMPLib.WindowsMediaPlayerClass
        Catch
        End Try
        ' MkDir throws when the folder already exists, so each call sits in its own Try. The
        ' parent folder is created before its two subfolders, so on a first run their MkDir calls
        ' find the parent in place.
        Try
            MkDir("c:\infoDCPR2")
        Catch ex As Exception

        End Try
        Try
            MkDir("c:\infoDCPR2\actualizaciones")
        Catch ex As Exception

        End Try
        Try
            MkDir("c:\infoDCPR2\configuracion")
        Catch ex As Exception

        End Try
        ' One encriptador instance serves every EncriptarCadena and DesEncriptarCadena call in
        ' this method, including the migration-time rewrites of coda.dp and codu.dp near the end.
        Dim e_D As New encriptador
        Try
            MkDir("c:\DK")
        Catch ex As Exception

        End Try
        ' Rutas 
        v_ruta_d = "c:\infodcpr2\configuracion\ID_L.dp"
        ' This pattern repeats for every setting below. When the file exists, its first line is
        ' decrypted and replaces the in-memory setting, so the file wins over the default. When
        ' the file is missing, the current setting is encrypted and written, so the next start
        ' reads it back.
        If IO.File.Exists(v_ruta_d) = True Then
            ' OpenOrCreate only creates a file here if it vanished between the Exists check and
            ' this call. In that case ReadLine on the empty file returns Nothing, and that is
            ' passed on to DesEncriptarCadena.
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            ' Closing the StreamReader also closes the underlying FileStream, so the file is
            ' released before any later block opens it again.
            Lector.Close()
            ' Only the first line is used; any text after the first line break in the file is
            ' ignored.
            My.Settings.ID_licencia = e_D.DesEncriptarCadena(L)
        Else
            ' Reached on a first run or after the file was deleted. The Exists check just failed,
            ' so OpenOrCreate creates a new, empty file for the write.
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.ID_licencia)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If
        ' Ruta ley de proteccion de datos 
        Try
            ' Stores the full path of the running executable, built from Application.StartupPath
            ' plus a fixed file name, in encrypted form in the shared folder. Any failure in this
            ' block is ignored.
            v_ruta_d = "c:\DK\dcpr2.rut"
            Dim TextoAEncriptar2 As String = e_D.EncriptarCadena(Application.StartupPath & "\VELTEVIK Retail 2.exe")
            ' OpenOrCreate does not truncate an existing file. The new text is written over the
            ' start of whatever the file held before.
            Dim archivo2 As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor2 As New StreamWriter(archivo2)
            Escritor2.Write(TextoAEncriptar2)
            Escritor2.Close()
        Catch ex As Exception
        End Try

        ' Titular para control version Asignador DK 
        Try
            ' Writes the license ID loaded a few steps earlier, so the shared copy matches the
            ' value taken from ID_L.dp rather than the default. Unlike the neighbouring blocks, a
            ' failure here is shown in a message box with the full exception text.
            v_ruta_d = "c:\DK\dcpr2.id"
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.ID_licencia)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


        ' Capturar Asignador 

        ' Iniciamos asignador DK
        v_ruta_d = "c:\DK\mr.rut"
        ' The external program is only considered when mr.rut exists; without that file nothing is
        ' launched and r_Asign stays unassigned.
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            r_Asign = e_D.DesEncriptarCadena(L)
            ' Verificamos si esta ya iniciada 
            Dim Ok As Boolean
            Try
                ' Ok becomes True as soon as any process with that name is found. With none
                ' running it keeps its default False, and the command read from mr.rut is started.
                For Each P As Process In Process.GetProcessesByName("DactilKey")
                    Ok = True
                Next
                If Ok = False Then
                    ' Shell waits up to 2000 ms for the launched program to exit, then the thread
                    ' sleeps a further 5000 ms. Startup on the UI thread is therefore held for up
                    ' to about seven seconds.
                    Shell(r_Asign, vbNormalFocus, True, 2000)
                    Threading.Thread.Sleep(5000)
                End If
            Catch ex As Exception
            End Try
        End If

        'Renovamos Password 
        v_ruta_d = "c:\infodcpr2\configuracion\pass.dp"
        ' The database password follows the same read-or-seed rule. Its value reaches
        ' password.Text, PASS and CrearBD.pass only after My.Settings.Save further down.
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.password = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.password)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        ' Primero renovamos SERVER
        v_ruta_d = "c:\infodcpr2\configuracion\server.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' The server name loaded here is later copied into server.Text and from there into the
            ' global serv, so the file value, not the default, is what those see.
            My.Settings.servidor = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.servidor)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        ' Actualizamos Ruta Bases Huelas Maquina 
        v_ruta_d = "c:\infodcpr2\configuracion\rut_hue.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' Same read-or-seed rule. The loaded path is kept in My.Settings and saved with the
            ' rest, but nothing else in this method reads it.
            My.Settings.ruta_bd_h = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.ruta_bd_h)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If



        ' Actualizamos Codigo Admin

        'Capturamos desde base datos 
        v_ruta_d = "c:\infodcpr2\configuracion\coda.dp"
        ' The admin code prefers the value from the configuration store. After
        ' recuperar_configuracion(7), tvalor is read straight into the setting and written to
        ' coda.dp. If any of that throws, the Catch falls back to the usual read-or-seed of the
        ' file.
        Try
            recuperar_configuracion(7)
            My.Settings.cod_Admin = tvalor
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.cod_Admin)
            ' FileMode.Create truncates an existing file, so coda.dp ends up holding exactly the
            ' new encrypted text. This differs from the OpenOrCreate writes used elsewhere.
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.Create, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        Catch ex As Exception
            ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
            If IO.File.Exists(v_ruta_d) = True Then
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                Dim Lector As New StreamReader(archivo)
                Dim L As String
                L = Lector.ReadLine()
                Lector.Close()
                My.Settings.cod_Admin = e_D.DesEncriptarCadena(L)
            Else
                Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.cod_Admin)
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
                Dim Escritor As New StreamWriter(archivo)
                Escritor.Write(TextoAEncriptar)
                Escritor.Close()
            End If
        End Try

        ' At this point the user code comes only from the file. Its configuration-store value, key
        ' 9, is fetched later, after the connection step.
        v_ruta_d = "c:\infodcpr2\configuracion\codu.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.cod_usu = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.cod_usu)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizar email
        v_ruta_d = "c:\infodcpr2\configuracion\ema.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' The email loaded here is later shown in registro.email and passed to EXISTE_licencia
            ' when no license ID is known.
            My.Settings.email = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.email)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If


        ' Actualizamos empresa
        v_ruta_d = "c:\infodcpr2\configuracion\emp.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' The company name loaded here fills registro.registradoa, inicio.REGISTRADOA and aREG
            ' in the registration steps below.
            My.Settings.empresa = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.empresa)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        ' Actualizamos f_prueba
        v_ruta_d = "c:\infodcpr2\configuracion\f_p.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' Only this decryption is guarded. If DesEncriptarCadena throws on the stored line,
            ' f_prueba keeps the value it already had in My.Settings.
            Try
                My.Settings.f_prueba = e_D.DesEncriptarCadena(L)
            Catch

            End Try
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.f_prueba)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos f_hasta_Asis
        v_ruta_d = "c:\infodcpr2\configuracion\fah.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.fecha_hasta_Asistencia = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.fecha_hasta_Asistencia)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If


        'Actualizamos hamster 2 
        v_ruta_d = "c:\infodcpr2\configuracion\h2.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' Hamster2 is kept as text and applied to CheckBox1.CheckState near the end of
            ' startup.
            My.Settings.Hamster2 = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.Hamster2)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos Fich_sal_Auto   
        v_ruta_d = "c:\infodcpr2\configuracion\Fich_sal_Auto.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' Fichaje_salida_auto drives CheckBox9 right after the next file block, so the box
            ' reflects the file value.
            My.Settings.Fichaje_salida_auto = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.Fichaje_salida_auto)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos Hora_rev_sal_Auto  
        v_ruta_d = "c:\infodcpr2\configuracion\Hora_rev_sal_Auto.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.H_rev_salida_Auto = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.H_rev_salida_Auto)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        ' Only the exact string "1" checks the box. Any other text, including an empty string,
        ' unchecks it.
        If My.Settings.Fichaje_salida_auto = "1" Then
            configuracion.CheckBox9.Checked = True
        Else
            configuracion.CheckBox9.Checked = False
        End If


        'Actualizamos Hora_fichaje_sal_Auto  
        v_ruta_d = "c:\infodcpr2\configuracion\Hora_Fichaje_sal_Auto.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.H_fichaje_salida_Auto = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.H_fichaje_salida_Auto)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        ' Both time boxes show the values just loaded from file, because the two file blocks above
        ' run before these assignments.
        configuracion.n_hora_fich.Text = My.Settings.H_fichaje_salida_Auto

        configuracion.n_hora.Text = My.Settings.H_rev_salida_Auto

        ' Actualizamos prueba
        v_ruta_d = "c:\infodcpr2\configuracion\pru.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.prueba = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.prueba)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos maquina
        v_ruta_d = "c:\infodcpr2\configuracion\maq.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' The stored machine name is compared with registro.nmaquina.Text in the registration
            ' check; a mismatch sends the user to the registration dialog.
            My.Settings.maquina = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.maquina)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos n_serie
        v_ruta_d = "c:\infodcpr2\configuracion\ns.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' The stored serial number is compared with registro.Label9.Text in the registration
            ' check, after the machine name matches.
            My.Settings.n_serie = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.n_serie)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos Registro
        v_ruta_d = "c:\infodcpr2\configuracion\reg.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.registrado = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.registrado)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos Identificaciones
        v_ruta_d = "c:\infodcpr2\configuracion\iden.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            ' identificaciones "1" later decides whether GroupBox3 is shown and whether ToolStrip1
            ' is enabled, together with the admin code.
            My.Settings.identificaciones = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.identificaciones)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        'Actualizamos SistemaWeb
        v_ruta_d = "c:\infodcpr2\configuracion\sisW.dp"
        ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            My.Settings.sist_web = e_D.DesEncriptarCadena(L)
        Else
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.sist_web)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        End If

        ' Only when sist_web is exactly "1" are the five database and FTP files read or seeded,
        ' checkbox2 ticked, and the values copied into CrearBD. With any other value those files
        ' are neither read nor created.
        If My.Settings.sist_web = "1" Then
            CrearBD.CheckBox2.Checked = True
            'Actualizamos usu_bd
            v_ruta_d = "c:\infodcpr2\configuracion\usu_bd.dp"
            ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
            If IO.File.Exists(v_ruta_d) = True Then
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                Dim Lector As New StreamReader(archivo)
                Dim L As String
                L = Lector.ReadLine()
                Lector.Close()
                My.Settings.usu_bd = e_D.DesEncriptarCadena(L)
            Else
                Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.usu_bd)
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
                Dim Escritor As New StreamWriter(archivo)
                Escritor.Write(TextoAEncriptar)
                Escritor.Close()
            End If

            ' Each value is copied into CrearBD right after its own file step, so the form shows
            ' the loaded value rather than the default.
            CrearBD.usu.Text = My.Settings.usu_bd
            'Actualizamos bd
            v_ruta_d = "c:\infodcpr2\configuracion\nom_bd.dp"
            ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
            If IO.File.Exists(v_ruta_d) = True Then
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                Dim Lector As New StreamReader(archivo)
                Dim L As String
                L = Lector.ReadLine()
                Lector.Close()
                My.Settings.nom_bd = e_D.DesEncriptarCadena(L)
            Else
                Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.nom_bd)
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
                Dim Escritor As New StreamWriter(archivo)
                Escritor.Write(TextoAEncriptar)
                Escritor.Close()
            End If

            CrearBD.bd.Text = My.Settings.nom_bd
            'Actualizamos rut_ftp
            v_ruta_d = "c:\infodcpr2\configuracion\rut_ftp.dp"
            ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
            If IO.File.Exists(v_ruta_d) = True Then
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                Dim Lector As New StreamReader(archivo)
                Dim L As String
                L = Lector.ReadLine()
                Lector.Close()
                My.Settings.rut_ftp = e_D.DesEncriptarCadena(L)
            Else
                Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.rut_ftp)
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
                Dim Escritor As New StreamWriter(archivo)
                Escritor.Write(TextoAEncriptar)
                Escritor.Close()
            End If

            CrearBD.rut_ftp.Text = My.Settings.rut_ftp

            'Actualizamos usu_ftp
            v_ruta_d = "c:\infodcpr2\configuracion\usu_ftp.dp"
            ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
            If IO.File.Exists(v_ruta_d) = True Then
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                Dim Lector As New StreamReader(archivo)
                Dim L As String
                L = Lector.ReadLine()
                Lector.Close()
                My.Settings.usu_ftp = e_D.DesEncriptarCadena(L)
            Else
                Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.usu_ftp)
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
                Dim Escritor As New StreamWriter(archivo)
                Escritor.Write(TextoAEncriptar)
                Escritor.Close()
            End If
            CrearBD.usu_ftp.Text = My.Settings.usu_ftp

            'Actualizamos pass_ftp
            v_ruta_d = "c:\infodcpr2\configuracion\pass_ftp.dp"
            ' Verificamos código si existe leemos de lo contrario si NO existe grabamos
            If IO.File.Exists(v_ruta_d) = True Then
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                Dim Lector As New StreamReader(archivo)
                Dim L As String
                L = Lector.ReadLine()
                Lector.Close()
                My.Settings.pass_ftp = e_D.DesEncriptarCadena(L)
            Else
                Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.pass_ftp)
                Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
                Dim Escritor As New StreamWriter(archivo)
                Escritor.Write(TextoAEncriptar)
                Escritor.Close()
            End If
            CrearBD.pass_ftp.Text = My.Settings.pass_ftp
        End If

        ' Save persists every value loaded from the files before the forms below read them.
        ' Settings assigned after this point are not saved anywhere in this method: cod_Admin,
        ' cod_usu, LIC_DK, cierre_Auto_inci and ID_IAE.
        My.Settings.Save()
        ' These labels and their copies in inicio show the saved email, company and machine
        ' values.
        registro.email.Text = My.Settings.email
        registro.registradoa.Text = My.Settings.empresa
        inicio.REGISTRADOA.Text = My.Settings.empresa
        inicio.nmaquina.Text = My.Settings.maquina
        Try
            ' NSDK_Fin is called here, well before NSDK_Ini further down. Its exception is shown
            ' in a message box but does not stop startup.
            NSDK_Fin()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' comprobaridioma runs only when idioma is not 0; with 0 the texts stay as they are.
        If Not idioma = 0 Then comprobaridioma()
        password.Text = My.Settings.password
        ' PASS and serv hold copies taken from the text boxes just filled, so they match the
        ' file-loaded password and server.
        PASS = password.Text
        CrearBD.pass.Text = My.Settings.password
        CrearBD.serv.Text = My.Settings.servidor
        server.Text = My.Settings.servidor
        serv = server.Text
        ' An empty printer setting shows the literal "Ninguna" rather than a blank box.
        If Not My.Settings.impresora_facturas = "" Then
            impre.Text = My.Settings.impresora_facturas
        Else
            impre.Text = "Ninguna"
        End If
        ' Each flag below is stored as a string. Only "1" checks its box, and every other value
        ' unchecks it.
        If My.Settings.emu_teclado = "1" Then
            configuracion.CheckBox11.Checked = True
        Else
            configuracion.CheckBox11.Checked = False
        End If
        If My.Settings.reconstruir_huellas = "1" Then
            configuracion.CheckBox63.Checked = True
        Else
            configuracion.CheckBox63.Checked = False
        End If
        If My.Settings.tarj_fich = "1" Then
            configuracion.CheckBox12.Checked = True
        Else
            configuracion.CheckBox12.Checked = False
        End If
        If My.Settings.ev_ctrl_O = "1" Then
            configuracion.CheckBox14.Checked = True
        Else
            configuracion.CheckBox14.Checked = False
        End If
        If My.Settings.arrancar_minimizado = "1" Then
            configuracion.CheckBox15.Checked = True
        Else
            configuracion.CheckBox15.Checked = False
        End If
        If My.Settings.mostrar_bienv = "1" Then
            configuracion.CheckBox4.Checked = True
        Else
            configuracion.CheckBox4.Checked = False
        End If
        If My.Settings.temp = "1" Then
            configuracion.CheckBox3.Checked = True
        Else
            configuracion.CheckBox3.Checked = False
        End If
        ' recarga_huellas also switches the reload timer itself, not just its checkbox.
        If My.Settings.recarga_huellas = "1" Then
            configuracion.CheckBox7.Checked = True
            Timer_Reconexion_huellas.Enabled = True
        Else
            configuracion.CheckBox7.Checked = False
            Timer_Reconexion_huellas.Enabled = False
        End If
        configuracion.t_rec_huellas.Text = My.Settings.Tiempo_recarga_huellas
        ' An empty saved reload time falls back to "60" before the interval is computed.
        If configuracion.t_rec_huellas.Text = "" Then
            configuracion.t_rec_huellas.Text = "60"
        End If
        Try
            ' Int of the text times 1000 gives milliseconds: "60" becomes 60000 ms. Non-numeric
            ' text fails the conversion, and zero is rejected by the Interval setter. Both
            ' exceptions are swallowed, so the timer keeps its previous interval.
            Timer_Reconexion_huellas.Interval = Int(configuracion.t_rec_huellas.Text) * 1000
        Catch
        End Try

        ' buscapuerto runs before the saved port index is applied to cmbPort3 below.
        configuracion.buscapuerto()
        Try
            configuracion.tam_tarj.Text = My.Settings.tam_tarj
        Catch ex As Exception
        End Try

        Try
            ' An index outside the combo's current item range throws. The exception is swallowed
            ' and the current selection stays.
            configuracion.cmbPort3.SelectedIndex = My.Settings.puerto_pcr
        Catch

        End Try

        If My.Settings.USAR_PCR = "1" Then
            configuracion.CheckBox85.Checked = True
        Else
            configuracion.CheckBox85.Checked = False
        End If
        configuracion.comando_Entrada.Text = My.Settings.comando_entrada
        configuracion.comando_Salida.Text = My.Settings.comando_salida
        ' When usa_omikey is "1", the card reader is also started later, after the email step.
        ' When it is not, a hint is added to ListBox1 instead.
        If My.Settings.usa_omikey = "1" Then
            configuracion.CheckBox6.Checked = True
        Else
            configuracion.CheckBox6.Checked = False
            ListBox1.Items.Add("Para usar un Lector de Tarjetas emulador teclado active la opcion 'Usar lector emulador teclado' en 'Parametros'.")
        End If
        ' An empty tiempo_bienv leaves the box's existing text in place.
        If Not My.Settings.tiempo_bienv = "" Then
            configuracion.tiempo.Text = My.Settings.tiempo_bienv
        End If
        ' There is no Else here: a value other than "1" leaves CheckBox4 in whatever state it
        ' already had.
        If My.Settings.n_m_mas = "1" Then
            CheckBox4.Checked = True
        End If


        VolumeSerialNumber()
        ' versionbd is the schema target. It is compared with the stored schema version and
        ' written back by the last migration step.
        versiondcpr = "2.03.08"
        versionbd = "1.215"
        ' The same version text is copied into the main form, inicio and acercade, so all three
        ' always agree.
        ver.Text = versiondcpr
        inicio.version.Text = ver.Text
        acercade.version.Text = ver.Text
        acercade.versiondb.Text = versionbd
        ' Actualizamos versión
        Try
            ' Written as plain text without EncriptarCadena, over any earlier content, and any
            ' failure is ignored.
            v_ruta_d = "c:\DK\dcpr2.ver"
            Dim TextoAEncriptar As String = versiondcpr
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        Catch ex As Exception
        End Try

        ' The admin and user codes are shown here from the file values. They are shown again after
        ' the codes are fetched from the configuration store.
        pass_Ad.Text = My.Settings.cod_Admin
        pass_usu.Text = My.Settings.cod_usu
        ' With identificaciones "1", an empty admin code shows GroupBox3 and keeps ToolStrip1
        ' enabled, while a non-empty code disables ToolStrip1. With any other value the toolbar is
        ' enabled and GroupBox3 is hidden.
        If My.Settings.identificaciones = "1" Then
            configuracion.CheckBox1.Checked = True
            If pass_Ad.Text = "" Then
                GroupBox3.Visible = True
                ToolStrip1.Enabled = True
            Else
                ToolStrip1.Enabled = False
            End If
        Else
            configuracion.CheckBox1.Checked = False
            ToolStrip1.Enabled = True
            GroupBox3.Visible = False
        End If

        ' Ahora leemos las licencias 
        v_ruta_d = "c:\DK\L.IO"
        ' L.IO and U.IO are only read, never seeded. When a file is missing, its variable keeps
        ' whatever value it already held.
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            LDK = e_D.DesEncriptarCadena(L)
        End If


        v_ruta_d = "c:\DK\U.IO"
        If IO.File.Exists(v_ruta_d) = True Then
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
            Dim Lector As New StreamReader(archivo)
            Dim L As String
            L = Lector.ReadLine()
            Lector.Close()
            UDK = e_D.DesEncriptarCadena(L)
        End If

        If LDK = "1" Then
            My.Settings.LIC_DK = True
        Else
            My.Settings.LIC_DK = False
        End If
        My.Settings.LIC_DK = False
        ' Asignador 
        If My.Settings.LIC_DK = True Then
            inicio.en_dk.Visible = True
            en_dk.Visible = True
            ' Re-reads both files until at least one of them decrypts to a non-empty string,
            ' showing a message on every pass where both are still empty.
            Do While UDK = "" And LDK = ""
                v_ruta_d = "c:\DK\L.IO"
                If IO.File.Exists(v_ruta_d) = True Then
                    Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                    Dim Lector As New StreamReader(archivo)
                    Dim L As String
                    L = Lector.ReadLine()
                    Lector.Close()
                    LDK = e_D.DesEncriptarCadena(L)
                End If


                v_ruta_d = "c:\DK\U.IO"
                If IO.File.Exists(v_ruta_d) = True Then
                    Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.OpenOrCreate, FileAccess.Read)
                    Dim Lector As New StreamReader(archivo)
                    Dim L As String
                    L = Lector.ReadLine()
                    Lector.Close()
                    UDK = e_D.DesEncriptarCadena(L)
                End If
                If UDK = "" And LDK = "" Then
                    MsgBox("Por favor inicie sesion en DactilKey")
                End If
            Loop
        Else
            inicio.en_dk.Visible = False
        End If


        ' usuDK displays UDK as it stands after the file reads above.
        usuDK.Text = UDK
        ' Both checks run before the branch below, which reads regi and regipru.
        comprobar_registro()
        comprobar_prueba()
        ' With regi "1", control goes to the registration check. Otherwise, regipru "1" stays on
        ' the free-mode path and anything else also goes to the registration check. For example,
        ' regi "0" with regipru "1" shows the free-mode message and splash.
        If regi = "1" Then
            GoTo Abrir_registro
        ElseIf regipru = "1" Then

        Else
            GoTo Abrir_registro
        End If

        Dim difaddd As Integer
        difaddd = DateDiff(DateInterval.Day, regipru2, Now)

        ' Mensajes Tipo Licencia
        Select Case idioma

            ' The message is chosen by idioma; a value outside 0 to 3 shows no message at all.
            Case 0
                MsgBox("Recuerde: Esta en modo gratuito, maximo 10 usuarios.")
            Case 1
                MsgBox("Remember: This is a Free License, max. 10 users.")
            Case 2
                MsgBox("Denken Sie daran:. Das ist kostenlos, max 10 Teilnehmer")
            Case 3
                MsgBox("Recordeu: Aquesta en manera gratuïta, màxim 10 usuaris.")

        End Select

        ' The free-mode path shows lgrat, disables ToolStripButton29 and starts inicio's timer
        ' before showing the splash.
        lgrat.Visible = True
        ToolStripButton29.Enabled = False
        inicio.Timer1.Enabled = True
        ' ShowDialog blocks until the splash closes. The GoTo then skips the whole registration
        ' block and continues at salirform.
        inicio.ShowDialog()
        GoTo salirform
Abrir_registro:
' Retry target. regenerar_DK and the user-count check further down jump back here, and everything
' from this point on, including driver start, connection and migration, runs again.
Comprobar_registro_Automatico:
        ' The company and machine name go into both the registration form and the splash, so they
        ' show the same saved values.
        aREG = My.Settings.empresa
        registro.registradoa.Text = aREG
        inicio.REGISTRADOA.Text = registro.registradoa.Text

        MREG = My.Settings.maquina
        registro.anmaquina.Text = MREG
        inicio.nmaquina.Text = MREG
        ' The saved machine name is compared with registro.nmaquina.Text. On a mismatch, LIC_DK
        ' True runs regenerar_DK and repeats the check, while otherwise the registration dialog
        ' opens.
        If Not registro.anmaquina.Text = registro.nmaquina.Text Then
            If My.Settings.LIC_DK = True Then
                regenerar_DK()
                GoTo Comprobar_registro_Automatico
            End If
            registro.ShowDialog()

        Else
            SREG = My.Settings.n_serie
            registro.nserie.Text = SREG
            inicio.nserie.Text = SREG
            acercade.nserie.Text = SREG
            ' When the machine names match, the saved serial is compared with registro.Label9.Text
            ' under the same retry-or-dialog rule.
            If Not SREG = registro.Label9.Text Then
                If My.Settings.LIC_DK = True Then
                    regenerar_DK()
                    GoTo Comprobar_registro_Automatico
                End If
                registro.ShowDialog()
            Else
                ' When both match, an unregistered state still opens the registration dialog. A
                ' registered one shows the splash and disables ToolStripButton26.
                If Not regi = "1" Then
                    registro.ShowDialog()
                Else
                    inicio.Timer1.Enabled = True
                    inicio.ShowDialog()
                    ToolStripButton26.Enabled = False
                End If
            End If
        End If
salirform:
        ' noenviarnada is mirrored into CheckBox5. The same flag later decides whether the email
        ' resend and the server contact happen at all.
        If My.Settings.noenviarnada = "1" Then
            configuracion.CheckBox5.Checked = True
        Else
            configuracion.CheckBox5.Checked = False
        End If

        Try
            ' Any exception from Conexion_externa is swallowed and startup continues.
            Conexion_externa()
        Catch

        End Try


        ' Sets the busy state: the spinner picture and Timer5 go on and five buttons go off. Under
        ' salir only Button1, Button2 and Button3 are re-enabled.
        PictureBox12.Visible = True
        Timer5.Enabled = True
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button6.Enabled = False
        Button7.Enabled = False
        iad.Text = "I.A.D.: Cargando Drivers Nitgen ..."

        ' Inicianos Nitgen 
        Try
            ' A driver start failure is shown with its exception text, and startup still goes on
            ' to the database connection.
            NSDK_Ini()
        Catch ex As Exception
            MsgBox("No se puedieron cargar los controladores de Nitgen " & ex.ToString)
        End Try

        '' conectando con la Base Datos 
        iad.Text = "I.A.D.: Conectando con la Base Datos  .."
        ' Conexion runs before the fingerprint load and before every configuration-store read
        ' below.
        Conexion()
        ' Carga Base de Datos Huellas en segundo plano 
        iad.Text = "I.A.D.: Cargando Base Datos Huellas ..."
        cmdLoadDB_Click_inicio()
        iad.Text = "I.A.D.: Comprobando registro ..."
        ' Applies only to trial mode without registration. After ultid, a codalta above 11, for
        ' example "12", disables registro.Button3, warns, and jumps back to the registration
        ' check. Text that is not a number makes Int throw, and nothing here catches it.
        If regipru = "1" And Not regi = "1" Then
            ultid()
            If Int(altausuario.codalta.Text) > 11 Then
                registro.Button3.Enabled = False
                MsgBox("Exceso de Usuarios.")
                GoTo Comprobar_registro_Automatico
            End If

        End If
        ' Colocamos contraseña de Administrador y código usuario 
        Try
            ' Now that the connection step has run, the admin and user codes are fetched again
            ' from keys 7 and 9. Their files are rewritten with FileMode.Create, and a failure
            ' keeps the values loaded earlier.
            v_ruta_d = "c:\infodcpr2\configuracion\coda.dp"
            recuperar_configuracion(7)
            My.Settings.cod_Admin = tvalor
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.cod_Admin)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.Create, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        Catch ex As Exception

        End Try

        Try
            v_ruta_d = "c:\infodcpr2\configuracion\codu.dp"
            recuperar_configuracion(9)
            My.Settings.cod_usu = tvalor
            Dim TextoAEncriptar As String = e_D.EncriptarCadena(My.Settings.cod_usu)
            Dim archivo As FileStream = IO.File.Open(v_ruta_d, FileMode.Create, FileAccess.Write)
            Dim Escritor As New StreamWriter(archivo)
            Escritor.Write(TextoAEncriptar)
            Escritor.Close()
        Catch ex As Exception

        End Try

        ' The boxes are refreshed so they show the codes as they stand after the store reads.
        pass_Ad.Text = My.Settings.cod_Admin
        pass_usu.Text = My.Settings.cod_usu
        ' Comprobar Versiones Bd 
        recuperar_configuracion(4)
        bdnec = tvalor
        iad.Text = "I.A.D.: Revisando estado Base de Datos MySql ..."
        PictureBox12.Visible = True
        Timer5.Enabled = True
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button6.Enabled = False
        Button7.Enabled = False
        ' Comprobar Versiones Bd 
        Try
            ' Val compares the versions as numbers. A stored "1.19" gives 1.19 < 1.215, so
            ' migrations run, while "1.215" goes to the Else branch. Text that Val cannot read
            ' gives 0, which is also below the target.
            If Val(bdnec) < Val(versionbd) Then
                Select Case idioma
                    Case 0
                        ListBox1.Items.Add("Por actualizacion de version de VELTEVIK es preciso actualizar la base de datos.Este proceso se realizará automaticamente.")
                    Case 1
                        ListBox1.Items.Add("For updated version of the VELTEVIK is necessary to update the database. This will happen automatically.")
                    Case 2
                        ListBox1.Items.Add("Aktualisierung der Version von VELTEVIK beruhen datos.Este Prozess aktualisiert wird automatisch erledigt.")
                    Case 3
                        ListBox1.Items.Add("Per actualitzacio de version de VELTEVIK cal actualitzar la base de datos.Este procés es realitzarà automàticament.")
                End Select

                ' Doubling every backtick keeps the database name inside a single backtick-quoted
                ' identifier in each statement below; a name a`b becomes a``b. It is computed
                ' once, before the Bd label, so each pass of the loop reuses it.
                Dim bd_esc As String = Replace(bd, "`", "``")
' Each Case runs one step, records the next version with UPDATE_CONFIGURACION under key 4, sets
' bdnec and jumps back here. A database at "1.16" therefore runs every step from 1.16 through
' 1.214, and the last step writes versionbd. A bdnec that matches no Case leaves the Select
' without running anything.
Bd:
                Select Case bdnec
                    ' A stored version of "0" skips every migration and goes straight to the
                    ' report.
                    Case "0"
                        GoTo Actualizacion_Bd_fin
                    Case "1.12"
                        ' The connection is closed first, so Open is never called on a connection
                        ' that is already open, which would throw.
                        If Not DBCon Is Nothing Then DBCon.Close()
                        DBCon.Open()

                        Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`incidencias` ADD COLUMN `nombre_incidencia` varchar(40) NULL DEFAULT NULL;"
                        Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()
                        ' The version is recorded only after the statement succeeds. If
                        ' ExecuteNonQuery throws, the stored version stays at 1.12, the outer
                        ' Catch ends the loop, and the step is attempted again on the next start.
                        UPDATE_CONFIGURACION("1.13", 4)
                        bdnec = "1.13"
                        GoTo Bd

                        '' Bd 1.13 
                    Case "1.13"
                        If Not DBCon Is Nothing Then DBCon.Close()
                        DBCon.Open()
                        ' Creamos tabla y añadimos campos 
                        Dim SQL6 As String = "CREATE TABLE `" & bd_esc & "`.`empresa`(  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                        Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `empresa` varchar(40);"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `nif` varchar(40);"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `direccion` varchar(100);"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `telefono` varchar(40);"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `file_name` varchar(64);"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `file`MEDIUMBLOB NULL DEFAULT NULL;"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        ' Inserts one row with '0' and empty-string placeholders, after all of its
                        ' columns exist.
                        SQL6 = "INSERT INTO `" & bd_esc & "`.`empresa`(empresa,nif,direccion,telefono,file_name,file) values( '0','0','0','0','','' )"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        ' Version 1.14 is written only after the table, its six columns and the
                        ' row all succeed. A failure partway through leaves 1.13 stored.
                        UPDATE_CONFIGURACION("1.14", 4)
                        DBCon.Close()
                        bdnec = "1.14"
                        GoTo Bd

                    Case "1.14"

                        If Not DBCon Is Nothing Then DBCon.Close()
                        DBCon.Open()
                        ' Steps with no inner Try, from 1.12 through 1.18, let any error reach the
                        ' outer Catch, which stops the loop at the current version.
                        Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` ADD COLUMN `N_tarjeta` varchar(40) NULL DEFAULT NULL;"
                        Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        UPDATE_CONFIGURACION("1.15", 4)
                        DBCon.Close()
                        bdnec = "1.15"
                        GoTo Bd

                    Case "1.15"
                        If Not DBCon Is Nothing Then DBCon.Close()
                        DBCon.Open()
                        ' Creamos campo  
                        Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` ADD COLUMN `DNI` varchar(40) NULL DEFAULT NULL;"
                        Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` ADD COLUMN `N_socio` varchar(40) NULL DEFAULT NULL;"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        ' Creamos tabla y añadimos campos 
                        SQL6 = "CREATE TABLE `" & bd_esc & "`.`fichajes_erroneos` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_erroneos` ADD COLUMN `Fecha` date;"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_erroneos` ADD COLUMN `Hora` varchar(40) NULL DEFAULT NULL;"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_erroneos` ADD COLUMN `Mensaje` varchar(240) NULL DEFAULT NULL;"
                        cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()
                        UPDATE_CONFIGURACION("1.16", 4)
                        DBCon.Close()
                        bdnec = "1.16"
                        GoTo Bd

                    Case "1.16"
                        If Not DBCon Is Nothing Then DBCon.Close()
                        DBCon.Open()
                        ' Creamos campo 
                        Try
                            Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` ADD COLUMN `filename` varchar(240) NULL DEFAULT NULL;"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()
                        Catch
                        End Try
                        UPDATE_CONFIGURACION("1.17", 4)
                        DBCon.Close()
                        bdnec = "1.17"
                        GoTo Bd

                    Case "1.17"
                        If Not DBCon Is Nothing Then DBCon.Close()
                        DBCon.Open()
                        ' Creamos campo 
                        Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` ADD COLUMN `Huella_Tomada` varchar(1) NULL DEFAULT NULL;"
                        Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()

                        UPDATE_CONFIGURACION("1.18", 4)
                        DBCon.Close()
                        bdnec = "1.18"
                        GoTo Bd

                    Case "1.18"
                        If Not DBCon Is Nothing Then DBCon.Close()
                        DBCon.Open()
                        Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `EMAIL` varchar(100)  NULL DEFAULT 0;"
                        Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                        cmd6.CommandText = SQL6
                        cmd6.CommandType = CommandType.Text
                        cmd6.Connection = DBCon
                        cmd6.ExecuteNonQuery()
                        UPDATE_CONFIGURACION("1.19", 4)
                        DBCon.Close()
                        bdnec = "1.19"
                        GoTo Bd

                    Case "1.19"
                        ' The Catch rethrows, so a failure reaches the outer Catch. The stored
                        ' version stays at 1.19 and no later step runs on this start.
                        Try
                            If Not DBCon Is Nothing Then DBCon.Close()
                            DBCon.Open()
                            Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` ADD COLUMN `Fecha_baja` varchar(25) NULL DEFAULT NULL;"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            ' The version moves from 1.19 to 1.209. As a decimal, 1.209 still
                            ' compares below the 1.215 target in the check above.
                            UPDATE_CONFIGURACION("1.209", 4)
                            DBCon.Close()
                            bdnec = "1.209"
                            GoTo Bd
                        Catch
                            Throw
                        End Try
                        GoTo Actualizacion_Bd_fin
                    Case "1.209"
                        Try
                            If Not DBCon Is Nothing Then DBCon.Close()
                            DBCon.Open()
                            ' The new table gets its id key first and then seven columns, one
                            ' statement each; any failure rethrows and leaves 1.209 stored.
                            Dim SQL6 As String = "CREATE TABLE `" & bd_esc & "`.`fichajes_automaticos` (  `id` int(11) NOT NULL AUTO_INCREMENT,  PRIMARY KEY (`id`)) ENGINE=InnoDB;"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `Codusuario` varchar(40) NULL DEFAULT NULL;"
                            cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `Usuario` varchar(40) NULL DEFAULT NULL;"
                            cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `Fecha` date;"
                            cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `Hora` varchar(40) NULL DEFAULT NULL;"
                            cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `ES` varchar(40) NULL DEFAULT NULL;"
                            cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `Retraso` varchar(40) NULL DEFAULT NULL;"
                            cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            SQL6 = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `Anticipo` varchar(40) NULL DEFAULT NULL;"
                            cmd6 = New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            UPDATE_CONFIGURACION("1.210", 4)
                            DBCon.Close()
                            bdnec = "1.210"
                            GoTo Bd
                        Catch
                            Throw
                        End Try
                        GoTo Actualizacion_Bd_fin
                    Case "1.210"
                        Try
                            If Not DBCon Is Nothing Then DBCon.Close()
                            DBCon.Open()

                            ' UserFIR is added as varchar(800) here and turned into MEDIUMBLOB by
                            ' the next step.
                            Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` ADD COLUMN `UserFIR` varchar(800) NULL DEFAULT 0;"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            UPDATE_CONFIGURACION("1.211", 4)
                            DBCon.Close()
                            bdnec = "1.211"
                            GoTo Bd
                        Catch
                            Throw
                        End Try
                        GoTo Actualizacion_Bd_fin
                    Case "1.211"
                        Try
                            If Not DBCon Is Nothing Then DBCon.Close()
                            DBCon.Open()

                            ' Changes UserFIR's type to MEDIUMBLOB. If this throws, 1.211 stays
                            ' stored and the change is retried on the next start.
                            Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`USUARIOS` modify `UserFIR` MEDIUMBLOB NULL DEFAULT NULL;"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()

                            UPDATE_CONFIGURACION("1.212", 4)
                            DBCon.Close()
                            bdnec = "1.212"
                            GoTo Bd
                        Catch
                            Throw
                        End Try
                        GoTo Actualizacion_Bd_fin
                    Case "1.212"
                        Try
                            If Not DBCon Is Nothing Then DBCon.Close()
                            DBCon.Open()

                            Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`empresa`  ADD COLUMN `ciudad` varchar(100);"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()
                        Catch
                        End Try
                        ' This step advances to 1.213 even if adding ciudad failed, because its
                        ' Catch is empty.
                        UPDATE_CONFIGURACION("1.213", 4)
                        DBCon.Close()
                        bdnec = "1.213"
                        GoTo Bd

                    Case "1.213"
                        Try
                            If Not DBCon Is Nothing Then DBCon.Close()
                            DBCon.Open()

                            Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`fichajes` ADD COLUMN `Departamento` varchar(4) NULL DEFAULT NULL;"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()
                        Catch
                        End Try

                        UPDATE_CONFIGURACION("1.214", 4)
                        DBCon.Close()
                        bdnec = "1.214"
                        GoTo Bd
                    Case "1.214"
                        Try
                            If Not DBCon Is Nothing Then DBCon.Close()
                            DBCon.Open()
                            Dim SQL6 As String = "ALTER TABLE `" & bd_esc & "`.`fichajes_automaticos` ADD COLUMN `Departamento` varchar(4) NULL DEFAULT NULL;"
                            Dim cmd6 As New MySql.Data.MySqlClient.MySqlCommand
                            cmd6.CommandText = SQL6
                            cmd6.CommandType = CommandType.Text
                            cmd6.Connection = DBCon
                            cmd6.ExecuteNonQuery()
                        Catch

                        End Try
                        ' The last step writes versionbd itself, not a literal. It then leaves the
                        ' Select and falls through to the report at Actualizacion_Bd_fin.
                        UPDATE_CONFIGURACION(versionbd, 4)
                        DBCon.Close()

                End Select

Actualizacion_Bd_fin:
                ' The report is chosen by idioma, and only the Spanish branch also calls
                ' lee_orden. The label shows tvalor as it stands after the migration calls.
                Select Case idioma
                    Case 0
                        ListBox1.Items.Add("Base de Datos actualizada")
                        lee_orden("Base de Datos actualizada")
                        checkbd.Text = "Base Datos version " & tvalor
                    Case 1
                        ListBox1.Items.Add("Database Updated")
                        checkbd.Text = "Database version " & tvalor
                    Case 2
                        ListBox1.Items.Add("Datenbank aktualisiert")
                        checkbd.Text = "Data-Base-Version" & tvalor
                    Case 3
                        ListBox1.Items.Add("Base de Dades actualitzada")
                        checkbd.Text = "Base Dades version" & tvalor
                End Select


            Else
                Select Case idioma

                    Case 0
                        checkbd.Text = "Base Datos version " & tvalor
                    Case 1
                        checkbd.Text = "Database version " & tvalor
                    Case 2
                        checkbd.Text = "Data-Base-Version" & tvalor
                    Case 3
                        checkbd.Text = "Base Dades version" & tvalor
                End Select
            End If

        Catch ex As Exception
            ' Any migration error ends up here. The label shows tvalor, lee_orden is called, and
            ' startup goes on without showing the exception.
            checkbd.Text = "Base Datos version " & tvalor
            lee_orden(checkbd.Text)
        End Try

        'Carga Empresa
        Try
            ' A failure in showempresa is logged as "S.E. Error" in ListBox1 and does not stop
            ' startup.
            showempresa()
            ListBox1.Items.Add("S.E. OK")
        Catch
            ListBox1.Items.Add("S.E. Error")
        End Try

        ' Key 8 feeds cierre_Auto_inci and CheckBox8, and keys 5 and 6 fill phn and phe. The
        ' recuperar_configuracion calls themselves sit outside any Try.
        recuperar_configuracion(8)
        Try
            My.Settings.cierre_Auto_inci = tvalor
            If My.Settings.cierre_Auto_inci = "1" Then
                configuracion.CheckBox8.Checked = True
            Else
                configuracion.CheckBox8.Checked = False
            End If
        Catch

        End Try
        recuperar_configuracion(5)
        configuracion.phn.Text = tvalor
        ListBox1.Items.Add("P.H.N. OK")
        recuperar_configuracion(6)
        configuracion.phe.Text = tvalor
        ListBox1.Items.Add("P.H.E. OK")

        ' Revisamos si hay algún email enviado 
        iad.Text = "I.A.D.: Revisando envio de Notificaciones ..."
        ' The pending email is resent only when noenviarnada is not "1" and enviado_email converts
        ' to False. A value CBool cannot convert throws into the outer Catch, which logs an error.
        If Not My.Settings.noenviarnada = "1" Then
            Try
                If Not CBool(My.Settings.enviado_email) Then
                    Try
                        registro.enviar_Email("reenvio con conexion", My.Settings.email_pendiente)
                        ListBox1.Items.Add("E. Mail. OK")
                    Catch
                        ListBox1.Items.Add("E. Mail. Error")
                    End Try
                End If
            Catch
                ListBox1.Items.Add("E. Mail. Error")

            End Try

        End If


        Try

            If My.Settings.usa_omikey = "1" Then
                ' The reader is started only when usa_omikey is "1", and any exception it raises
                ' is ignored.
                inciar_lectorMifare()
            End If
        Catch ex As Exception

        End Try

        iad.Text = "I.A.D.: Conectando con servidor principal I.A.D. ( Inteligencia Artificial de Velnenix )..."
        If Not My.Settings.noenviarnada = "1" Then
            ' Without an ID_IAE, existo_en_IAD is called. With one, the ID is shown and the two
            ' IAD calls run. The license lookup uses machine, serial, email and company only when
            ' ID_licencia is still empty after loading ID_L.dp.
            If My.Settings.ID_IAE = "" Then
                intento_existe_IAD = intento_existe_IAD + 1
                My.Settings.ID_IAE = ""
                If intento_existe_IAD = 3 Then
                    GoTo salir
                End If
                existo_en_IAD()
            Else
                la_ID_IAD.Text = My.Settings.ID_IAE
                iad.Text = "I.A.D.: Conectado con servidor principal I.A.D. ( Inteligencia Artificial de Velnenix ), esperando instrucciones ..."
                IAD_informa_ultima_conexion()
                IAD_recibe_intrucciones()
            End If
            If My.Settings.ID_licencia = "" Then
                EXISTE_licencia(My.Settings.maquina, My.Settings.n_serie, My.Settings.email, My.Settings.empresa)
            Else
                ID_L.Text = My.Settings.ID_licencia
            End If
        Else
            ' No enviamos nada 
        End If
' salir ends the busy state started before the driver step: the spinner and Timer5 stop and the
' ready indicator appears.
salir:
        PictureBox12.Visible = False
        PictureBox11.Visible = True
        Timer5.Enabled = False
        iad.Visible = False
        iadok.Visible = True
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Me.Refresh()

        Try
            ' The Hamster2 text is converted to a CheckState: "0" is unchecked, "1" checked and
            ' "2" indeterminate. Non-numeric or out-of-range text throws, and the exception is
            ' ignored.
            CheckBox1.CheckState = My.Settings.Hamster2
        Catch
        End Try

        ' An empty email, or "0", opens the configuration dialog 209 px right of and 25 px below
        ' this form's position.
        If configuracion.email.Text = "" Or configuracion.email.Text = "0" Then
            configuracion.Location = New Point(Location.X + 209, Location.Y + 25)
            configuracion.ShowDialog()
            ' Under Mono a form that its closing shows (Form1.Show) during this modal loop stays disabled.
            Enabled = True
        End If

        ' revisar_Actualizacion runs only after the configuration dialog, if shown, has closed.
        revisar_Actualizacion()

        Try
            ' The label text is parsed as a date and compared with today. For example, a date 20
            ' days ahead gives 20 < 30 and turns Timer10 on, and a past date gives a negative
            ' count, which also turns it on. Text that is not a date throws, and the exception is
            ' ignored.
            Dim f_la As Date = f_hasta_Asis.Text
            Dim dias_hasta As Integer
            dias_hasta = DateDiff(DateInterval.Day, Now.Date, f_la)
            If dias_hasta < 30 Then
                Timer10.Enabled = True

            End If
        Catch
        End Try

        ' Comprobar saber si es anulada la maquina 
        If existo_en_MAC_ANU() = True Then
            ' Shown modally when existo_en_MAC_ANU returns True, so startup waits until it is
            ' closed.
            mac_Anu.ShowDialog()
        End If

        ' Actualizamos ultima vez del usuario 
        Try
            ' Any failure in enviar_mac_uso is ignored.
            enviar_mac_uso("1")
        Catch

        End Try


        ' Timer7 is enabled last, after every startup dialog has closed.
        Timer7.Enabled = True


    End Sub

End Class
