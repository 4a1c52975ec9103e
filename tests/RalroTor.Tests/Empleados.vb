Public Class Empleados
    <Fact>
    Sub J17_alta_de_empleado_con_tarjeta_y_huella()
        Dim id = AltaEmpleado("Ana", "1001", "ana-indice")
        Assert.Equal("1001", Valor("SELECT n_tarjeta FROM USUARIOS WHERE id = @p0", id))
        Assert.Equal("1", CStr(Valor("SELECT huella_tomada FROM USUARIOS WHERE id = @p0", id)))
        PonerDedo("ana-indice")
        Dim encontrado As String = ""
        EnUI(Sub() encontrado = NSDK.NDSK_IdentifyUser(NSDK.NDSK_GetHuella(), 5))
        Assert.Equal(CStr(id), encontrado)
    End Sub
End Class
