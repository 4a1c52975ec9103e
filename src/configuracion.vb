' Configuration form code that declares WithEvents controls and reacts when CheckBox2 is toggled.
' The handler stores "1" or "0" in the Hamster2 user setting and saves the settings. It then
' rewrites h2.dp under c:\infodcpr2\configuracion with that value passed through EncriptarCadena.
' Last, it copies the check state to CheckBox1 on the Form1 default instance, so both boxes match.
' Settings are saved before the file work starts, so an exception while writing the file still
' leaves the setting persisted.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.IO
Imports System.Management

Partial Public Class configuracion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are declared WithEvents so that Handles clauses in this partial class can attach to
    ''' their events.
    ''' </summary>
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents t_rec_huellas As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents comando_Salida As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents comando_Entrada As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents n_hora As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents n_hora_fich As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CheckBox63 As System.Windows.Forms.CheckBox
    Friend WithEvents mac As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents ciudad As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents departamento As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents tam_tarj As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Ult_lectura3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox85 As System.Windows.Forms.CheckBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents cmbPort3 As System.Windows.Forms.ComboBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents sppuerto3 As System.IO.Ports.SerialPort
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            ' The setting is kept as the text "1" or "0", not as a Boolean, and that same text is
            ' what ends up in h2.dp.
            My.Settings.Hamster2 = "1"
        Else
            My.Settings.Hamster2 = "0"
        End If
        ' Save writes the changed user setting to disk now rather than when the application exits.
        My.Settings.Save()

        Dim enc As New encriptador

        Dim rutt As String = "c:\infodcpr2\configuracion\h2.dp"
        Dim existel As Boolean = System.IO.File.Exists(rutt)
        ' The old file is deleted first because FileMode.OpenOrCreate below does not truncate.
        ' Without the delete, writing a shorter value over longer old content would leave the old
        ' trailing characters in place. A failed delete is caught and ignored, and the write still
        ' goes ahead.
        If existel Then
            Try
                System.IO.File.Delete(rutt)
            Catch ex As Exception
            End Try
        End If
        ' What gets written is the result of EncriptarCadena on "1" or "0", not the plain setting
        ' value.
        Dim Txt_usuario As String = enc.EncriptarCadena(My.Settings.Hamster2)
        Dim FileName As String = rutt
        ' OpenOrCreate creates the file if it is missing. It still throws if the configuracion
        ' folder itself does not exist, because nothing here creates it.
        Dim fileStream As FileStream = System.IO.File.Open(FileName, FileMode.OpenOrCreate, FileAccess.Write)
        Dim streamWriter As New StreamWriter(fileStream)
        streamWriter.Write(Txt_usuario)
        ' Closing the StreamWriter flushes the buffered text and also closes the FileStream it
        ' wraps.
        streamWriter.Close()

        ' Assigning CheckState rather than Checked also carries an Indeterminate state across to
        ' Form1.CheckBox1.
        Form1.CheckBox1.CheckState = CheckBox2.CheckState
    End Sub


End Class
