' Main window of an OPOS device test tool. Each of four buttons looks up the installed service
' names for one device class in the registry and opens a matching test form. GetRegKeys does the
' lookup and fills the chosen form's combo box, with RadioButton1 picking the OCX forms and
' RadioButton2 the DLL forms. Each button handler then preselects the first listed name and shows
' the form. The device forms are reached only through their My.Forms default instances, so the
' combo list filled here is the same one the shown form displays.
Imports Microsoft.Win32


Public Class Form1
    ''' <summary>
    ''' Shown in the window title at load, so changing it here changes the title.
    ''' </summary>
    Public version As String = "1.0"
    Public Device As String
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Appends the version to the designer title with two spaces between, so a title T becomes
        ' "T  v1.0".
        Text &= "  v" & version
    End Sub

    ''' <summary>
    ''' Fills the device list on the test form for deviceType (1 cash drawer, 2 line display, 3
    ''' MSR, 4 printer) with the service names under
    ''' HKLM\Software\oleforretail\serviceopos\&lt;key&gt;. The OCX or DLL form is chosen by the
    ''' radio buttons. Returns False after showing the error for any failure, including a missing
    ''' key, where OpenSubKey returns Nothing and GetSubKeyNames throws, and False with no error when
    ''' the key holds no service names.
    ''' </summary>
    Public Function GetRegKeys(ByVal deviceType As Integer, ByVal key As String) As Boolean

        Try
            Dim deviceClassKey As Microsoft.Win32.RegistryKey
            Dim subKeys() As String

            Dim idx As Integer

            ' Opened read-only by the one-argument overload. The key name is appended unchanged,
            ' and registry lookups ignore case, so the handlers' lowercase names such as
            ' "posprinter" still match.
            deviceClassKey = Registry.LocalMachine.OpenSubKey("Software\oleforretail\serviceopos\" & key)

            ' get listing of all subkey names
            subKeys = deviceClassKey.GetSubKeyNames()
            ' With no subkeys nothing is added and False is returned.
            If subKeys.Length > 0 Then
                ' Only InvalidOperationException is absorbed here. Filling stops at that name, but
                ' the result below depends only on the subkey count, so the caller still gets
                ' True.
                Try

                    ' A name the combo already lists is not added again, so a repeated click
                    ' while the form stays open lists each device once.
                    For idx = 0 To subKeys.Length - 1
                        ' deviceType picks the device class. A value outside 1 to 4 matches no
                        ' Case and adds nothing, yet the function still returns True when subkeys
                        ' exist.
                        Select Case deviceType
                            Case 1
                                '## Cashdrawer
                                If RadioButton1.Checked = True Then
                                    ' RadioButton1 and RadioButton2 are tested separately rather
                                    ' than as If/Else, so a name lands in the OCX combo, the DLL
                                    ' combo, or neither, following whichever button is checked.
                                    If Not My.Forms.CashdrawerOCX.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.CashdrawerOCX.ComboBox1.Items.Add(subKeys(idx))
                                End If
                                If RadioButton2.Checked = True Then
                                    If Not My.Forms.CashdrawerDLL.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.CashdrawerDLL.ComboBox1.Items.Add(subKeys(idx))
                                End If

                            Case 2
                                '## LineDisplay
                                If RadioButton1.Checked = True Then
                                    If Not My.Forms.LineDisplayOCX.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.LineDisplayOCX.ComboBox1.Items.Add(subKeys(idx))
                                End If
                                If RadioButton2.Checked = True Then
                                    If Not My.Forms.LineDisplayDLL.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.LineDisplayDLL.ComboBox1.Items.Add(subKeys(idx))
                                End If

                            Case 3
                                '## MSR
                                If RadioButton1.Checked = True Then
                                    If Not My.Forms.MSROCX.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.MSROCX.ComboBox1.Items.Add(subKeys(idx))
                                End If
                                If RadioButton2.Checked = True Then
                                    If Not My.Forms.MSRDLL.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.MSRDLL.ComboBox1.Items.Add(subKeys(idx))
                                End If

                            Case 4
                                '## Printer
                                If RadioButton1.Checked = True Then
                                    If Not My.Forms.PrinterOCX.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.PrinterOCX.ComboBox1.Items.Add(subKeys(idx))
                                End If
                                If RadioButton2.Checked = True Then
                                    If Not My.Forms.PrinterDLL.ComboBox1.Items.Contains(subKeys(idx)) Then My.Forms.PrinterDLL.ComboBox1.Items.Add(subKeys(idx))
                                End If

                        End Select
                    Next
                Catch ex As InvalidOperationException
                End Try
            End If


            ' close the subkey
            deviceClassKey.Close()

            ' True means the key had at least one service name, not that any name was added. For
            ' example, three subkeys give True even if the form's combo already held all three.
            Return subKeys.Length > 0

        Catch err As Exception
            ' err.ToString shows the full exception text with its stack trace, such as the
            ' NullReferenceException raised for a missing key.
            MsgBox(err.ToString)
            Return False
        End Try

    End Function

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shows the AboutBox1 default instance without blocking this form; a second click reuses
        ' that instance while it stays open.
        My.Forms.AboutBox1.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' RadioButton1 selects the OCX test form, and otherwise the DLL form is used. Both
        ' branches read the same "cashdrawer" registry key; only the target form differs.
        If RadioButton1.Checked = True Then


            ' Passing 1 fills a cash drawer combo. True means the key had service names, so
            ' Items(0) is expected to exist below.
            If GetRegKeys(1, "cashdrawer") = True Then
                Try
                    ' Preselects the first entry in the combo list. Because duplicates are
                    ' skipped, this is the first name ever added to that form instance, not
                    ' necessarily the first name of this lookup.
                    My.Forms.CashdrawerOCX.ComboBox1.Text = CType(My.Forms.CashdrawerOCX.ComboBox1.Items(0), String)

                Catch icex As InvalidOperationException
                    ' My.Forms reports a failure to build a form as InvalidOperationException.
                    ' GetRegKeys absorbs that same error and still returns True, so it surfaces
                    ' here on the next access and is reported as the control not being found.
                    MsgBox("OPOSCashDrawer.OCX not found", MsgBoxStyle.Critical)
                    ' Exit Sub leaves before Show, so no test form opens after an error.
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, CashDrawer SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            Else
                ' Reached when the key exists but holds no names. A missing key has already shown
                ' its exception text inside GetRegKeys, so in that case the user sees two message
                ' boxes.
                MsgBox("OPOS CashDrawer driver not installed")
                Exit Sub
            End If
            ' Reached only after the combo holds a name and displays it.
            My.Forms.CashdrawerOCX.Show()
        Else

            If GetRegKeys(1, "cashdrawer") = True Then
                Try
                    My.Forms.CashdrawerDLL.ComboBox1.Text = CType(My.Forms.CashdrawerDLL.ComboBox1.Items(0), String)

                Catch icex As InvalidOperationException
                    MsgBox("POS.Devices.OPOSCashDrawer.DLL not found", MsgBoxStyle.Critical)
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, CashDrawer SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try

            Else
                MsgBox("OPOS CashDrawer driver not installed")
                Exit Sub
            End If
            My.Forms.CashdrawerDLL.Show()
        End If


    End Sub

    ''' <summary>
    ''' Same flow as the cash drawer button, for line displays, using device type 2 and the
    ''' "linedisplay" key.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If RadioButton1.Checked = True Then
            If GetRegKeys(2, "linedisplay") = True Then
                Try
                    My.Forms.LineDisplayOCX.ComboBox1.Text = CType(My.Forms.LineDisplayOCX.ComboBox1.Items(0), String)
                Catch icex As InvalidOperationException
                    MsgBox("OPOSLineDisplay.OCX not found", MsgBoxStyle.Critical)
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, LineDisplay SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            Else
                MsgBox("OPOS LineDisplay driver not installed")
                Exit Sub
            End If
            My.Forms.LineDisplayOCX.Show()
        Else
            If GetRegKeys(2, "linedisplay") = True Then
                Try
                    My.Forms.LineDisplayDLL.ComboBox1.Text = CType(My.Forms.LineDisplayDLL.ComboBox1.Items(0), String)
                Catch icex As InvalidOperationException
                    MsgBox("POS.Devices.OPOSLineDisplay.DLL not found", MsgBoxStyle.Critical)
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, LineDisplay SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            Else
                MsgBox("OPOS LineDisplay driver not installed")
                Exit Sub
            End If
            My.Forms.LineDisplayDLL.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the cash drawer button, for magnetic stripe readers, using device type 3 and
    ''' the "msr" key.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If RadioButton1.Checked = True Then
            If GetRegKeys(3, "msr") = True Then
                Try
                    My.Forms.MSROCX.ComboBox1.Text = CType(My.Forms.MSROCX.ComboBox1.Items(0), String)
                Catch icex As InvalidOperationException
                    MsgBox("OPOSMSR.OCX not found", MsgBoxStyle.Critical)
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, MSR SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            Else
                MsgBox("OPOS MSR driver not installed")
                Exit Sub
            End If
            My.Forms.MSROCX.Show()
        Else
            If GetRegKeys(3, "msr") = True Then
                Try
                    My.Forms.MSRDLL.ComboBox1.Text = CType(My.Forms.MSRDLL.ComboBox1.Items(0), String)
                Catch icex As InvalidOperationException
                    MsgBox("POS.Devices.OPOSMSR.DLL not found", MsgBoxStyle.Critical)
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, MSR SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            Else
                MsgBox("OPOS MSR driver not installed")
                Exit Sub
            End If
            My.Forms.MSRDLL.Show()
        End If


    End Sub

    ''' <summary>
    ''' Same flow as the cash drawer button, for printers, using device type 4. The registry key is
    ''' "posprinter", which differs from the Printer form names.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If RadioButton1.Checked = True Then
            If GetRegKeys(4, "posprinter") = True Then
                Try
                    My.Forms.PrinterOCX.ComboBox1.Text = CType(My.Forms.PrinterOCX.ComboBox1.Items(0), String)
                Catch icex As InvalidOperationException
                    MsgBox("OPOSPOSPrinter.OCX not found", MsgBoxStyle.Critical)
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, Printer SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            Else
                MsgBox("OPOS Printer driver not installed")
                Exit Sub
            End If
            My.Forms.PrinterOCX.Show()
        Else
            If GetRegKeys(4, "posprinter") = True Then
                Try
                    My.Forms.PrinterDLL.ComboBox1.Text = CType(My.Forms.PrinterDLL.ComboBox1.Items(0), String)
                Catch icex As InvalidOperationException
                    MsgBox("POS.Devices.OPOSPOSPrinter.DLL not found", MsgBoxStyle.Critical)
                    Exit Sub
                Catch excast As InvalidCastException
                    MsgBox("Invalid Cast Exception, Printer SO may be out of date", MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            Else
                MsgBox("OPOS Printer driver not installed")
                Exit Sub
            End If
            My.Forms.PrinterDLL.Show()
        End If


    End Sub

    ''' <summary>
    ''' The End statement stops the process at once, without raising the closing events of any open
    ''' test form.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        End
    End Sub

    ''' <summary>
    ''' A second menu entry with the same effect as AboutToolStripMenuItem_Click, showing the same
    ''' AboutBox1 default instance.
    ''' </summary>
    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        My.Forms.AboutBox1.Show()
    End Sub
End Class
