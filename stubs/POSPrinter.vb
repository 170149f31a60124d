' Stand-in for the OPOS POS printer control object (see OposDevice.vb). Its port file is the
' paper: each PrintNormal appends its data.
Imports System.IO

Public Enum OPOS_Constants
    PTR_S_RECEIPT = 2
End Enum

Public Class OPOSPOSPrinter
    Inherits OposDevice

    Public Sub New()
        MyBase.New("POSPrinter")
    End Sub

    Public Function PrintNormal(ByVal Station As Integer, ByVal Data As String) As Integer
        If Not DeviceEnabled Then Return OPOS_E_DISABLED
        File.AppendAllText(Port, Data)
        Return OPOS_SUCCESS
    End Function

End Class

Public Class OPOSPOSPrinterClass
    Inherits OPOSPOSPrinter
End Class
