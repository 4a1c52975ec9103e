' Stand-in for the fingerprint reader's SDK (NBioBSPCOMLib), a device that cannot be had here.
' The sensor is the text file "huella_sensor.txt" in the working folder: its first line names the
' finger laid on the reader; capturing takes the finger off (deletes the file). A captured finger
' becomes FIR text "FIR1:" & hex of its name; NSearch keeps (FIR, user id) pairs and saves them.
Namespace NBioBSPCOMLib

    Public Interface IDevice
        ReadOnly Property ErrorCode As Integer
        ReadOnly Property ErrorDescription As String
        ReadOnly Property EnumCount As Integer
        ReadOnly Property OpenedDeviceID As Integer
        ReadOnly Property CheckFinger As Integer
        Sub Enumerate()
        Sub Open(ByVal deviceId As Integer)
        Sub Close(ByVal deviceId As Integer)
    End Interface

    Public Interface IExtraction
        ReadOnly Property ErrorCode As Integer
        ReadOnly Property ErrorDescription As String
        ReadOnly Property TextEncodeFIR As String
        Sub Capture(ByVal purpose As Integer)
        Sub Enroll(ByVal payload As Object)
    End Interface

    Public Interface IMatching
    End Interface

    Public Interface IFPData
        ReadOnly Property ErrorCode As Integer
        ReadOnly Property ErrorDescription As String
        ReadOnly Property TextEncodeFIR As String
        ReadOnly Property TotalFingerCount As Integer
        ReadOnly Property FingerID(ByVal index As Integer) As Integer
        ReadOnly Property FPData(ByVal fingerId As Integer, ByVal sample As Integer) As Integer
        Sub Import(ByVal external As Boolean, ByVal headerLen As Integer, ByVal fingerId As Integer, ByVal fpType As Integer, ByVal size As Integer, ByVal data As Object)
        Sub Export(ByVal fir As String, ByVal fpType As Integer)
    End Interface

    Public Interface INSearch
        ReadOnly Property ErrorCode As Integer
        ReadOnly Property ErrorDescription As String
        ReadOnly Property UserID As Integer
        Sub AddFIR(ByVal fir As String, ByVal userId As Integer)
        Sub RemoveUser(ByVal userId As Integer)
        Sub ClearDB()
        Sub IdentifyUser(ByVal fir As String, ByVal securityLevel As Integer)
        Function GetDataCountFromDB() As Integer
        Sub SaveDBToFile(ByVal fileName As String)
        Sub LoadDBFromFile(ByVal fileName As String)
    End Interface

    Public Class NBioBSP
        Public ReadOnly Property Device As IDevice = New Sensor()
        Public ReadOnly Property Extraction As IExtraction = New Extractor(Device)
        Public ReadOnly Property Matching As IMatching = New Matcher()
        Public ReadOnly Property FPData As IFPData = New FingerData()
        Public ReadOnly Property NSearch As INSearch = New SearchEngine()

        Public Const SensorFile As String = "huella_sensor.txt"

        Friend Shared Function Encode(ByVal finger As String) As String
            Return "FIR1:" & BitConverter.ToString(Text.Encoding.UTF8.GetBytes(finger)).Replace("-", "")
        End Function
    End Class

    Friend Class Sensor
        Implements IDevice
        Private opened As Integer = 0
        Private fault As Integer = 0

        Public ReadOnly Property ErrorCode As Integer Implements IDevice.ErrorCode
            Get
                Return fault
            End Get
        End Property
        Public ReadOnly Property ErrorDescription As String Implements IDevice.ErrorDescription
            Get
                Return If(fault = 0, "", "Device not opened")
            End Get
        End Property
        ''' <summary>
        ''' EnumCount is fixed at 1 in this stub, whatever is attached; the SDK reports how many
        ''' readers Enumerate found.
        ''' </summary>
        Public ReadOnly Property EnumCount As Integer = 1 Implements IDevice.EnumCount
        Public ReadOnly Property OpenedDeviceID As Integer Implements IDevice.OpenedDeviceID
            Get
                Return opened
            End Get
        End Property
        Public ReadOnly Property CheckFinger As Integer Implements IDevice.CheckFinger
            Get
                Return If(Finger() = "", 0, 1)
            End Get
        End Property
        Public Sub Enumerate() Implements IDevice.Enumerate
            fault = 0
        End Sub
        Public Sub Open(ByVal deviceId As Integer) Implements IDevice.Open
            opened = deviceId
            fault = 0
        End Sub
        Public Sub Close(ByVal deviceId As Integer) Implements IDevice.Close
            fault = If(opened = 0, 1, 0)
            opened = 0
        End Sub

        ''' <summary>The finger on the sensor, "" when there is none.</summary>
        Friend Shared Function Finger() As String
            If Not IO.File.Exists(NBioBSP.SensorFile) Then Return ""
            Dim lines = IO.File.ReadAllLines(NBioBSP.SensorFile)
            Return If(lines.Length = 0, "", lines(0).Trim())
        End Function
    End Class

    Friend Class Extractor
        Implements IExtraction
        Private ReadOnly device As IDevice
        Private fault As Integer = 0
        Private fir As String = ""

        Public Sub New(ByVal device As IDevice)
            Me.device = device
        End Sub
        Public ReadOnly Property ErrorCode As Integer Implements IExtraction.ErrorCode
            Get
                Return fault
            End Get
        End Property
        Public ReadOnly Property ErrorDescription As String Implements IExtraction.ErrorDescription
            Get
                Return If(fault = 0, "", "Capture timeout: no finger on the sensor")
            End Get
        End Property
        Public ReadOnly Property TextEncodeFIR As String Implements IExtraction.TextEncodeFIR
            Get
                Return fir
            End Get
        End Property
        Public Sub Capture(ByVal purpose As Integer) Implements IExtraction.Capture
            Dim finger = Sensor.Finger()
            fir = ""
            fault = If(finger = "", &H204, 0)
            If fault = 0 Then
                fir = NBioBSP.Encode(finger)
                IO.File.Delete(NBioBSP.SensorFile)
            End If
        End Sub
        ''' <summary>
        ''' Enroll ignores its payload here and does one Capture; the SDK's Enroll runs a full
        ''' enrollment of the finger rather than a single capture.
        ''' </summary>
        Public Sub Enroll(ByVal payload As Object) Implements IExtraction.Enroll
            Capture(0)
        End Sub
    End Class

    ''' <summary>
    ''' Matcher has no members in this stub, while the SDK's matching object offers verification of
    ''' a captured finger against a stored FIR.
    ''' </summary>
    Friend Class Matcher
        Implements IMatching
    End Class

    Friend Class FingerData
        Implements IFPData
        Private fault As Integer = 0
        Private fir As String = ""
        Private data As Byte() = {}

        Public ReadOnly Property ErrorCode As Integer Implements IFPData.ErrorCode
            Get
                Return fault
            End Get
        End Property
        Public ReadOnly Property ErrorDescription As String Implements IFPData.ErrorDescription
            Get
                Return If(fault = 0, "", "Invalid FIR data")
            End Get
        End Property
        Public ReadOnly Property TextEncodeFIR As String Implements IFPData.TextEncodeFIR
            Get
                Return fir
            End Get
        End Property
        Public ReadOnly Property TotalFingerCount As Integer Implements IFPData.TotalFingerCount
            Get
                Return If(data.Length = 0, 0, 1)
            End Get
        End Property
        ''' <summary>
        ''' FingerID ignores index and always gives 1 in this stub, where the SDK returns the ID of
        ''' the finger at that position.
        ''' </summary>
        Public ReadOnly Property FingerID(ByVal index As Integer) As Integer Implements IFPData.FingerID
            Get
                Return 1
            End Get
        End Property
        Public ReadOnly Property FPData(ByVal fingerId As Integer, ByVal sample As Integer) As Integer Implements IFPData.FPData
            Get
                Return If(sample < data.Length, data(sample), 0)
            End Get
        End Property
        ''' <summary>
        ''' Only data is used here; the other arguments are ignored, whereas the SDK uses them to
        ''' interpret the raw image it is given.
        ''' </summary>
        Public Sub Import(ByVal external As Boolean, ByVal headerLen As Integer, ByVal fingerId As Integer, ByVal fpType As Integer, ByVal size As Integer, ByVal data As Object) Implements IFPData.Import
            Me.data = CType(data, Byte())
            fir = "FIR1:" & BitConverter.ToString(Me.data).Replace("-", "")
            fault = 0
        End Sub
        Public Sub Export(ByVal fir As String, ByVal fpType As Integer) Implements IFPData.Export
            fault = If(fir.StartsWith("FIR1:"), 0, 1)
            If fault <> 0 Then Return
            Dim hex = fir.Substring(5)
            data = New Byte(hex.Length \ 2 - 1) {}
            For i = 0 To data.Length - 1
                data(i) = Convert.ToByte(hex.Substring(i * 2, 2), 16)
            Next
        End Sub
    End Class

    Friend Class SearchEngine
        Implements INSearch
        Private ReadOnly store As New List(Of KeyValuePair(Of String, Integer))
        Private fault As Integer = 0
        Private found As Integer = 0

        Public ReadOnly Property ErrorCode As Integer Implements INSearch.ErrorCode
            Get
                Return fault
            End Get
        End Property
        Public ReadOnly Property ErrorDescription As String Implements INSearch.ErrorDescription
            Get
                Select Case fault
                    Case 0 : Return ""
                    Case &H601 : Return "User not found"
                    Case Else : Return "Cannot open the database file"
                End Select
            End Get
        End Property
        Public ReadOnly Property UserID As Integer Implements INSearch.UserID
            Get
                Return found
            End Get
        End Property
        Public Sub AddFIR(ByVal fir As String, ByVal userId As Integer) Implements INSearch.AddFIR
            store.Add(New KeyValuePair(Of String, Integer)(fir, userId))
            fault = 0
        End Sub
        Public Sub RemoveUser(ByVal userId As Integer) Implements INSearch.RemoveUser
            fault = If(store.RemoveAll(Function(p) p.Value = userId) = 0, &H601, 0)
        End Sub
        Public Sub ClearDB() Implements INSearch.ClearDB
            store.Clear()
            fault = 0
        End Sub
        ''' <summary>
        ''' Identification here is an exact comparison of FIR text and ignores securityLevel; the
        ''' SDK matches by similarity at that level, so two captures of one finger need not be equal
        ''' text.
        ''' </summary>
        Public Sub IdentifyUser(ByVal fir As String, ByVal securityLevel As Integer) Implements INSearch.IdentifyUser
            Dim i = store.FindIndex(Function(p) p.Key = fir)
            fault = If(i < 0, &H601, 0)
            found = If(i < 0, 0, store(i).Value)
        End Sub
        Public Function GetDataCountFromDB() As Integer Implements INSearch.GetDataCountFromDB
            Return store.Count
        End Function
        Public Sub SaveDBToFile(ByVal fileName As String) Implements INSearch.SaveDBToFile
            Try
                IO.File.WriteAllLines(fileName, store.Select(Function(p) p.Value & vbTab & p.Key))
                fault = 0
            Catch ex As Exception
                fault = &H1001
            End Try
        End Sub
        Public Sub LoadDBFromFile(ByVal fileName As String) Implements INSearch.LoadDBFromFile
            If Not IO.File.Exists(fileName) Then
                fault = &H1001
                Return
            End If
            store.Clear()
            For Each line In IO.File.ReadAllLines(fileName)
                Dim parts = line.Split(vbTab(0))
                If parts.Length = 2 Then AddFIR(parts(1), CInt(parts(0)))
            Next
            fault = 0
        End Sub
    End Class

End Namespace
