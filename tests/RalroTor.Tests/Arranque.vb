Public Class Arranque
    <Fact>
    Sub J1_J2_el_primer_arranque_crea_la_base_y_la_lleva_a_1_215()
        ' Timer7 shows the window half a second after the start.
        Dim listo = False, estado = ""
        For i = 1 To 50
            EnUI(Sub()
                     listo = Forms.Form1.Visible AndAlso Forms.Form1.Enabled
                     estado = Forms.Form1.Visible & "/" & Forms.Form1.Enabled & ": " & String.Join(", ", From f In System.Windows.Forms.Application.OpenForms.Cast(Of Form)() Where f.Visible Select f.Name)
                 End Sub)
            If listo Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(listo, estado)
        Assert.Contains(Mensajes, Function(m) m.StartsWith("No se encontro la Base de Datos"))
        Assert.Equal("1.215", Valor("SELECT valor FROM CONFIGURACION WHERE id = 4"))
        Dim cifrado = IO.File.ReadAllLines("c:\infodcpr2\configuracion\server.dp")(0)
        Assert.Equal("localhost", New encriptador().DesEncriptarCadena(cifrado))
    End Sub
End Class
