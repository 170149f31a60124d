''' <summary>
''' Starts an MSR form, appends two swipes to its port file one at a time, and checks the three
''' track boxes after each. The second swipe only shows up if DataEventEnabled is set again after
''' the first event, and an empty file at the end shows that each line was taken out.
''' </summary>
Public Class MSRTests

    <Theory, InlineData(True), InlineData(False)>
    Public Sub StartReadsOneSwipeAfterAnother(ByVal ocx As Boolean)
        Dim msr As Form = Open("Button3", ocx, "MSR")
        Dim name As String = Text(msr, "ComboBox1"), port As String = PortFile(name)
        File.Delete(port)
        Click(msr, "Button1")
        Assert.Equal("Open " & name & "  rc = 0" & vbCrLf & "Claim  rc = 0" & vbCrLf & "Enable" & vbCrLf, Text(msr, "TextBox3"))
        For Each swipe In {"%B4111111111111111^DOE/JOHN^2912?|;4111111111111111=2912?|", "%B5500000000000004^ROE/JANE^3001?|;5500000000000004=3001?|;015?"}
            File.AppendAllText(port, swipe & vbLf)
            Dim tracks() As String = (swipe & "|").Split("|"c)
            WaitFor(Function() Text(msr, "TextBox6") = tracks(0))
            Assert.Equal(tracks(1), Text(msr, "TextBox7"))
            Assert.Equal(tracks(2), Text(msr, "TextBox8"))
        Next
        Assert.Equal("", File.ReadAllText(port))
        Click(msr, "Button2")
    End Sub

End Class
