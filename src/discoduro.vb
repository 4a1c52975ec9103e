''' <summary>
''' One disk drive as read from WMI Win32_DiskDrive (InterfaceType, Model, SerialNumber) when the
''' machine code is built.
''' </summary>
Public Class discoduro
    Public Tipo As String
    Public Modelo As String
    Public Serial As String
End Class
