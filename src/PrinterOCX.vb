' Gives the same printer info and test dialog as PrinterDLL, with the same flow, but is built on
' the OposPOSPrinter_CCO control object. DeviceName is set on load and on each ComboBox1 change,
' and both the info box and the test read it. Every action opens Device and closes it again before
' returning, so each click starts from a closed device.
Imports OposPOSPrinter_CCO.OPOS_Constants
Imports System.Windows.Forms

Public Class PrinterOCX

	Dim DeviceName As String
	Dim Device As OposPOSPrinter_CCO.OPOSPOSPrinter = New OposPOSPrinter_CCO.OPOSPOSPrinterClass
	Dim rc As Integer

	Private Sub Printer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		DeviceName = ComboBox1.SelectedItem
		DeviceInfo()
	End Sub

	Private Sub DeviceInfo()

		Device.Open(DeviceName)

		' Plain assignment resets the box, later lines append to it, and the tabs line up the
		' values.
		TextBox4.Text = "Name: " & vbTab & vbTab & vbTab & DeviceName & vbCrLf
		TextBox4.Text &= "Device Name: " & vbTab & vbTab & Device.DeviceName & vbCrLf
		If GetLDN("posprinter", DeviceName) <> "" Then
			TextBox4.Text &= "LDN: " & vbTab & vbTab & vbTab & GetLDN("posprinter", DeviceName) & vbCrLf
		End If
		TextBox4.Text &= "Device Description: " & vbTab & Device.DeviceDescription & vbCrLf
		TextBox4.Text &= "Control Object Description: " & vbTab & Device.ControlObjectDescription & vbCrLf
		TextBox4.Text &= "Control Object Version: " & vbTab & Device.ControlObjectVersion & vbCrLf
		TextBox4.Text &= "Service Object Description: " & vbTab & Device.ServiceObjectDescription & vbCrLf
		TextBox4.Text &= "Service Object Version: " & vbTab & Device.ServiceObjectVersion

		' Properties are read between Open and Close, and closing leaves the device free for the
		' test button.
		Device.Close()

		TextBox5.Clear()
		TextBox5.Refresh()

	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

		rc = Device.Open(DeviceName)
		TextBox5.Text = "Open " & DeviceName & "  rc = " & rc & vbCrLf
		TextBox5.Refresh()
		' A nonzero Open code ends the test with nothing to close.
		If rc <> 0 Then Exit Sub

		rc = Device.ClaimDevice(1000)
		TextBox5.Text &= "Claim  rc = " & rc & vbCrLf
		TextBox5.Refresh()
		' An unclaimed printer prints nothing, so it is only closed again.
		If rc <> 0 Then
			rc = Device.Close()
			TextBox5.Text &= "Close  rc = " & rc
			Exit Sub
		End If

		' OPOS output calls need the device enabled first.
		Device.DeviceEnabled = True
		TextBox5.Text &= "Enable" & vbCrLf
		TextBox5.Refresh()

		TextBox5.Text &= "Sending data to the printer" + vbCrLf
		TextBox5.Refresh()

		' Prints five copies of the same two-line sample, each ending on a new line; the first copy
		' that fails ends the run, and its rc is logged.
		For i = 1 To 5
			rc = Device.PrintNormal(OposPOSPrinter_CCO.OPOS_Constants.PTR_S_RECEIPT, "NORVORA OPOS Printer Test" & vbNewLine & "01234567890123456789" & vbNewLine)
			If rc <> 0 Then Exit For
		Next
		If rc <> 0 Then TextBox5.Text &= "Print  rc = " & rc & vbCrLf

		' Teardown runs whether or not printing failed, undoing setup in reverse so the next click
		' can open and claim again.
		Device.DeviceEnabled = False
		TextBox5.Text &= "Disable" & vbCrLf
		TextBox5.Refresh()

		rc = Device.ReleaseDevice()
		TextBox5.Text &= "Release  rc = " & rc & vbCrLf

		rc = Device.Close()
		TextBox5.Text &= "Close  rc = " & rc

	End Sub

	Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		' Each new pick reloads the details of that printer.
		DeviceName = ComboBox1.SelectedItem
		DeviceInfo()
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Me.Close()
	End Sub

End Class
