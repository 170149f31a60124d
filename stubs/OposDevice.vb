' Stand-in for an OPOS control object and the service object behind it: there is no COM, no OPOS
' control object and no device on this machine. This base holds what every device kind shares:
' Open looks the device up in the OPOS registry, then claim, enable, release and close give OPOS's
' result codes. The device itself is a plain file, the key's Port value. Declared without a
' namespace; each stand-in assembly's RootNamespace gives the one its callers name.
Imports Microsoft.Win32
Imports System.IO

Public MustInherit Class OposDevice

    Friend Const OPOS_SUCCESS As Integer = 0
    Friend Const OPOS_E_CLOSED As Integer = 101
    Friend Const OPOS_E_NOTCLAIMED As Integer = 103
    Friend Const OPOS_E_DISABLED As Integer = 105
    Friend Const OPOS_E_ILLEGAL As Integer = 106
    Friend Const OPOS_E_NOEXIST As Integer = 109
    Friend Const OPOS_E_TIMEOUT As Integer = 112

    ' The open instance that holds each claimed device in this process, by registry key.
    Private Shared ReadOnly Holders As New Dictionary(Of String, OposDevice)

    Private ReadOnly DeviceClass As String
    Private KeyName As String
    Private Enabled As Boolean
    Protected Port As String

    Protected Sub New(ByVal deviceClass As String)
        Me.DeviceClass = deviceClass
    End Sub

    Public ReadOnly Property DeviceName As String
    Public ReadOnly Property DeviceDescription As String
    Public ReadOnly Property ServiceObjectDescription As String
    Public ReadOnly Property ServiceObjectVersion As Integer
    Public ReadOnly Property ControlObjectDescription As String = "OPOS stand-in control object"
    Public ReadOnly Property ControlObjectVersion As Integer = 1006000

    Public Overridable Function Open(ByVal DeviceName As String) As Integer
        If KeyName IsNot Nothing Then Return OPOS_E_ILLEGAL
        If String.IsNullOrEmpty(DeviceName) Then Return OPOS_E_NOEXIST
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\OLEforRetail\ServiceOPOS\" & DeviceClass & "\" & DeviceName)
        If key Is Nothing Then Return OPOS_E_NOEXIST
        _DeviceName = CStr(key.GetValue("DeviceName", DeviceName))
        _DeviceDescription = CStr(key.GetValue("DeviceDescription", ""))
        _ServiceObjectDescription = CStr(key.GetValue("ServiceObjectDescription", ""))
        _ServiceObjectVersion = CInt(key.GetValue("ServiceObjectVersion", 0))
        ' A relative port is taken from the current directory.
        Port = Path.GetFullPath(CStr(key.GetValue("Port", DeviceName)))
        KeyName = key.Name
        key.Close()
        Return OPOS_SUCCESS
    End Function

    Private ReadOnly Property Claimed As Boolean
        Get
            Dim holder As OposDevice = Nothing
            SyncLock Holders
                Return KeyName IsNot Nothing AndAlso Holders.TryGetValue(KeyName, holder) AndAlso holder Is Me
            End SyncLock
        End Get
    End Property

    Public Function ClaimDevice(ByVal Timeout As Integer) As Integer
        If KeyName Is Nothing Then Return OPOS_E_CLOSED
        SyncLock Holders
            If Holders.ContainsKey(KeyName) AndAlso Holders(KeyName) IsNot Me Then Return OPOS_E_TIMEOUT
            Holders(KeyName) = Me
        End SyncLock
        Return OPOS_SUCCESS
    End Function

    ' Turns on only for a claimed device.
    Public Overridable Property DeviceEnabled As Boolean
        Get
            Return Enabled
        End Get
        Set(ByVal value As Boolean)
            Enabled = value AndAlso Claimed
        End Set
    End Property

    Public Function ReleaseDevice() As Integer
        If Not Claimed Then Return OPOS_E_NOTCLAIMED
        DeviceEnabled = False
        SyncLock Holders
            Holders.Remove(KeyName)
        End SyncLock
        Return OPOS_SUCCESS
    End Function

    Public Function Close() As Integer
        If KeyName Is Nothing Then Return OPOS_E_CLOSED
        If Claimed Then ReleaseDevice()
        KeyName = Nothing
        Return OPOS_SUCCESS
    End Function

End Class
