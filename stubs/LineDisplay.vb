' Stand-in for the OPOS line display control object (see OposDevice.vb): two rows of twenty
' characters. After each write its port file holds the two rows as they show.
Imports System.IO

Public Class OPOSLineDisplay
    Inherits OposDevice

    Private Const Columns As Integer = 20
    Private ReadOnly Screen() As Char = New String(" "c, 2 * Columns).ToCharArray()
    Private Cursor As Integer

    Public Sub New()
        MyBase.New("LineDisplay")
    End Sub

    ' Open puts the cursor at the top left; the screen keeps what it showed.
    Public Overrides Function Open(ByVal DeviceName As String) As Integer
        Open = MyBase.Open(DeviceName)
        If Open = OPOS_SUCCESS Then Cursor = 0
    End Function

    ' Writes at the cursor; past the end of a row the text goes on at the start of the next, and
    ' past the last row at the top.
    Public Function DisplayText(ByVal Data As String, ByVal Attribute As Integer) As Integer
        If Not DeviceEnabled Then Return OPOS_E_DISABLED
        For Each c As Char In Data
            Screen(Cursor) = c
            Cursor = (Cursor + 1) Mod Screen.Length
        Next
        File.WriteAllText(Port, New String(Screen, 0, Columns) & vbCrLf & New String(Screen, Columns, Columns) & vbCrLf)
        Return OPOS_SUCCESS
    End Function

    ' Blanks both rows: a screen of spaces written from the top left leaves the cursor there.
    Public Function ClearText() As Integer
        If Not DeviceEnabled Then Return OPOS_E_DISABLED
        Cursor = 0
        Return DisplayText(Space(Screen.Length), 0)
    End Function

End Class

Public Class OPOSLineDisplayClass
    Inherits OPOSLineDisplay
End Class
