''' <summary>
''' Backup window (ToolStripButton20): dumps the program's database with mysqldump into the file the
''' user picks, using the same server, user, password and database as Form1's Conexion.
''' </summary>
Public Class copia

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancelling the file dialog ends here without running anything.
        If Not SaveFileDialog1.ShowDialog() = DialogResult.OK Then Exit Sub
        Dim usu As String = "root"
        Dim bd As String = "DCPR2"
        ' With sist_web "1" the database and user come from settings; otherwise the fixed root
        ' user and DCPR2 database are used.
        If My.Settings.sist_web = "1" Then
            bd = My.Settings.nom_bd
            usu = My.Settings.usu_bd
        End If
        ' Every value is wrapped in double quotes so a path or name with spaces stays a single
        ' argument.
        Dim info As New ProcessStartInfo("mysqldump", "--protocol=tcp --host=""" & My.Settings.servidor & """ --user=""" & usu & """ --password=""" & My.Settings.password & """ --result-file=""" & SaveFileDialog1.FileName & """ """ & bd & """")
        info.UseShellExecute = False
        info.CreateNoWindow = True
        Try
            Dim proceso As Process = Process.Start(info)
            ' Waits for the dump to finish, blocking this window; exit code 0 is taken as success.
            proceso.WaitForExit()
            If proceso.ExitCode = 0 Then
                MsgBox("Copia de seguridad realizada correctamente en " & SaveFileDialog1.FileName, MsgBoxStyle.Information)
            Else
                MsgBox("No se pudo realizar la copia de seguridad (mysqldump termino con codigo " & proceso.ExitCode & ").", MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            MsgBox("No se pudo realizar la copia de seguridad: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
