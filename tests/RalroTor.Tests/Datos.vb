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

    ''' <summary>Adds an employee through TSB2's window, with a print when a finger is given.</summary>
    Public Function AltaEmpleado(ByVal nombre As String, ByVal tarjeta As String, Optional ByVal dedo As String = Nothing) As Integer
        Semilla()
        EnUI(Sub()
                 Respuestas("altausuario") = Sub(f)
                                                 With Forms.altausuario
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
                                             End Sub
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Respuestas.Remove("altausuario")
             End Sub)
        Return CInt(Valor("SELECT MAX(id) FROM USUARIOS WHERE nombre = @p0", nombre))
    End Function
End Module
