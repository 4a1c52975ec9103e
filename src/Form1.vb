' Holds Form1's form-level state (a MySQL connection, file paths, card and mode flags, a byte
' buffer) and releases designer components when the form is disposed. The constructor builds the
' controls through InitializeComponent before anything else uses them.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim comando_IAD As String = "--"
    Dim fecha_fin_Asis As Date = "01/01/2000"
    Dim tarjeta_en_uso As String = ""

    ''' <summary>
    ''' VB array bounds are inclusive, so this buffer holds 65 bytes, indices 0 to 64.
    ''' </summary>
    Dim ATR(64) As Byte

    Public en_ello As Boolean = False
    ''' <summary>
    ''' Created unopened; nothing here opens or closes it.
    ''' </summary>
    Public dbCon_ext As New MySqlConnection
    Public tipo As String = "Fichaje"

    Dim FRUTA As String = "c:\infoDCPR2\PMR.DP"
    Dim PASS As String = ""
    Dim sRUTA As String = "c:\infoDCPR2\SMR.DP"
    Dim serv As String = ""
    Dim reg As String = ""
    Dim aREG As String = ""
    Dim SREG As String = ""
    Dim MREG As String = ""
    Dim pprue As Integer = 0

    ''' <summary>
    ''' Read once when the form is constructed, from the current working directory, which need not
    ''' be the executable's folder.
    ''' </summary>
    Public AppPath As String = IO.Directory.GetCurrentDirectory

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization, when
        ' other managed objects may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
