''' <summary>
''' Drives the program's start-up end to end on the UI thread through EnUI, then checks the database
''' and files that start-up leaves behind. A finished start-up leaves schema version 1.215 in row 4
''' of CONFIGURACION. Tests that need a first start of their own go through NuevaInstalacion. It
''' swaps out the default form instances, the working folder and the settings, runs the start-up
''' inside that, and in a Finally block puts everything back and drops the database, so the running
''' install is left as it was.
''' </summary>
Public Class Arranque
    <Fact>
    Sub J1_J2_el_primer_arranque_crea_la_base_y_la_lleva_a_1_215()
        ' Timer7 shows the window half a second after the start.
        Dim listo = False, estado = ""
        ' Polls up to 50 times at 100 ms, about five seconds, until Form1 is both visible and
        ' enabled; estado keeps the windows visible at the last poll so a failure shows what was
        ' in front.
        For i = 1 To 50
            EnUI(Sub()
                     ' Form state is read inside EnUI because WinForms controls belong to the UI
                     ' thread.
                     listo = Forms.Form1.Visible AndAlso Forms.Form1.Enabled
                     estado = Forms.Form1.Visible & "/" & Forms.Form1.Enabled & ": " & String.Join(", ", From f In System.Windows.Forms.Application.OpenForms.Cast(Of Form)() Where f.Visible Select f.Name)
                 End Sub)
            If listo Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(listo, estado)
        Assert.Contains(Mensajes, Function(m) m.StartsWith("No se encontro la Base de Datos"))
        Assert.Equal("1.215", Valor("SELECT valor FROM CONFIGURACION WHERE id = 4"))
        ' The first line of server.dp holds the server name encrypted; decrypting it with
        ' encriptador must give localhost.
        Dim cifrado = IO.File.ReadAllLines("c:\infodcpr2\configuracion\server.dp")(0)
        Assert.Equal("localhost", New encriptador().DesEncriptarCadena(cifrado))
    End Sub

    <Fact>
    Sub J1_los_ajustes_guardados_conservan_los_valores_por_defecto_nunca_asignados()
        ' What the next start reads back: the mail server keeps its default.
        EnUI(Sub()
                 RalroTor.My.MySettings.Default.Save()
                 RalroTor.My.MySettings.Default.Reload()
                 Assert.Equal("localhost", RalroTor.My.MySettings.Default.servidor_correo)
             End Sub)
    End Sub

    <Fact>
    Sub J1b_el_arranque_guarda_los_codigos_de_la_bd_y_no_da_por_hecha_la_actualizacion_que_falla()
        ' Its .dp files hold longer codes than its database (changed on another machine), and the database has
        ' the column of step 1.19 already.
        Dim archivos = {"c:\infodcpr2\configuracion\coda.dp", "c:\infodcpr2\configuracion\codu.dp"}
        NuevaInstalacion("fichj1b", Sub()
                                        For Each archivo In archivos
                                            ' Both code files get the same long encrypted code
                                            ' before start-up, so the check below can tell whether
                                            ' start-up overwrote them.
                                            IO.File.WriteAllText(archivo, New encriptador().EncriptarCadena("codigo-largo-de-otro-equipo"))
                                        Next
                                        Responder("CrearBD", Sub(f)
                                                                 CrearBDWeb("fichj1b", "ralrotor", "ralrotor")
                                                                 Valor("ALTER TABLE fichj1b.USUARIOS ADD COLUMN Fecha_baja varchar(25) NULL DEFAULT NULL")
                                                             End Sub, Sub() Forms.Form1.Show())
                                        ' Each .dp file is decrypted again; both must now hold
                                        ' "0", the codes of the new database, not the longer ones
                                        ' written above.
                                        Assert.Equal({"0", "0"}, archivos.Select(Function(a) New encriptador().DesEncriptarCadena(IO.File.ReadAllLines(a)(0))))
                                        ' Steps up to 1.18 ran; 1.19 failed, so the next start takes it up again.
                                        Assert.Equal("1.19", Valor("SELECT valor FROM fichj1b.CONFIGURACION WHERE id = 4"))
                                        ' ListBox1 must not announce a finished update, since one
                                        ' step failed.
                                        Assert.DoesNotContain("Base de Datos actualizada", Forms.Form1.ListBox1.Items.Cast(Of String))
                                    End Sub)
    End Sub

    <Fact>
    Sub J2_J36_el_primer_arranque_en_modo_web_lleva_a_1_215_la_bd_que_crea_y_guarda_en_ella_la_empresa()
        NuevaInstalacion("fichweb", Sub()
                                        Responder("CrearBD", Sub(f) CrearBDWeb("fichweb", "ralrotor", "ralrotor"),
                                                  Sub() Responder("configuracion", Sub(f)
                                                                                       With Forms.configuracion
                                                                                           .nempresa.Text = "Talleres Web"
                                                                                           .nif.Text = "B36363636"
                                                                                           .direccion.Text = "Calle Mayor 36"
                                                                                           .ciudad.Text = "Soria"
                                                                                           .telefono.Text = "975000036"
                                                                                           .email.Text = "web@example.com"
                                                                                           .Button6.PerformClick()
                                                                                           .Button1.PerformClick()
                                                                                       End With
                                                                                   End Sub, Sub() Forms.Form1.Show()))
                                        Assert.Equal("1.215", Valor("SELECT valor FROM fichweb.CONFIGURACION WHERE id = 4"))
                                        ' The company typed into configuracion must reach row 1 of
                                        ' the empresa table of the database this start created.
                                        Assert.Equal("Talleres Web", Valor("SELECT empresa FROM fichweb.empresa WHERE id = 1"))
                                    End Sub)
    End Sub

    ''' <summary>
    ''' Runs arrancar on the UI thread as a new install beside the running one: its own folder, settings as new and
    ''' new windows (the My.Forms default instances), as a new process has; all put back afterwards and bd dropped.
    ''' </summary>
    Private Shared Sub NuevaInstalacion(ByVal bd As String, ByVal arrancar As Action)
        Dim ajustes = RalroTor.My.MySettings.Default
        ' VB keeps each My.Forms default instance in a field named m_ plus the form name, and
        ' creates a new form on the next access once that field is Nothing; collecting these
        ' fields lets the run start with new windows.
        Dim campos = Forms.GetType().GetFields().Where(Function(c) c.Name.StartsWith("m_")).ToArray()
        Dim ventanas As Object() = Nothing
        ' Snapshot of every setting by name, compared one by one in the Finally block so only
        ' changed values are written back.
        Dim valores = ajustes.Properties.Cast(Of Configuration.SettingsProperty)().ToDictionary(Function(p) p.Name, Function(p) ajustes(p.Name))
        Dim carpeta_antes = Environment.CurrentDirectory
        ' Also dropped before the run, so a database left by an earlier failed run is not found by
        ' the start-up.
        Valor("DROP DATABASE IF EXISTS " & bd)
        Try
            EnUI(Sub()
                     ventanas = campos.Select(Function(c) c.GetValue(Forms)).ToArray()
                     For Each c In campos
                         c.SetValue(Forms, Nothing)
                     Next
                     ' A folder with a random suffix under Carpeta becomes the working directory,
                     ' so files opened by relative path start out absent for each install.
                     Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(Carpeta, bd & "-" & Guid.NewGuid().ToString("N"))).FullName
                     AjustesNuevos()
                     arrancar()
                 End Sub)
        Finally
            EnUI(Sub()
                     For i = 0 To campos.Length - 1
                         ' A form created during the run is a different object from the saved one
                         ' and is disposed before the saved instance is put back; an untouched
                         ' field still holds the saved form and keeps it.
                         Dim nueva = TryCast(campos(i).GetValue(Forms), Form)
                         If nueva IsNot Nothing AndAlso nueva IsNot ventanas(i) Then nueva.Dispose()
                         campos(i).SetValue(Forms, ventanas(i))
                     Next
                     For Each v In valores
                         If Not Equals(ajustes(v.Key), v.Value) Then ajustes(v.Key) = v.Value
                     Next
                     Environment.CurrentDirectory = carpeta_antes
                 End Sub)
            ' Runs outside EnUI once everything is restored, and whether arrancar passed or threw.
            Valor("DROP DATABASE IF EXISTS " & bd)
        End Try
    End Sub
End Class
