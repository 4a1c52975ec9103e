Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' Creates the program's database (DCPR2, or nom_bd in web mode) with the base tables of
''' Resources\crearbd.sql and saves the connection settings and their .dp files, which Form1_Load
''' reads back at start. Form1_Load's upgrade chain then brings the new database to 1.215.
''' </summary>
Public Class CrearBD

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Database and user as Form1.Conexion takes them: DCPR2 and root, or the web settings.
        Dim nombre As String = "DCPR2"
        Dim usuario As String = "root"
        If CheckBox2.Checked Then
            nombre = bd.Text
            usuario = usu.Text
            My.Settings.sist_web = "1"
            My.Settings.usu_bd = usu.Text
            My.Settings.nom_bd = bd.Text
            My.Settings.rut_ftp = rut_ftp.Text
            My.Settings.usu_ftp = usu_ftp.Text
            My.Settings.pass_ftp = pass_ftp.Text
            guardar_dp("usu_bd.dp", My.Settings.usu_bd)
            guardar_dp("nom_bd.dp", My.Settings.nom_bd)
            guardar_dp("rut_ftp.dp", My.Settings.rut_ftp)
            guardar_dp("usu_ftp.dp", My.Settings.usu_ftp)
            guardar_dp("pass_ftp.dp", My.Settings.pass_ftp)
        Else
            My.Settings.sist_web = "0"
        End If
        My.Settings.servidor = serv.Text
        My.Settings.password = pass.Text
        My.Settings.Save()
        guardar_dp("sisW.dp", My.Settings.sist_web)
        guardar_dp("server.dp", My.Settings.servidor)
        guardar_dp("pass.dp", My.Settings.password)

        ' Form1 goes on with the database given here (its upgrade chain names bd), with the connection text Conexion builds.
        Form1.bd = nombre
        Dim cadena As String = "server=" & serv.Text & ";uid=" & usuario & ";password=" & pass.Text
        Form1.DBCon = New MySqlConnection(cadena & ";database=" & nombre)
        Form1.DBCon2 = New MySqlConnection(cadena & ";database=" & nombre)
        Form1.DBCon3 = New MySqlConnection(cadena & ";database=" & nombre)
        Form1.DBCon4 = New MySqlConnection(cadena & ";database=" & nombre)
        Try
            Using con As New MySqlConnection(cadena)
                con.Open()
                Dim cmd As New MySqlCommand("CREATE DATABASE IF NOT EXISTS `" & Replace(nombre, "`", "``") & "`", con)
                cmd.ExecuteNonQuery()
                con.ChangeDatabase(nombre)
                Dim script As New MySqlScript(con, File.ReadAllText(Application.StartupPath & "\Resources\crearbd.sql"))
                script.Execute()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        MsgBox("Base de Datos creada")
        Close()
    End Sub

    ' Written as Form1_Load reads them: the encrypted value on one line.
    Private Sub guardar_dp(ByVal archivo As String, ByVal valor As String)
        Dim e_D As New encriptador
        File.WriteAllText("c:\infodcpr2\configuracion\" & archivo, e_D.EncriptarCadena(valor))
    End Sub
End Class
