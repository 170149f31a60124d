' Shows the identity of the OPOS POS printer picked in ComboBox1 and runs a test print on it
' through POS.Devices. Load and each selection change store the choice in DeviceName and refill
' the info box, and the test button reuses it. Each action opens and closes Device itself, so
' nothing stays open between clicks.
Imports System.Windows.Forms

Public Class PrinterDLL

	Dim DeviceName As String
	''' <summary>
	''' One printer object serves the whole form, and only its Open and Close bracket each use.
	''' </summary>
	Dim Device As POS.Devices.OPOSPOSPrinter = New POS.Devices.OPOSPOSPrinterClass
	Dim rc As Integer

	Private Sub Printer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		DeviceName = ComboBox1.SelectedItem
		DeviceInfo()
	End Sub

	Private Sub DeviceInfo()

		Device.Open(DeviceName)

		TextBox4.Text = "Name: " & vbTab & vbTab & vbTab & DeviceName & vbCrLf
		TextBox4.Text &= "Device Name: " & vbTab & vbTab & Device.DeviceName & vbCrLf
		' The LDN line appears only when the lookup returns non-empty text.
		If GetLDN("posprinter", DeviceName) <> "" Then
			TextBox4.Text &= "LDN: " & vbTab & vbTab & vbTab & GetLDN("posprinter", DeviceName) & vbCrLf
		End If
		TextBox4.Text &= "Device Description: " & vbTab & Device.DeviceDescription & vbCrLf
		TextBox4.Text &= "Control Object Description: " & vbTab & Device.ControlObjectDescription & vbCrLf
		TextBox4.Text &= "Control Object Version: " & vbTab & Device.ControlObjectVersion & vbCrLf
		TextBox4.Text &= "Service Object Description: " & vbTab & Device.ServiceObjectDescription & vbCrLf
		TextBox4.Text &= "Service Object Version: " & vbTab & Device.ServiceObjectVersion

		Device.Close()

		' A new selection clears the last test log.
		TextBox5.Clear()
		TextBox5.Refresh()

	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

		' Return code 0 is OPOS success, and any other value stops the test before claiming.
		rc = Device.Open(DeviceName)
		TextBox5.Text = "Open " & DeviceName & "  rc = " & rc & vbCrLf
		TextBox5.Refresh()
		If rc <> 0 Then Exit Sub

		' ClaimDevice waits up to 1000 ms for exclusive access.
		rc = Device.ClaimDevice(1000)
		TextBox5.Text &= "Claim  rc = " & rc & vbCrLf
		TextBox5.Refresh()
		' An unclaimed printer prints nothing, so it is only closed again.
		If rc <> 0 Then
			rc = Device.Close()
			TextBox5.Text &= "Close  rc = " & rc
			Exit Sub
		End If

		Device.DeviceEnabled = True
		TextBox5.Text &= "Enable" & vbCrLf
		TextBox5.Refresh()

		TextBox5.Text &= "Sending data to the printer" + vbCrLf
		TextBox5.Refresh()

		' If the third print fails, two copies are already out and the loop exits with that
		' failing rc, which is then logged.
		For i = 1 To 5
			rc = Device.PrintNormal(POS.Devices.OPOS_Constants.PTR_S_RECEIPT, "NORVORA OPOS Printer Test" & vbNewLine & "01234567890123456789" & vbNewLine)
			If rc <> 0 Then Exit For
		Next
		If rc <> 0 Then TextBox5.Text &= "Print  rc = " & rc & vbCrLf

		Device.DeviceEnabled = False
		TextBox5.Text &= "Disable" & vbCrLf
		TextBox5.Refresh()

		rc = Device.ReleaseDevice()
		TextBox5.Text &= "Release  rc = " & rc & vbCrLf

		rc = Device.Close()
		TextBox5.Text &= "Close  rc = " & rc

	End Sub

	Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		DeviceName = ComboBox1.SelectedItem
		DeviceInfo()
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Me.Close()
	End Sub

End Class
