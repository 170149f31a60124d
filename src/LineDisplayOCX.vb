' Shows the properties of a selected OPOS line display and drives a write test on it through the
' OposLineDisplay_1_6_Lib control. ComboBox1's selection becomes DeviceName at load and on each
' change, and DeviceInfo then briefly opens the device to list its names, descriptions and
' versions in TextBox4. Button2 blanks the display with ClearDisplay, waits, and then performs
' open, claim, enable, write, disable, release and close, recording each result in TextBox2. The
' single Device object is reopened and closed by every routine, so each handler depends only on
' DeviceName being current.
Imports System.Threading
Imports System
Imports OposLineDisplay_1_6_Lib


Public Class LineDisplayOCX

    Private DeviceName As String
    Private Device As OPOSLineDisplay = New OPOSLineDisplayClass
    Private rc As Integer



    Private Sub LineDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DeviceName = CStr(ComboBox1.SelectedItem)
        DeviceInfo()

    End Sub


    Private Sub DeviceInfo()

        Device.Open(DeviceName)
        TextBox4.Text = "Name: " & vbTab & vbTab & vbTab & DeviceName & vbNewLine
        TextBox4.Text &= "Device Name: " & vbTab & vbTab & Device.DeviceName & vbNewLine

        ' The LDN line is skipped when no logical name in the registry refers to this device.
        If GetLDN("linedisplay", DeviceName) <> "" Then
            TextBox4.Text &= "LDN: " & vbTab & vbTab & vbTab & GetLDN("linedisplay", DeviceName) & vbNewLine
        End If

        TextBox4.Text &= "Device Description: " & vbTab & Device.DeviceDescription & vbNewLine
        TextBox4.Text &= "Control Object Description: " & vbTab & Device.ControlObjectDescription & vbNewLine
        TextBox4.Text &= "Control Object Version: " & vbTab & Device.ControlObjectVersion & vbNewLine
        TextBox4.Text &= "Service Object Description: " & vbTab & Device.ServiceObjectDescription & vbNewLine
        TextBox4.Text &= "Service Object Version: " & vbTab & Device.ServiceObjectVersion

        ' Closing here leaves the device free for the next handler to reopen it.
        Device.Close()

        TextBox2.Clear()
        TextBox2.Refresh()

    End Sub

    Private Sub ClearDisplay()

        Device.Open(DeviceName)
        Device.ClaimDevice(500)
        Device.DeviceEnabled = True
        ' Claim waits up to 500 ms; ClearText blanks both rows.
        Device.ClearText()
        Device.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ClearDisplay()

        TextBox2.Clear()
        TextBox2.Refresh()

        ' Waits 500 ms between the clear and the test write, so the two steps are seen apart.
        Thread.Sleep(500)

        ' Each rc is the OPOS result code of the step before it, shown so a failed open or claim
        ' is visible.
        rc = Device.Open(DeviceName)
        TextBox2.Text = "Open " & DeviceName & "  rc = " & rc & vbNewLine
        rc = Device.ClaimDevice(500)
        TextBox2.Text &= "Claim  rc = " & rc & vbNewLine
        Device.DeviceEnabled = True
        TextBox2.Text &= "Enable" & vbNewLine

        ' Attribute 0 asks for normal, non-blinking text.
        Device.DisplayText("NORVORA Line Display Test01234567890123456789", 0)
        TextBox2.Text &= "Sending data to the display" & vbNewLine

        ' Teardown reverses setup: disable, release, close.
        Device.DeviceEnabled = False
        TextBox2.Text &= "Disable " & vbNewLine
        rc = Device.ReleaseDevice
        TextBox2.Text &= "Release   rc = " & rc & vbNewLine
        rc = Device.Close
        TextBox2.Text &= "Close   rc = " & rc & vbNewLine


    End Sub



    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        DeviceName = CStr(ComboBox1.SelectedItem)
        DeviceInfo()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ClearDisplay()
        TextBox2.Clear()

    End Sub

End Class
