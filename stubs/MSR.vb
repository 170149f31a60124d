' Stand-in for the OPOS magnetic stripe reader control object (see OposDevice.vb). While it is
' enabled with DataEventEnabled True it polls its port file: the first line is one swipe,
' "track 1|track 2|track 3". It takes that line out of the file, sets the track data, turns
' DataEventEnabled off and raises DataEvent on the thread that enabled it.
Imports System.IO
Imports System.Threading

Public Class OPOSMSR
    Inherits OposDevice

    Public Event DataEvent(ByVal Status As Integer)

    Public Property DataEventEnabled As Boolean
    Public ReadOnly Property Track1Data As String = ""
    Public ReadOnly Property Track2Data As String = ""
    Public ReadOnly Property Track3Data As String = ""

    Private Context As SynchronizationContext
    Private Poller As Timer

    Public Sub New()
        MyBase.New("MSR")
    End Sub

    Public Overrides Property DeviceEnabled As Boolean
        Get
            Return MyBase.DeviceEnabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.DeviceEnabled = value
            If MyBase.DeviceEnabled AndAlso Poller Is Nothing Then
                Context = If(SynchronizationContext.Current, New SynchronizationContext)
                Poller = New Timer(Sub() Context.Post(AddressOf Poll, Nothing), Nothing, 100, 100)
            ElseIf Not MyBase.DeviceEnabled AndAlso Poller IsNot Nothing Then
                Poller.Dispose()
                Poller = Nothing
            End If
        End Set
    End Property

    Private Sub Poll(ByVal state As Object)
        If Not (DeviceEnabled AndAlso DataEventEnabled AndAlso File.Exists(Port)) Then Return
        Dim lines() As String = File.ReadAllLines(Port)
        If lines.Length = 0 Then Return
        File.WriteAllLines(Port, lines.Skip(1))
        Dim tracks() As String = (lines(0) & "||").Split("|"c)
        _Track1Data = tracks(0)
        _Track2Data = tracks(1)
        _Track3Data = tracks(2)
        DataEventEnabled = False
        ' OPOS's status: the lengths of tracks 1, 2 and 3 in its low three bytes.
        RaiseEvent DataEvent(tracks(0).Length Or tracks(1).Length << 8 Or tracks(2).Length << 16)
    End Sub

End Class

Public Class OPOSMSRClass
    Inherits OPOSMSR
End Class
