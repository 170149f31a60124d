Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, the way its own start does, on a thread of its own, over an OPOS
''' registry and port files that it makes in a temporary folder; the tests act on its forms there.
''' </summary>
Public Module App

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "opos-tests-" & Process.GetCurrentProcess().Id)
    Private Main As Form

    ''' <summary>Form1, started at the first call.</summary>
    Public Function Form1() As Form
        If Main Is Nothing Then
            ' Mono keeps HKLM in files under this folder; it must be set before the registry is used.
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Folder, "registry"))
            Directory.CreateDirectory(Folder)
            Register("cashdrawer", "drawer")
            Register("linedisplay", "display")
            Register("msr", "msr")
            Register("posprinter", "printer")
            Dim ui As New Thread(Sub() Global.J2_OPOS_Device_Test.My.MyApplication.Main(New String() {}))
            ui.IsBackground = True
            ui.SetApartmentState(ApartmentState.STA)
            ui.Start()
            Main = Shown("Form1")
        End If
        Return Main
    End Function

    ''' <summary>Registers two devices of a kind, the first with a logical name.</summary>
    Public Sub Register(ByVal kind As String, ByVal device As String)
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\OLEforRetail\ServiceOPOS\" & kind)
        key.SetValue("LDN" & kind, device & "1")
        For i = 1 To 2
            Dim dev As RegistryKey = key.CreateSubKey(device & i)
            dev.SetValue("DeviceName", "Test " & device & " " & i)
            dev.SetValue("DeviceDescription", "Test " & device & " on a port file")
            dev.SetValue("ServiceObjectDescription", "Test service object")
            dev.SetValue("ServiceObjectVersion", 1006000)
            dev.SetValue("Port", PortFile(device & i))
            dev.Close()
        Next
        key.Close()
    End Sub

    ''' <summary>The port file of a device.</summary>
    Public Function PortFile(ByVal device As String) As String
        Return Path.Combine(Folder, device & ".txt")
    End Function

    ''' <summary>Waits for an open form of that name.</summary>
    Public Function Shown(ByVal name As String) As Form
        Dim f As Form = Nothing
        WaitFor(Function()
                    f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.GetType().Name = name AndAlso o.Visible)
                    Return f IsNot Nothing
                End Function)
        Return f
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(10)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException("Open forms: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(o) o.GetType().Name)))
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Runs on the program's thread.</summary>
    Public Function UI(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Form1().Invoke(f), T)
    End Function

    Public Sub UI(ByVal action As Action)
        Form1().Invoke(action)
    End Sub

    Public Function Ctl(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    Public Function Text(ByVal form As Form, ByVal name As String) As String
        Return UI(Function() Ctl(form, name).Text)
    End Function

    Public Sub Click(ByVal form As Form, ByVal name As String)
        UI(Sub() DirectCast(Ctl(form, name), Button).PerformClick())
    End Sub

    ''' <summary>Clicks a device button of Form1 with Use OCX or Use DLL chosen; returns the test form.</summary>
    Public Function Open(ByVal button As String, ByVal ocx As Boolean, ByVal formName As String) As Form
        UI(Sub() DirectCast(Ctl(Form1(), If(ocx, "RadioButton1", "RadioButton2")), RadioButton).Checked = True)
        Click(Form1(), button)
        Return Shown(formName & If(ocx, "OCX", "DLL"))
    End Function

    ''' <summary>Clicks without waiting, then answers the message boxes that the click shows and returns their texts.</summary>
    Public Function MessageBoxes(ByVal form As Form, ByVal button As String, ByVal count As Integer) As List(Of String)
        Dim texts As New List(Of String)
        Form1().BeginInvoke(New Action(Sub() DirectCast(Ctl(form, button), Button).PerformClick()))
        For i = 1 To count
            Dim box As Form = Shown("MessageBoxForm")
            texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            UI(Sub() box.DialogResult = DialogResult.OK)
            WaitFor(Function() Not box.Visible)
        Next
        Return texts
    End Function

End Module
