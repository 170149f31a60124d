' Finds which OPOS logical device names point at a given device by scanning that device class's
' key under the local machine registry.
Imports Microsoft.Win32
Module Module1

    Public Function GetLDN(ByVal keyname As String, ByVal devicename As String) As String

        Dim valueName As String
        GetLDN = ""

        Dim rk As Microsoft.Win32.RegistryKey
        rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\oleforretail\serviceopos\" & keyname)
        ' A device class with no key has no logical names.
        If rk Is Nothing Then Exit Function
        For Each valueName In rk.GetValueNames
            If rk.GetValue(valueName) = devicename Then
                GetLDN = GetLDN & valueName & ", "
            End If
        Next
        rk.Close()

        ' Drops the trailing separator: if values LD1 and LD2 both map to the device, "LD1, LD2, "
        ' becomes "LD1, LD2".
        If GetLDN <> "" Then GetLDN = Mid(GetLDN, 1, GetLDN.Length - 2)

    End Function

End Module
