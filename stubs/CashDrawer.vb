' Stand-in for the OPOS cash drawer control object (see OposDevice.vb). Its port file is the
' drawer: OpenDrawer writes "open" into it, and the drawer reads open while the file says so.
' Writing anything else into the file, or removing it, shuts the drawer.
Imports System.IO

Public Class OPOSCashDrawer
    Inherits OposDevice

    Public Sub New()
        MyBase.New("CashDrawer")
    End Sub

    Public Function OpenDrawer() As Integer
        If Not DeviceEnabled Then Return OPOS_E_DISABLED
        File.WriteAllText(Port, "open")
        Return OPOS_SUCCESS
    End Function

    Public ReadOnly Property DrawerOpened As Boolean
        Get
            Return File.Exists(Port) AndAlso File.ReadAllText(Port).Trim() = "open"
        End Get
    End Property

End Class

Public Class OPOSCashDrawerClass
    Inherits OPOSCashDrawer
End Class
