Public Class Arranque
    <Fact>
    Sub J1_J2_el_primer_arranque_crea_la_base_y_la_lleva_a_1_215()
        EnUI(Sub() Assert.True(Forms.Form1.Visible AndAlso Forms.Form1.Enabled))
        Assert.Contains(Mensajes, Function(m) m.StartsWith("No se encontro la Base de Datos"))
        Assert.Equal("1.215", Valor("SELECT valor FROM CONFIGURACION WHERE id = 4"))
        Dim cifrado = IO.File.ReadAllLines("c:\infodcpr2\configuracion\server.dp")(0)
        Assert.Equal("localhost", New encriptador().DesEncriptarCadena(cifrado))
    End Sub
End Class
