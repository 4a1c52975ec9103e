''' <summary>Data the tests share: the finger on the sensor, base records and new employees.</summary>
Public Module Datos
    ''' <summary>Lays a finger on the stand-in reader (its file in the working folder).</summary>
    Public Sub PonerDedo(ByVal dedo As String)
        IO.File.WriteAllText(IO.Path.Combine(Carpeta, "huella_sensor.txt"), dedo)
    End Sub

    ''' <summary>One department, one section and one all-day schedule, made once.</summary>
    Public Sub Semilla()
        EnUI(Sub() Return)
        If CInt(Valor("SELECT COUNT(*) FROM DEPARTAMENTOS")) > 0 Then Return
        Valor("INSERT INTO DEPARTAMENTOS(descripcion) VALUES('Taller')")
        Valor("INSERT INTO secciones(ndepartamento, seccion) VALUES(1, 'Montaje')")
        Dim dias = "lmxjvsd".Select(Function(d) d & "he1,{0}hs1,{0}he2,{0}hs2,{0}l".Replace("{0}", d))
        Dim valores = Enumerable.Repeat("'00:00','23:59','00:00','00:00','1'", 7)
        Valor("INSERT INTO Horarios(" & String.Join(",", dias) & ") VALUES(" & String.Join(",", valores) & ")")
    End Sub

    ''' <summary>Adds an employee through TSB2's window, with a print when a finger is given and a photo when a file is.</summary>
    Public Function AltaEmpleado(ByVal nombre As String, ByVal tarjeta As String, Optional ByVal dedo As String = Nothing, Optional ByVal foto As String = Nothing) As Integer
        Semilla()
        EnUI(Sub()
                 Responder("altausuario", Sub(f)
                                                 With Forms.altausuario
                                                     If foto IsNot Nothing Then Responder("DialogForm", Sub(d) ElegirArchivo(Forms.altausuario.OpenFileDialog1, foto), Sub() Forms.altausuario.Button4.PerformClick())
                                                     .nombrealta.Text = nombre
                                                     .apellidosalta.Text = "Prueba"
                                                     .n_tarjeta.Text = tarjeta
                                                     .departamentoALTA.SelectedIndex = 1
                                                     .seccionalta.SelectedIndex = 1
                                                     .horarioALTA.SelectedIndex = 1
                                                     If dedo IsNot Nothing Then PonerDedo(dedo)
                                                     .Button1.PerformClick()
                                                     .Button2.PerformClick()
                                                 End With
                                             End Sub, Sub() Forms.Form1.ToolStripButton2.PerformClick())
             End Sub)
        Return CInt(Valor("SELECT MAX(id) FROM USUARIOS WHERE nombre = @p0", nombre))
    End Function

    ''' <summary>Answers "Crear BD" for a web-mode database on this machine, with the print store on its FTP server.</summary>
    Public Sub CrearBDWeb(ByVal bd As String, ByVal usuario_ftp As String, ByVal clave_ftp As String)
        With Forms.CrearBD
            .serv.Text = "localhost"
            .pass.Text = "x"
            .CheckBox2.Checked = True
            .usu.Text = "root"
            .bd.Text = bd
            .rut_ftp.Text = "ftp://localhost/"
            .usu_ftp.Text = usuario_ftp
            .pass_ftp.Text = clave_ftp
            .Button1.PerformClick()
        End With
    End Sub

    ''' <summary>Types the file name into the open-file dialog and presses Open.</summary>
    Public Sub ElegirArchivo(ByVal dialogo As FileDialog, ByVal ruta As String)
        Dim campo = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialogo)
        CType(campo("fileNameComboBox"), ComboBox).Text = ruta
        CType(campo("openSaveButton"), Button).PerformClick()
    End Sub
End Module
