''' <summary>
''' Tests a magnetic stripe reader through one OPOS MSR object declared WithEvents. Loading the form
''' or choosing a device name reads the device's properties into TextBox4 during a brief open.
''' Button1 opens, claims and enables the device and turns on data events. Each swipe then raises
''' DataEvent, whose handler shows tracks 1 to 3 and re-arms events. Button2 disables, releases and
''' closes an enabled session, then closes the form.
''' </summary>
Public Class MSRDLL
    Dim DeviceName As String
    Dim WithEvents Device As POS.Devices.OPOSMSR = New POS.Devices.OPOSMSRClass
    Dim rc As Integer

    Private Sub MSR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DeviceName = ComboBox1.SelectedItem
        DeviceInfo()
    End Sub

    Private Sub DeviceInfo()
        ' The device is opened only long enough to read its description properties; all of them
        ' are read before the Close below. While Start's session holds the device this Open fails,
        ' and that session is left open to go on reading.
        Dim openrc As Integer = Device.Open(DeviceName)
        TextBox4.Text = "Name: " & vbTab & vbTab & vbTab & DeviceName & vbCrLf
        TextBox4.Text &= "Device Name: " & vbTab & vbTab & Device.DeviceName & vbCrLf
        If GetLDN("msr", DeviceName) <> "" Then
            TextBox4.Text &= "LDN: " & vbTab & vbTab & vbTab & GetLDN("msr", DeviceName) & vbCrLf
        End If
        TextBox4.Text &= "Device Description: " & vbTab & Device.DeviceDescription & vbCrLf
        TextBox4.Text &= "Control Object Description: " & vbTab & Device.ControlObjectDescription & vbCrLf
        TextBox4.Text &= "Control Object Version: " & vbTab & Device.ControlObjectVersion & vbCrLf
        TextBox4.Text &= "Service Object Description: " & vbTab & Device.ServiceObjectDescription & vbCrLf
        TextBox4.Text &= "Service Object Version: " & vbTab & Device.ServiceObjectVersion
        If openrc = 0 Then Device.Close()

        TextBox3.Clear()
        TextBox3.Refresh()

    End Sub

    'DataEvent
    Private Sub MSRDataEvent() Handles Device.DataEvent
        TextBox6.Text = Device.Track1Data
        TextBox7.Text = Device.Track2Data
        TextBox8.Text = Device.Track3Data
        ' The device turns DataEventEnabled off before raising each event, so setting it back here
        ' is what lets the next swipe arrive.
        Device.DataEventEnabled = True
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        DeviceName = ComboBox1.SelectedItem
        DeviceInfo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only an enabled session is torn down, in the order disable, release, close. The Refresh
        ' calls repaint the log while this handler blocks the message loop, and the pause leaves
        ' the log readable before the form closes.
        If Device.DeviceEnabled = True Then
            Device.DeviceEnabled = False
            TextBox3.Text &= "Disable" & vbCrLf
            TextBox3.Refresh()
            rc = Device.ReleaseDevice()
            TextBox3.Text &= "Release  rc = " & rc & vbCrLf
            TextBox3.Refresh()
            rc = Device.Close()
            TextBox3.Text &= "Close  rc = " & rc
            TextBox3.Refresh()
            Threading.Thread.Sleep(1200)
        End If
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        rc = Device.Open(DeviceName)
        TextBox3.Text = "Open " & DeviceName & "  rc = " & rc & vbCrLf
        ' Claim waits up to 500 ms. Without a claim, the Enable below does not take and no swipes
        ' are delivered.
        rc = Device.ClaimDevice(500)
        TextBox3.Text &= "Claim  rc = " & rc & vbCrLf
        Device.DeviceEnabled = True
        TextBox3.Text &= "Enable" & vbCrLf
        ' Each swipe then reaches MSRDataEvent.
        Device.DataEventEnabled = True
    End Sub
End Class
