' A Windows form drives an OPOS cash drawer through its control object: it shows the properties of
' the device chosen in the combo box, opens the drawer on request and logs each return code.
' Button1 runs the open, claim, enable and OpenDrawer steps, then starts Timer1. Timer1 polls
' DrawerOpened and, once the drawer reads closed, disables, releases and closes the device. The
' openflag field lets a repeated click tear down the earlier session first, and Button2 undoes an
' enabled session in the same order before closing the form.
Imports OposCashDrawer_1_6_Lib
Public Class CashdrawerOCX
    Dim DeviceName As String
    Dim Device As OPOSCashDrawer = New OPOSCashDrawerClass
    Dim rc As Integer
    ''' <summary>
    ''' Starts True so the first click skips the teardown; Button1 sets it False at its end, meaning
    ''' its session may still be held.
    ''' </summary>
    Dim openflag As Boolean = True
    Private Sub Cashdrawer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DeviceName = ComboBox1.SelectedItem
        DeviceInfo()
    End Sub
    ''' <summary>
    ''' Opens the device only to read its properties, then closes it again, leaving no open session
    ''' behind. While Open Drawer's session holds the device this Open fails, and that session is
    ''' left for the timer to close.
    ''' </summary>
    Sub DeviceInfo()
        Dim openrc As Integer = Device.Open(DeviceName)
        TextBox4.Text = "Name: " & vbTab & vbTab & vbTab & DeviceName & vbCrLf
        TextBox4.Text = TextBox4.Text & "Device Name: " & vbTab & vbTab & Device.DeviceName & vbCrLf
        If GetLDN("cashdrawer", DeviceName) <> "" Then
            TextBox4.Text = TextBox4.Text & "LDN: " & vbTab & vbTab & vbTab & GetLDN("cashdrawer", DeviceName) & vbCrLf
        End If
        TextBox4.Text = TextBox4.Text & "Device Description: " & vbTab & Device.DeviceDescription & vbCrLf
        TextBox4.Text = TextBox4.Text & "Control Object Description: " & vbTab & Device.ControlObjectDescription & vbCrLf
        TextBox4.Text = TextBox4.Text & "Control Object Version: " & vbTab & Device.ControlObjectVersion & vbCrLf
        TextBox4.Text = TextBox4.Text & "Service Object Description: " & vbTab & Device.ServiceObjectDescription & vbCrLf
        TextBox4.Text = TextBox4.Text & "Service Object Version: " & vbTab & Device.ServiceObjectVersion
        If openrc = 0 Then Device.Close()
        TextBox4.Refresh()
        TextBox1.Clear()
        TextBox1.Refresh()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Lets pending window messages run before the drawer state is polled.
        System.Windows.Forms.Application.DoEvents()

        ' Teardown runs in reverse of setup: disable, release the claim, then close.
        If Device.DrawerOpened = False Then
            Timer1.Stop()
            TextBox1.Text = TextBox1.Text & "Cash Drawer is closed" & vbCrLf
            Device.DeviceEnabled = False
            TextBox1.Text = TextBox1.Text & "Disable" & vbCrLf
            rc = Device.ReleaseDevice()
            TextBox1.Text = TextBox1.Text & "Release  rc = " & rc & vbCrLf
            rc = Device.Close()
            TextBox1.Text = TextBox1.Text & "Close  rc = " & rc & vbCrLf
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Return codes of this teardown are not checked, so it proceeds even if the timer already
        ' closed the device.
        If openflag = False Then
            openflag = True
            TextBox1.Clear()
            Device.DeviceEnabled = False
            Device.ReleaseDevice()
            Device.Close()
        End If
        rc = Device.Open(DeviceName)
        TextBox1.Text = "Open devicename " & DeviceName & "  rc = " & rc & vbCrLf
        ' Waits up to 500 ms for exclusive access before giving up with a nonzero return code.
        rc = Device.ClaimDevice(500)
        TextBox1.Text = TextBox1.Text & "Claim  rc = " & rc & vbCrLf
        Device.DeviceEnabled = True
        TextBox1.Text = TextBox1.Text & "Enable" & vbCrLf

        rc = Device.OpenDrawer()
        TextBox1.Text = TextBox1.Text & "Opening Drawer  rc = " & rc & vbCrLf
        ' Both branches start Timer1, so a drawer that already reads closed is torn down on the
        ' first tick.
        If Device.DrawerOpened = True Then
            TextBox1.Text = TextBox1.Text & "Cash Drawer is open" & vbCrLf
            Timer1.Start()
        Else
            TextBox1.Text = TextBox1.Text & "Cash Drawer is closed" & vbCrLf
            Timer1.Start()
        End If
        openflag = False
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        DeviceName = ComboBox1.Text
        DeviceInfo()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Teardown runs only for an enabled device; otherwise the form closes at once.
        If Device.DeviceEnabled = True Then
            Device.DeviceEnabled = False
            TextBox1.Text = TextBox1.Text & "Disable" & vbCrLf
            TextBox1.Refresh()
            rc = Device.ReleaseDevice()
            TextBox1.Text = TextBox1.Text & "Release  rc = " & rc & vbCrLf
            TextBox1.Refresh()
            rc = Device.Close()
            TextBox1.Text = TextBox1.Text & "Close  rc = " & rc & vbCrLf
            TextBox1.Refresh()

            ' The UI thread is blocked here, which is why each log line was repainted with
            ' Refresh; the pause keeps the codes visible for 1.2 seconds.
            System.Threading.Thread.Sleep(1200)
        End If
        Me.Close()
    End Sub
End Class
