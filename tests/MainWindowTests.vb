''' <summary>
''' Covers the main window's caption and choices, the About box and the Exit button. The first two
''' tests run on the program thread that App starts once, and they read controls through UI because
''' those controls belong to that thread. Exit needs its own process, started under mono, and it
''' passes only if the process ends within ten seconds with exit code zero.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartOpensMainWindowWithItsChoices()
        Dim main As Form = Form1()
        ' EndsWith leaves room for anything the form puts before the title and version.
        Assert.EndsWith("OPOS Simple Device Test  v1.0", UI(Function() main.Text))
        Dim texts As List(Of String) = UI(Function() main.Controls.Cast(Of Control).Select(Function(c) c.Text).ToList())
        For Each t In {"Use OCX", "Use DLL", "Cash Drawer", "Line Display", "MSR", "Printer", "Exit"}
            Assert.Contains(t, texts)
        Next
        Assert.Equal("About", UI(Function() DirectCast(Ctl(main, "MenuStrip1"), MenuStrip).Items(0).Text))
    End Sub

    <Fact>
    Public Sub AboutShowsApplicationInfoAndOKClosesIt()
        UI(Sub() DirectCast(Ctl(Form1(), "MenuStrip1"), MenuStrip).Items(0).PerformClick())
        Dim about As Form = Shown("AboutBox1")
        Assert.Equal("OPOS Simple Device Test", Text(about, "LabelProductName"))
        Assert.Equal("Version 1.0.0.0", Text(about, "LabelVersion"))
        Assert.Equal("NORVORA Callato Group", Text(about, "LabelCompanyName"))
        Click(about, "OKButton")
        WaitFor(Function() about.IsDisposed)
    End Sub

    ''' <summary>End stops the whole process, so this runs the program in a process of its own and clicks its Exit button with xdotool.</summary>
    <Fact>
    Public Sub ExitEndsTheProgram()
        Dim before() As String = ExitButtons()
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "J2OPOSDeviceTest.exe") & """") With {.UseShellExecute = False})
            Dim button As String = Nothing
            WaitFor(Function()
                        ' Window ids found before the start are left out, so a visible Exit window
                        ' of the shared program is not the one clicked; the loop waits until the
                        ' new one appears.
                        button = ExitButtons().Except(before).FirstOrDefault()
                        Return button IsNot Nothing
                    End Function)
            Process.Start("xdotool", "mousemove --window " & button & " 10 10 click 1").WaitForExit()
            Assert.True(program.WaitForExit(10000))
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

    Private Function ExitButtons() As String()
        Dim search As New ProcessStartInfo("xdotool", "search --onlyvisible --name ^Exit$") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(search)
            Return p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

End Class
