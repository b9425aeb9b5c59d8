Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text


Public Class Form1Tests
    Implements IDisposable

    Dim form As New Form1()
    Dim listener As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
    Dim boxes As New List(Of String)
    Dim WithEvents boxCloser As New Timer With {.Interval = 100}

    Public Sub New()
        form.Show()
        form.Controls("txtIP").Text = "127.0.0.1"
        boxCloser.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then form.Close()
        boxCloser.Dispose()
        listener.Close()
    End Sub

    ' Closes each message box that the form opens, noting its caption.
    Private Sub boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles boxCloser.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box IsNot form Then
                boxes.Add(box.Text)
                box.Close()
            End If
        Next
        boxCloser.Interval = 100
    End Sub

    ' Clicks Start Sending with the socket bound on a free port, then points the port field at the listener.
    Private Function StartSending() As Integer
        Dim free As New UdpClient(0)
        Dim port As Integer = CType(free.Client.LocalEndPoint, IPEndPoint).Port
        free.Close()
        form.Controls("txtPort").Text = port.ToString()
        CType(form.Controls("Button1"), Button).PerformClick()
        form.Controls("txtPort").Text = CType(listener.Client.LocalEndPoint, IPEndPoint).Port.ToString()
        Return port
    End Function

    ' Pumps the form's messages until a datagram reaches the listener or the seconds pass.
    Private Function Receive(ByVal seconds As Double) As Byte()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do While DateTime.Now < deadline
            Application.DoEvents()
            If listener.Available > 0 Then Return listener.Receive(Nothing)
            Threading.Thread.Sleep(20)
        Loop
        Return Nothing
    End Function

    <Fact>
    Public Sub SliderShowsHundredthsOfABar()
        Dim slider As TrackBar = CType(form.Controls("TrackBar1"), TrackBar)
        slider.Value = 250
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(slider, {EventArgs.Empty})
        Assert.Equal("2.5", form.Controls("txtPressure").Text)
    End Sub

    <Fact>
    Public Sub StartSendsThePressureFrameOnEachTick()
        form.Controls("txtPressure").Text = "2.5"
        Dim watch As Stopwatch = Stopwatch.StartNew()
        StartSending()
        Assert.Equal("Stop Sending", form.Controls("Button1").Text)
        Dim expected As New List(Of Byte)(Encoding.ASCII.GetBytes("81PS,250,PRS"))
        expected.AddRange({&HF0, &H23})
        Assert.Equal(expected.ToArray(), Receive(5))
        ' The tick comes after 2 s and hands the window back at once.
        Assert.InRange(watch.ElapsedMilliseconds, 0, 2500)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub StartWithAPortThatIsNoNumberShowsError()
        form.Controls("txtPort").Text = "x"
        CType(form.Controls("Button1"), Button).PerformClick()
        Assert.Equal({"Error"}, boxes)
        Assert.Equal("Start Sending", form.Controls("Button1").Text)
    End Sub

    <Fact>
    Public Sub APressureThatIsNoNumberShowsOneErrorAtATime()
        ' The first box stays open past the next tick; the next ones close within 100 ms.
        boxCloser.Interval = 4500
        StartSending()
        form.Controls("txtPressure").Text = "x"
        Assert.Null(Receive(5))
        Assert.Equal({"Error"}, boxes)
    End Sub

    <Fact>
    Public Sub StopSendingSendsNoMore()
        StartSending()
        Assert.NotNull(Receive(5))
        CType(form.Controls("Button1"), Button).PerformClick()
        Assert.Equal("Start Sending", form.Controls("Button1").Text)
        Assert.Null(Receive(3))
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowClosesTheSocket()
        Dim port As Integer = StartSending()
        form.Close()
        ' Mono lets a second plain UdpClient share the port, so this one asks for it alone.
        Dim again As New UdpClient() With {.ExclusiveAddressUse = True}
        again.Client.Bind(New IPEndPoint(IPAddress.Any, port))
        again.Close()
    End Sub

    <Fact>
    Public Sub SendmymessageFramesAnyText()
        StartSending()
        form.Sendmymessage("AB", "127.0.0.1")
        Assert.Equal(New Byte() {&H41, &H42, &H83, &H23}, Receive(1))
    End Sub
End Class
