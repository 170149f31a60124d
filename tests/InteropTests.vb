''' <summary>
''' Checks that the OCX forms for all four devices open and show their device information when the
''' program's folder holds no Interop.*.dll. It then checks that exactly four Interop.Opos
''' assemblies were loaded, each with an empty Location, which is what an assembly loaded from bytes
''' reports.
''' </summary>
Public Class InteropTests

    ''' <summary>The program's folder holds no Interop.*.dll, so each OCX form reaches its control object through My.Resources.</summary>
    <Fact>
    Public Sub OcxFormsWorkWithNoInteropAssemblyBesideTheExe()
        Assert.Empty(Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "Interop.*.dll"))
        For Each device In {"Button1 Cashdrawer Button2", "Button2 LineDisplay Button1", "Button3 MSR Button2", "Button4 Printer Button2"}
            Dim buttons() As String = device.Split(" "c)
            Dim form As Form = Open(buttons(0), True, buttons(1))
            Assert.Contains("Device Name: " & vbTab & vbTab & "Test ", Text(form, "TextBox4"))
            Click(form, buttons(2))
        Next
        Dim interop = AppDomain.CurrentDomain.GetAssemblies().Where(Function(a) a.GetName().Name.StartsWith("Interop.Opos"))
        Assert.Equal(4, interop.Count())
        Assert.All(interop, Sub(a) Assert.Equal("", a.Location))
    End Sub

End Class
