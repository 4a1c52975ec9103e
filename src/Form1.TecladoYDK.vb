' Handles Ctrl+O on the form and rebuilds stored settings from encrypted files. The key handler
' shows and focuses the entrdat form and tries to play a sound. regenerar_DK writes an encrypted
' "1" into c:\DK\dcpr2.sos and shows regdk. It then waits until c:\DK\dcpr2_gen_ok.dp decrypts to
' "1". Finally it copies three decrypted configuration values into My.Settings and saves them.
Imports MySql.Data.MySqlClient
Imports System
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "CTRL+O"
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim ruta As String = ""
        ' KeyData is compared as a whole, so Ctrl+Shift+O or Ctrl+Alt+O do not match.
        If e.KeyData = (Keys.Control Or Keys.O) Then
            entrdat.Opacity = 1
            entrdat.TextBox1.Focus()
            ' Any playback error is swallowed, so entrdat is still shown.
            Try
                ruta = Application.StartupPath + "\Resources\pase.mp3"
                axwindowsmediaplayer1.URL = ruta
                axwindowsmediaplayer1.controls.play()
            Catch
            End Try
            entrdat.Show()
        End If
    End Sub
#End Region


    Private Sub regenerar_DK()
        Dim sos As String
        Dim ruta As String
        Dim fs As IO.FileStream
        Dim sr As IO.StreamReader
        Dim sw As IO.StreamWriter
        Dim sos_enc As String

        Dim enc As New encriptador
        regdk.Show()
        regdk.TopMost = True
        ' Refresh paints regdk now, because the polling loop below runs without pausing and pumps
        ' no messages.
        regdk.Refresh()
        Try
            ruta = "c:\DK\dcpr2.sos"
            sos_enc = enc.EncriptarCadena("1")
            fs = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Write)
            sw = New StreamWriter(fs)
            sw.Write(sos_enc)
            sw.Close()
        Catch ex As Exception
        End Try
' sos starts as Nothing, which VB compares as "", so this loop repeats while the file is missing,
' unreadable or not yet "1".
lvinicio:
        Try
            ruta = "c:\DK\dcpr2_gen_ok.dp"
            If IO.File.Exists(ruta) Then
                fs = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Read)
                sr = New StreamReader(fs)
                Dim linea = sr.ReadLine
                sr.Close()
                sos = enc.DesEncriptarCadena(linea)
            End If
        Catch
        End Try
        If sos <> "1" Then GoTo lvinicio
        regdk.TopMost = False
        regdk.Hide()

        ' Each setting is replaced only when its file exists, using the decrypted first line.
        ' Errors here are not caught.
        ruta = "c:\infodcpr2\configuracion\emp.dp"

        If IO.File.Exists(ruta) Then
            fs = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim valor = sr.ReadLine
            sr.Close()
            My.Settings.empresa = enc.DesEncriptarCadena(valor)
        End If
        ruta = "c:\infodcpr2\configuracion\maq.dp"

        If IO.File.Exists(ruta) Then
            fs = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim valor = sr.ReadLine
            sr.Close()
            My.Settings.maquina = enc.DesEncriptarCadena(valor)
        End If
        ruta = "c:\infodcpr2\configuracion\ns.dp"

        If IO.File.Exists(ruta) Then
            fs = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim valor = sr.ReadLine
            sr.Close()
            My.Settings.n_serie = enc.DesEncriptarCadena(valor)
        End If

        My.Settings.Save()
    End Sub
End Class
