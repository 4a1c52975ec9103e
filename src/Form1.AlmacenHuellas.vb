' Reads and writes user and configuration data in MySQL, converts images between files and byte
' arrays, and stores the fingerprint database through the NSDK calls, optionally uploading it over
' FTP. Both database methods share the DBCon connection: each closes it, reopens it, reads, and
' closes it again. recuperar_configuracion leaves its result in tvalor for other code to read.
' cmdSaveDB_Click writes status text in the language chosen by idioma and finishes by calling
' ActInfoDB to refresh a counter on the altausuario form.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Data
Imports System.Threading
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Threading.Thread
Imports System.Management
Imports System.Net

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ayu As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents avi_inter As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Timer11 As System.Windows.Forms.Timer
    Friend WithEvents Timer10 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents usuDK As System.Windows.Forms.Label
    Friend WithEvents ID_L As System.Windows.Forms.Label
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents en_dk As System.Windows.Forms.Label
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents axwindowsmediaplayer1 As WMPLib.WindowsMediaPlayer

    ''' <summary>
    ''' Message language for cmdSaveDB_Click: 0 Spanish, 1 English, 2 German, 3 Catalan; any other
    ''' value shows no message.
    ''' </summary>
    Public idioma As Integer
    Public DBCon As MySqlConnection
    ''' <summary>
    ''' Result of recuperar_configuracion; it keeps its value between calls.
    ''' </summary>
    Dim tvalor As String

    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents id As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Shows the value from NSDK_GetNumDB on the altausuario form; Str puts a leading space before
    ''' non-negative numbers, and any exception is ignored.
    ''' </summary>
    Sub ActInfoDB()
        Try
            altausuario.Text1.Text = Str(NSDK.NSDK_GetNumDB())

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sets fich_man.estadoact from the DF column of the matching USUARIOS row: "f" gives "Fuera",
    ''' "d" gives "Dentro", and any other value leaves the label unchanged.
    ''' </summary>
    Sub fichman(ByVal idu As String)

        ' The connection is closed first so that Open starts from a closed state even if an
        ' earlier call left it open.
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd As New MySqlCommand
        Dim reader As MySqlDataReader
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM USUARIOS where id = @id;"
        cmd.Parameters.AddWithValue("@id", idu)
        cmd.CommandType = CommandType.Text
        Try
            reader = cmd.ExecuteReader

        Catch
            MsgBox("Error")
            DBCon.Close()
            Exit Sub

        End Try
        ' With several matching rows the last one decides the label; with none the label stays as
        ' it was.
        While reader.Read
            Dim DF As Object = reader.Item("DF")

            If DF = "f" Then
                fich_man.estadoact.Text = "Fuera"
            ElseIf DF = "d" Then
                fich_man.estadoact.Text = "Dentro"
            End If

        End While
        reader.Close()
        reader = Nothing

        DBCon.Close()
    End Sub

    ''' <summary>
    ''' Reads the entire file into one array sized from its length; an empty file gives a
    ''' zero-length array.
    ''' </summary>
    Function imagen_Bytes(ByVal Path As String) As Byte()
        Dim Bin As Byte()
        Dim Fs As System.IO.FileStream
        Dim direc As String = Path
        Fs = New System.IO.FileStream(direc, IO.FileMode.Open, IO.FileAccess.Read)
        ReDim Bin(CInt(Fs.Length) - 1)
        Fs.Read(Bin, 0, Fs.Length)
        Fs.Close()

        Return Bin
    End Function

    ''' <summary>
    ''' The nombre argument is replaced, so every image goes through the same temp.jpg file.
    ''' </summary>
    Sub Bytes_imagen(ByVal Bin As Byte(), ByVal nombre As String, ByVal picture As PictureBox)
        nombre = "C:\infoDCPR2\temp.jpg"
        Dim Fs As System.IO.FileStream
        Dim Path As String = nombre
        ' The old file is deleted first because FileMode.CreateNew throws when the file already
        ' exists.
        If System.IO.File.Exists(Path) Then
            System.IO.File.Delete(Path)
        End If
        Fs = New System.IO.FileStream(Path, IO.FileMode.CreateNew)
        Fs.Write(Bin, 0, Bin.Length)
        Fs.Close()
        Fs = Nothing
        picture.Load(Path)
        picture.ImageLocation = Path
    End Sub


    ''' <summary>
    ''' Stores the valor of CONFIGURACION row zt in tvalor, keeping the last row when several match.
    ''' </summary>
    Sub recuperar_configuracion(ByVal zt As Integer)
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        Dim Cmd As New MySqlCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Cmd.Connection = DBCon

        Cmd.CommandText = "SELECT valor FROM CONFIGURACION where id = " & zt

        Cmd.CommandType = CommandType.Text

        Try

            reader = Cmd.ExecuteReader
        Catch
            MsgBox("Error " & Err.Description)
            DBCon.Close()
            Exit Sub
        End Try
        Do While reader.Read()

            tvalor = reader.Item("valor")
        Loop
        reader.Close()
        reader = Nothing
        ' tvalor is not cleared before the query, so with no matching row it keeps an earlier
        ' call's value; only an empty value is turned into "0".
        If tvalor = "" Then tvalor = 0


        DBCon.Close()

    End Sub
    ''' <summary>
    ''' Both branches below give a non-empty path, so the Else branch runs only when
    ''' reconstruir_huellas is "1". In that case the SDK save is skipped and the not-saved message
    ''' is shown.
    ''' </summary>
    Public Sub cmdSaveDB_Click()

        ToolStripStatusLabel1.Text = "Guardando Huellas"
        Dim path As String = ""
        If My.Settings.reconstruir_huellas = "1" Then
            path = "c:\infoDCPR2\VELTEVIKRhubc.fdb"
        Else
            path = My.Settings.ruta_bd_h & "\VELTEVIKRhubc.fdb"
        End If

        ToolStripStatusLabel1.Text = path
        If path <> "" And My.Settings.reconstruir_huellas <> "1" Then
            ' A non-zero result from NSDK_SaveDB produces no message, so the status label keeps
            ' showing the path.
            If NSDK.NSDK_SaveDB(path) = 0 Then
                Select Case idioma
                    Case 0
                        ListBox1.Items.Add("La base de datos de huellas se grabo correctamente !")
                        ToolStripStatusLabel1.Text = "Guardado Correctamente"
                    Case 1
                        ListBox1.Items.Add("Finder Database Saved!")
                        ToolStripStatusLabel1.Text = "Saved Ok"
                    Case 2
                        ListBox1.Items.Add("Die Datenbank Tracks aufgenommen wurden korrekt!")
                        ToolStripStatusLabel1.Text = "erfolgreich gespeichert"
                    Case 3
                        ListBox1.Items.Add("La base de dades d'empremtes es va gravar correctament!")
                        ToolStripStatusLabel1.Text = "Guardar Correctament"
                End Select
            End If


        Else

            Select Case idioma
                Case 0
                    ListBox1.Items.Add("No se  grabo la base de datos de archivo!")
                    ToolStripStatusLabel1.Text = "No Guardando BD huella en archivo"

                Case 1
                    ListBox1.Items.Add("Error saving Finger database!")
                    ToolStripStatusLabel1.Text = "Error saving"

                Case 2
                    ListBox1.Items.Add("Fehler beim Speichern der Datenbank!")
                    ToolStripStatusLabel1.Text = "Fehler beim Speichern"
                Case 3
                    ListBox1.Items.Add("Error gravant la base de dades!")
                    ToolStripStatusLabel1.Text = "Error Desant"
            End Select

        End If
        ' The upload runs whatever the save outcome was, sending the file at path under the name
        ' huellas.fdb.
        If My.Settings.sist_web = "1" And My.Settings.rut_ftp <> "" Then
            EnviarArchivoFTP(path, "huellas.fdb")
        End If
        ActInfoDB()

    End Sub

    ''' <summary>
    ''' The target URL is rut_ftp followed directly by the file name, so the setting has to include
    ''' any trailing separator. Setting Proxy to Nothing sends the request directly rather than
    ''' through a proxy.
    ''' </summary>
    Public Shared Sub EnviarArchivoFTP(ByVal OrigenArchivo As String, ByVal NombreArchivo As String)
        Dim req As FtpWebRequest = CType(FtpWebRequest.Create(My.Settings.rut_ftp & NombreArchivo), FtpWebRequest)
        req.Proxy = Nothing
        req.Credentials = New NetworkCredential(My.Settings.usu_ftp, My.Settings.pass_ftp)
        req.Method = WebRequestMethods.Ftp.UploadFile

        ' Read or upload failures are caught here and shown to the user. Errors from creating the
        ' request, above, are outside the Try and are not caught.
        Try
            Dim buffer As Byte() = IO.File.ReadAllBytes(OrigenArchivo)
            Dim stream As IO.Stream = req.GetRequestStream
            stream.Write(buffer, 0, buffer.Length)
            stream.Close()
            stream.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & ". El Archivo no pudo ser enviado, intente en otro momento")
        End Try
    End Sub

End Class
