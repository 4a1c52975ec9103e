Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The program's own reversible encryption of its settings files (.dp): AES with a fixed key and
''' IV of the program, the result as Base64 text on one line. Nothing and "" both decrypt to "".
''' </summary>
Public Class encriptador
    Private ReadOnly clave As Byte() = Encoding.ASCII.GetBytes("RalroTor.ajustes.dp.clave.propia")
    Private ReadOnly vector As Byte() = Encoding.ASCII.GetBytes("RalroTor.vector.")

    Public Function EncriptarCadena(ByVal s As String) As String
        Using cifrado As Aes = Aes.Create(), transformador As ICryptoTransform = cifrado.CreateEncryptor(clave, vector)
            Dim datos As Byte() = Encoding.UTF8.GetBytes(If(s, ""))
            Return Convert.ToBase64String(transformador.TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function

    Public Function DesEncriptarCadena(ByVal s As String) As String
        If String.IsNullOrEmpty(s) Then Return ""
        Using cifrado As Aes = Aes.Create(), transformador As ICryptoTransform = cifrado.CreateDecryptor(clave, vector)
            Dim datos As Byte() = Convert.FromBase64String(s)
            Return Encoding.UTF8.GetString(transformador.TransformFinalBlock(datos, 0, datos.Length))
        End Using
    End Function
End Class
