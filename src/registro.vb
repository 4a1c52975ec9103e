''' <summary>
''' Registration window. Form1 fills every field before showing it (Form1.Arranque.vb, VolumeSerialNumber);
''' Label9 holds the serial the licence check expects and stays hidden.
''' </summary>
Public Class registro

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Continues as closing the window does: the start-up gate goes on after ShowDialog.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the message to the maker through the SMTP server of servidor_correo:puerto_correo, from the
    ''' company e-mail of the settings window (My.Settings.email stays empty while unregistered).
    ''' When sending fails the text is kept in email_pendiente for Form1_Load to resend.
    ''' </summary>
    Public Sub enviar_Email(ByVal asunto As String, ByVal texto As String)
        Try
            Dim mensaje As New System.Net.Mail.MailMessage(configuracion.email.Text, "info@velnenix.com", asunto, texto)
            Dim smtp As New System.Net.Mail.SmtpClient(My.Settings.servidor_correo, CInt(My.Settings.puerto_correo))
            smtp.Send(mensaje)
            My.Settings.enviado_email = True
        Catch
            My.Settings.email_pendiente = texto
            My.Settings.enviado_email = False
        End Try
        My.Settings.Save()
    End Sub

End Class
