Imports System.Diagnostics
Imports System.Reflection
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the programs as a user does: their own starts on the X display the tests run under (read
' with xwininfo, clicked with xdotool), and in this process, their forms through their controls.
Module Desktop

    Public Function Run(file As String, args As String) As String
        Using p = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim out = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out
        End Using
    End Function

    ' Polls until the condition holds, for up to the given seconds
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim until = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Return False
            Threading.Thread.Sleep(200)
        Loop
        Return True
    End Function

    Public Function Ctl(Of T As Control)(frm As Form, name As String) As T
        Return CType(frm.Controls.Find(name, True).Single(), T)
    End Function

    ' Raises a control's event as a click or key would, for controls that have no PerformClick
    Public Sub Raise(ctrl As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctrl, {e})
    End Sub

    ' Runs the action; a message box it opens is read ("title|message") and answered with OK
    Public Function AnswerMessageBox(action As Action) As String
        Dim seen As String = Nothing
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick,
                Sub()
                    Dim box = Application.OpenForms.OfType(Of MultiClickApp.MessageBoxForm)().FirstOrDefault(Function(f) f.Visible)
                    If box Is Nothing Then Return
                    seen = box.Text & "|" & Ctl(Of Label)(box, "LblMsg1").Text
                    Ctl(Of Button)(box, "BtnOk1").PerformClick()
                End Sub
            tmr.Start()
            action()
        End Using
        Return seen
    End Function

End Module

' A part started as its README command starts it, mono Part.exe args, and its X windows (read with
' xwininfo, clicked with xdotool): those that were not there before it started; it is ended when disposed
Public Class StartedApp
    Inherits Process

    Private ReadOnly before As String = Run("xwininfo", "-root -tree")

    Public Sub New(exe As String, args As String)
        StartInfo = New ProcessStartInfo("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & " " & args) With {.UseShellExecute = False}
        Start()
    End Sub

    ' Its windows of that name, each as {id, width, height, x, y}
    Public Function Windows(name As String) As Integer()()
        Return Regex.Matches(Run("xwininfo", "-root -tree"), "(0x[0-9a-f]+) """ & Regex.Escape(name) & """: \(.*?\)\s+(\d+)x(\d+)\+(-?\d+)\+(-?\d+)").Cast(Of Match)() _
            .Where(Function(m) Not before.Contains(m.Groups(1).Value & " ")) _
            .Select(Function(m) Enumerable.Range(1, 5).Select(Function(i) Convert.ToInt32(m.Groups(i).Value, If(i = 1, 16, 10))).ToArray()).ToArray()
    End Function

    ' Whether its window of that name stands in the middle of the screen
    Public Function ShownCentred(name As String) As Boolean
        Dim screen = Run("xdotool", "getdisplaygeometry").Split(" "c).Select(AddressOf Integer.Parse).ToArray()
        Return Windows(name).Any(Function(w) Math.Abs(w(3) + w(1) \ 2 - screen(0) \ 2) <= 30 AndAlso Math.Abs(w(4) + w(2) \ 2 - screen(1) \ 2) <= 30)
    End Function

    ' Clicks its window of that name until the program ends: a click that comes before it is ready is lost
    Public Function ClickUntilExit(name As String) As Boolean
        For i = 1 To 10
            For Each w In Windows(name)
                Run("xdotool", "mousemove --window " & w(0) & " 10 10 click 1")
            Next
            If WaitForExit(1000) Then Return True
        Next
        Return False
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If Not HasExited Then Kill()
        WaitForExit() ' its windows go with it, and their ids are free for the next program's
        MyBase.Dispose(disposing)
    End Sub

End Class
