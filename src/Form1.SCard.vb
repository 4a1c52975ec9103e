''' <summary>
''' PC/SC declarations for the contactless card reader: winscard.dll (Windows) and the reader
''' maker's scardsyn.dll for the card UID. Handles are 32-bit Integers, as the callers keep them.
''' </summary>
Partial Public Class Form1

    Public Const SCARD_S_SUCCESS As Integer = 0
    Public Const SCARD_SHARE_SHARED As Integer = 2
    Public Const SCARD_PROTOCOL_T1 As Integer = 2
    Public Const SCARD_ATTR_ATR_STRING As Integer = &H90303

    Private Declare Function SCardEstablishContext Lib "winscard.dll" (ByVal dwScope As Integer, ByVal pvReserved1 As Integer, ByVal pvReserved2 As Integer, ByRef phContext As Integer) As Integer
    Private Declare Ansi Function SCardListReaders Lib "winscard.dll" Alias "SCardListReadersA" (ByVal hContext As Integer, ByRef mszGroups As Byte, ByRef mszReaders As Byte, ByRef pcchReaders As Integer) As Integer
    Private Declare Ansi Function SCardConnect Lib "winscard.dll" Alias "SCardConnectA" (ByVal hContext As Integer, ByVal szReader As String, ByVal dwShareMode As Integer, ByVal dwPreferredProtocols As Integer, ByRef phCard As Integer, ByRef pdwActiveProtocol As Integer) As Integer
    Private Declare Function SCardGetAttrib Lib "winscard.dll" (ByVal hCard As Integer, ByVal dwAttrId As Integer, ByRef pbAttr As Byte, ByRef pcbAttrLen As Integer) As Integer
    Private Declare Function SCardCLGetUID Lib "scardsyn.dll" (ByVal hCard As Integer, ByRef pucUID As Byte, ByVal ulUIDBufLen As Integer, ByRef pulnByteUID As Integer) As Integer

End Class
