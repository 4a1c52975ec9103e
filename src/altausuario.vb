''' <summary>
''' New employee. Form1's ToolStripButton2 fills the combos, the code and the date before showing it.
''' </summary>
Public Class altausuario
    ' Read by Form1.Guardaralta: the print template and whether one was taken ("1") or not ("0").
    Public HUELLA_FIR As String
    Public h_registrada As String

    Private Sub departamentoALTA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles departamentoALTA.SelectedIndexChanged
        Form1.llenarseccionesalta2()
    End Sub

    ''' <summary>
    ''' Guardaralta stores the bytes of the file named in nom2, so the shrunk copy shown in imagenred
    ''' is written to a file of its own and nom2 names that file.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Label15.Text = OpenFileDialog1.FileName
            imagenred.Image = Form1.resizeImage(OpenFileDialog1.FileName)
            nom2.Text = "c:\infoDCPR2\imagenred.jpg"
            imagenred.Image.Save(nom2.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        HUELLA_FIR = NSDK.NSDK_GetUserFIR()
        If HUELLA_FIR = "" Then
            h_registrada = "0"
        Else
            h_registrada = "1"
        End If
        ' As Label13 says, saving is allowed once the print has been taken or its capture given up.
        Button2.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If nombrealta.Text = "" Or departamentoALTA.SelectedIndex < 1 Or seccionalta.SelectedIndex < 1 Or horarioALTA.SelectedIndex < 1 Then
            MsgBox(Label14.Text)
            Exit Sub
        End If
        Form1.Guardaralta(codalta.Text, Label15.Text)
        If HUELLA_FIR <> "" Then
            Form1.guardar_huella(codalta.Text, HUELLA_FIR)
            Form1.cmdSaveDB_Click()
        End If
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A closed dialog is only hidden, so the fields are emptied here for the next employee.
    ''' </summary>
    Private Sub altausuario_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        configuracion.reclamado = ""
        Form1.Timer_Reconexion_huellas.Enabled = True
        For Each c As Control In Controls
            If TypeOf c Is TextBox And c IsNot Text1 Then c.Text = ""
        Next
        imagenred.Image = Nothing
        Label15.Text = "---"
        HUELLA_FIR = ""
        h_registrada = ""
        Button2.Enabled = False
    End Sub
End Class
