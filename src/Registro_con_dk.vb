' Wraps the NBioBSP COM fingerprint library behind module-level functions that share one set of
' component references. NSDK_Ini must run first, because it creates the root object and reads the
' device, extraction, matching, data and search interfaces from it; NSDK_Fin drops them all.
' Captures open the device, read a fingerprint, close the device and return it as text-encoded
' FIR. That text is checked against the in-memory search database before it is added, and the
' database can be loaded from or saved to a file. Most functions return a Byte status (0 on
' success) and report errors through message boxes or Form1's list box, unless Form1's flags
' suppress them.
Imports NBioBSPCOMLib

Module NSDK
    'objetos
    Dim objNBioBSP As NBioBSPCOMLib.NBioBSP
    ''' <summary>
    ''' These sub-objects stay Nothing until NSDK_Ini assigns them, so every other function here
    ''' depends on that call having run.
    ''' </summary>
    Dim objNSearch As NBioBSPCOMLib.INSearch
    Dim objDevice As NBioBSPCOMLib.IDevice
    Dim objExtraction As NBioBSPCOMLib.IExtraction
    Dim objMatching As NBioBSPCOMLib.IMatching
    Dim objFPDAta As NBioBSPCOMLib.IFPData

    'inicializar SDK
    Public Function NSDK_Ini() As String
        ' The root object is created first because each interface below is read from it.
        objNBioBSP = New NBioBSPCOMLib.NBioBSP
        objNSearch = objNBioBSP.NSearch
        objDevice = objNBioBSP.Device
        objExtraction = objNBioBSP.Extraction
        objMatching = objNBioBSP.Matching
        objFPDAta = objNBioBSP.FPData
        ' Enumerates the attached devices before any later Open call.
        objDevice.Enumerate()
    End Function
    'liberar SDK
    Public Sub NSDK_Fin()
        ' After this, any NSDK function other than NSDK_Ini will hit Nothing references.
        objDevice = Nothing
        objExtraction = Nothing
        objMatching = Nothing
        objFPDAta = Nothing
        objNSearch = Nothing
        objNBioBSP = Nothing
    End Sub
    'ejecutar LoadDBFromFile
    Public Function NSDK_LoadDB(ByVal szFileName As String) As Byte
        NSDK_LoadDB = 0
        objNSearch.LoadDBFromFile(szFileName)
        ' The library signals failure through ErrorCode after the call rather than by throwing, so
        ' this check decides between returning 0 and returning 1.
        If objNSearch.ErrorCode <> 0 Then
            MsgBox(objNSearch.ErrorDescription & " [" & objNSearch.ErrorCode & "]", MsgBoxStyle.OkOnly, "Error")
            NSDK_LoadDB = 1
        End If
    End Function

    'ejecutar SaveDBToFile
    Public Function NSDK_SaveDB(ByVal szFileName As String) As Byte
        NSDK_SaveDB = 0
        objNSearch.SaveDBToFile(szFileName)
        If objNSearch.ErrorCode <> 0 Then
            ' While Form1.iniciando_huella is set the message is hidden, but status 1 is still
            ' returned.
            If Not Form1.iniciando_huella Then
                MsgBox(objNSearch.ErrorDescription & " [" & objNSearch.ErrorCode & "]", MsgBoxStyle.OkOnly, "Error")
            End If
            NSDK_SaveDB = 1
        End If
    End Function
    'ejecutar AddFIR
    Public Function NSDK_AddFIR(ByVal sUserFIR As String, ByVal iUserID As Integer) As Byte
        Dim user_id As Long 'iUserID para agregar usuario a la base de datos
        NSDK_AddFIR = 0
        user_id = iUserID
        'si no existe Fingerprint, se agrega usuario. de lo contrario se alerta su existencia
        If NSDK_IdentifyUser(sUserFIR, 5) = "" Then
            objNSearch.AddFIR(sUserFIR, user_id)
            If objNSearch.ErrorCode <> 0 Then
                MsgBox(objNSearch.ErrorDescription & " [" & objNSearch.ErrorCode & "]")
                NSDK_AddFIR = 1
            End If
        Else
            NSDK_AddFIR = 2
            If Not Form1.iniciando_huella Then
                MsgBox("Error: Huella ya registrada!!")
            End If
        End If
    End Function
    'ejecutar RemoveUser
    Public Function NSDK_DelUser(ByVal iUserID As Int32) As Byte
        NSDK_DelUser = 0
        ' Failure returns 1 with no message, unlike load and add.
        objNSearch.RemoveUser(iUserID)
        If objNSearch.ErrorCode <> 0 Then
            NSDK_DelUser = 1
        End If
    End Function
    'ejecutar ClearDB
    Public Function NSDK_DelAll() As Byte
        NSDK_DelAll = 0
        objNSearch.ClearDB()
        If objNSearch.ErrorCode <> 0 Then
            NSDK_DelAll = 1
        End If
    End Function


    'ejecutar GetDataCountFromDB
    Public Function NSDK_GetNumDB() As Integer
        NSDK_GetNumDB = objNSearch.GetDataCountFromDB
    End Function

    'ejecutar Device.ErrorCode
    Public Function NSDK_GetStatusHamster() As String
        NSDK_GetStatusHamster = objDevice.ErrorDescription & " [" & objDevice.ErrorCode & "]"
    End Function

    'ejecutar identify
    Public Function NSDK_IdentifyUser(ByVal sUserFIR As String, ByVal iSecurity As String) As String
        ' Empty input returns "" without searching, and "" also means "not identified", so callers
        ' cannot tell these two cases apart.
        NSDK_IdentifyUser = ""
        If sUserFIR <> "" Then
            objNSearch.IdentifyUser(sUserFIR, iSecurity)
            If objNSearch.ErrorCode <> 0 Then
                ' A failed identification is logged and sent through Form1 only while
                ' caputurando_huella is False.
                If Not Form1.caputurando_huella Then
                    Form1.ListBox1.Items.Add("Huella no Identificada en la base de datos." & Now.ToString)
                    Form1.enviar_identificacion_huella_error("Huella no Identificada en la base de datos.")
                Else

                End If
            Else
                NSDK_IdentifyUser = objNSearch.UserID
            End If
        End If
    End Function

    'incializa el encoding de la huella
    Public Function NSDK_BioMaxFP2NSearchFP(ByVal sUserFP As String, ByRef sUserFIR As String) As Byte
        Dim iFPType As Long
        Dim bFPData() As Byte
        Dim vFPData As Object
        Dim iFPDataSize As Long
        Dim bExternal As Boolean
        Dim lFIRHeaderLen As Long
        Dim i As Integer
        NSDK_BioMaxFP2NSearchFP = 0
        ' The string length picks the data type: 800 characters gives type 5 and 808 gives type 7.
        ' Any other length returns 1 and skips the import.
        Select Case Len(sUserFP)
        Case 800
            iFPType = 5
        Case 808
            iFPType = 7
        Case Else
            NSDK_BioMaxFP2NSearchFP = 1
        End Select
        If NSDK_BioMaxFP2NSearchFP = 0 Then
            ReDim bFPData(CInt(Len(sUserFP) / 2 - 1))
            ' Each two-character hex pair becomes one byte. For example, 800 characters fill
            ' indices 0 to 399, and the pair "1A" gives 26.
            For i = 0 To CInt(Len(sUserFP) / 2 - 1)
                bFPData(i) = Val("&H" & Mid(sUserFP, i * 2 + 1, 2))
            Next
            vFPData = bFPData
            ' UBound plus one gives the byte count, which is 400 in the 800-character case.
            iFPDataSize = UBound(vFPData) + 1
            bExternal = True
            lFIRHeaderLen = 0
            objFPDAta.Import(bExternal, lFIRHeaderLen, 2, iFPType, iFPDataSize, vFPData)
            ' A failed import logs to Form1 and returns 2. On success the encoded FIR is handed
            ' back through the ByRef sUserFIR.
            If objFPDAta.ErrorCode <> 0 Then
                Form1.ListBox1.Items.Add("Import Function Failed ! - " & objFPDAta.ErrorDescription & " [" & objFPDAta.ErrorCode & "]")
                NSDK_BioMaxFP2NSearchFP = 2
            Else
                sUserFIR = objFPDAta.TextEncodeFIR
            End If
        End If
    End Function
    'ejecuta Enroll
    Public Function NSDK_GetUserFIR() As String
        Dim Texto As String
        Texto = ""
        ' The device is opened just for this enrollment and closed before the error check, so it
        ' is closed whether or not enrollment succeeded.
        objDevice.Open(255)
        objExtraction.Enroll(DBNull.Value)
        objDevice.Close(255)
        If objExtraction.ErrorCode <> 0 Then
            If Not Form1.caputurando_huella Then
                Form1.ListBox1.Items.Add(objExtraction.ErrorDescription & " [" & objExtraction.ErrorCode & "]")
                Form1.enviar_identificacion_huella_error(objExtraction.ErrorDescription & " [" & objExtraction.ErrorCode & "]")
            Else

            End If
        Else
            Texto = objExtraction.TextEncodeFIR
        End If
        Return Texto
    End Function

    Public Function NSDK_GetHuella() As String
        Dim Texto As String
        Texto = ""
        objDevice.Open(255)
        ' Same pattern as NSDK_GetUserFIR, but it uses a single Capture instead of Enroll. It
        ' returns "" on failure.
        objExtraction.Capture(1)
        objDevice.Close(255)
        If objExtraction.ErrorCode <> 0 Then
            If Not Form1.caputurando_huella Then
                Form1.ListBox1.Items.Add(objExtraction.ErrorDescription & " [" & objExtraction.ErrorCode & "]")
                Form1.enviar_identificacion_huella_error(objExtraction.ErrorDescription & " [" & objExtraction.ErrorCode & "]")
            Else

            End If

        Else
            Texto = objExtraction.TextEncodeFIR
        End If
        Return Texto
    End Function

    'ejecuta Hamster Vigilante
    Public Function NSDK_GetHuellaHV(ByRef vMinutiae1 As Integer, ByRef vMinutiae2 As Integer) As Byte
        Dim Texto, sFingerID As String
        ' Returns 0 on success and 1 on capture failure. The ByRef outputs keep their incoming
        ' values on failure or when no finger is present.
        NSDK_GetHuellaHV = False
        objDevice.Open(255)
        objExtraction.Enroll(DBNull.Value)
        objDevice.Close(255)
        If objExtraction.ErrorCode = 0 Then
            Texto = objExtraction.TextEncodeFIR
            objFPDAta.Export(Texto, 7)
            If objFPDAta.TotalFingerCount > 0 Then
                sFingerID = objFPDAta.FingerID(0)
                ' Reads the first two FPData values of the first finger ID and returns them
                ' through the ByRef parameters.
                vMinutiae1 = CInt(objFPDAta.FPData(CInt(sFingerID), 0))
                vMinutiae2 = CInt(objFPDAta.FPData(CInt(sFingerID), 1))
            End If
        Else
            NSDK_GetHuellaHV = 1
        End If
    End Function


End Module

''' <summary>
''' Declares no members; all the fingerprint logic is in the NSDK module.
''' </summary>
Public Class regdk

End Class
