Imports Microsoft.Win32

Public Class DeviceTests

    <Fact>
    Public Sub DeviceButtonListsRegisteredDevicesAndSelectsTheFirst()
        ' Button4 with Use DLL chosen opens the printer form, whose combo should hold the two
        ' printers that Register put under the posprinter key.
        Dim printer As Form = Open("Button4", False, "Printer")
        Dim combo As ComboBox = DirectCast(Ctl(printer, "ComboBox1"), ComboBox)
        Dim items() As String = UI(Function() combo.Items.Cast(Of String).ToArray())
        ' The list's order is not fixed, so the items are sorted before comparing; the selected
        ' text must still equal the first item as listed, not as sorted.
        Assert.Equal({"printer1", "printer2"}, items.OrderBy(Function(i) i))
        Assert.Equal(items(0), Text(printer, "ComboBox1"))
        Click(printer, "Button2")
    End Sub

    <Fact>
    Public Sub DeviceTypeWithoutKeyOrDevicesShowsDriverNotInstalled()
        Dim main As Form = Form1()
        Registry.LocalMachine.DeleteSubKeyTree("Software\OLEforRetail\ServiceOPOS\msr")
        Try
            ' MessageBoxes clicks through BeginInvoke because each modal box would hold an Invoke
            ' until it is answered; exactly two boxes are expected and read in order.
            Dim boxes As List(Of String) = MessageBoxes(main, "Button3", 2)
            Assert.Contains("NullReferenceException", boxes(0))
            Assert.Equal("OPOS MSR driver not installed", boxes(1))
            Assert.False(UI(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is Global.J2_OPOS_Device_Test.MSROCX AndAlso f.Visible)))
            ' A key with no devices under it: no error box, only the driver message.
            Registry.LocalMachine.CreateSubKey("Software\OLEforRetail\ServiceOPOS\msr").Close()
            Assert.Equal({"OPOS MSR driver not installed"}, MessageBoxes(main, "Button3", 1))
        Finally
            ' Register recreates the msr key and both devices whether or not an assertion failed,
            ' so later MSR tests still find them.
            Register("msr", "msr")
        End Try
    End Sub

    <Fact>
    Public Sub DeviceInfoShowsTheChosenDeviceAndItsLogicalName()
        ' Adds a second logical name, Shop, for display1 beside the LDNlinedisplay value that
        ' Register already wrote for it.
        Registry.LocalMachine.CreateSubKey("Software\OLEforRetail\ServiceOPOS\linedisplay").SetValue("Shop", "display1")
        Dim display As Form = Open("Button2", True, "LineDisplay")
        ' The choice is made through SelectedItem so that the combo raises SelectedIndexChanged as
        ' a user's pick would.
        UI(Sub() DirectCast(Ctl(display, "ComboBox1"), ComboBox).SelectedItem = "display1")
        Dim info As String = Text(display, "TextBox4")
        Assert.Contains("Name: " & vbTab & vbTab & vbTab & "display1", info)
        Assert.Contains("Device Name: " & vbTab & vbTab & "Test display 1", info)
        ' Every logical name of the device, joined by ", ".
        Assert.Matches("LDN: \t\t\t(LDNlinedisplay, Shop|Shop, LDNlinedisplay)\r\n", info)
        Assert.Contains("Service Object Version: " & vbTab & "1006000", info)
        UI(Sub() DirectCast(Ctl(display, "ComboBox1"), ComboBox).SelectedItem = "display2")
        info = Text(display, "TextBox4")
        Assert.Contains("Device Name: " & vbTab & vbTab & "Test display 2", info)
        ' Register gives a logical name only to the first device of a kind, so display2 must show
        ' no LDN line.
        Assert.DoesNotContain("LDN:", info)
        Click(display, "Button1")
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub CashDrawerOpensAndClosesDownOnceShut(ByVal ocx As Boolean)
        Dim drawer As Form = Open("Button1", ocx, "Cashdrawer")
        Dim name As String = Text(drawer, "ComboBox1"), port As String = PortFile(name)
        Click(drawer, "Button1")
        Assert.Equal("Open devicename " & name & "  rc = 0" & vbCrLf & "Claim  rc = 0" & vbCrLf & "Enable" & vbCrLf &
                     "Opening Drawer  rc = 0" & vbCrLf & "Cash Drawer is open" & vbCrLf, Text(drawer, "TextBox1"))
        Assert.Equal("open", File.ReadAllText(port))
        ' Any text other than "open" makes DrawerOpened read False, so the next timer tick
        ' disables, releases and closes the device; WaitFor polls for the Close line for up to 10
        ' seconds.
        File.WriteAllText(port, "shut")
        WaitFor(Function() Text(drawer, "TextBox1").EndsWith("Close  rc = 0" & vbCrLf))
        Assert.EndsWith("Cash Drawer is closed" & vbCrLf & "Disable" & vbCrLf & "Release  rc = 0" & vbCrLf & "Close  rc = 0" & vbCrLf, Text(drawer, "TextBox1"))
        Click(drawer, "Button2")
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub LineDisplayShowsTheTestText(ByVal ocx As Boolean)
        Dim display As Form = Open("Button2", ocx, "LineDisplay")
        Dim name As String = Text(display, "ComboBox1"), port As String = PortFile(name)
        Click(display, "Button2")
        ' The display form's log has a space after Disable and three spaces before rc, unlike the
        ' other forms, so it is compared exactly.
        Assert.Equal("Open " & name & "  rc = 0" & vbNewLine & "Claim  rc = 0" & vbNewLine & "Enable" & vbNewLine &
                     "Sending data to the display" & vbNewLine & "Disable " & vbNewLine & "Release   rc = 0" & vbNewLine &
                     "Close   rc = 0" & vbNewLine, Text(display, "TextBox2"))
        ' After the last write, the port file holds the whole screen: two 20-character rows, each
        ' ending in CrLf, with any text past the second row wrapped back to the top left.
        Assert.Equal("56789RA Line Display" & vbCrLf & " Test012345678901234" & vbCrLf, File.ReadAllText(port))
        Click(display, "Button1")
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub PrinterPrintsFiveReceipts(ByVal ocx As Boolean)
        Dim printer As Form = Open("Button4", ocx, "Printer")
        Dim name As String = Text(printer, "ComboBox1"), port As String = PortFile(name)
        ' PrintNormal appends, so the port is deleted first to leave only this click's output in
        ' it.
        File.Delete(port)
        Click(printer, "Button5")
        Assert.Equal("Open " & name & "  rc = 0" & vbCrLf & "Claim  rc = 0" & vbCrLf & "Enable" & vbCrLf & "Sending data to the printer" & vbCrLf &
                     "Disable" & vbCrLf & "Release  rc = 0" & vbCrLf & "Close  rc = 0", Text(printer, "TextBox5"))
        Dim receipt As String = "NORVORA OPOS Printer Test" & vbNewLine & "01234567890123456789" & vbNewLine
        ' Five copies of the same two-line receipt, so each of the five prints must append both
        ' lines in order.
        Assert.Equal(String.Concat(Enumerable.Repeat(receipt, 5)), File.ReadAllText(port))
        Click(printer, "Button2")
    End Sub

End Class
