' Sends a pressure reading over UDP on a timer, with one button that turns sending on and off.
' Button1 binds a UdpClient to the port in txtPort and starts Timer1. On each tick, a text command
' is built from txtPressure and passed to Sendmymessage, which appends a checksum byte and a flag
' byte and sends the packet to the address in txtIP.
Imports System.Net.Sockets
Imports System.Text


Public Class Form1
    Dim port As Integer
    Dim udpClient As UdpClient
    Dim clientThread As Threading.Thread
    ''' <summary>
    ''' Trailing byte placed after the checksum in every packet.
    ''' </summary>
    Dim CMD_FLAG As Byte = &H23
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar1.Scroll
        txtPressure.Text = ""
        ' The trackbar works in hundredths, so a value of 125 shows as 1.25, and the tick
        ' multiplies back by 100.
        txtPressure.Text = TrackBar1.Value / 100

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' The caption is the only record of whether sending is on, and Timer1_Tick checks the same
        ' text.
        If Button1.Text = "Start Sending" Then
            Try
                port = CInt(txtPort.Text)
                ' Binds the local port, and Sendmymessage reuses the same number as the
                ' destination port.
                udpClient = New UdpClient(port)
                Timer1.Start()
                Button1.Text = "Stop Sending"

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error")
            End Try

        Else
            Button1.Text = "Start Sending"
            If Not udpClient Is Nothing Then
                Timer1.Stop()
                udpClient.Close()
            End If

        End If
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
            If Not udpClient Is Nothing Then
                If clientThread IsNot Nothing AndAlso clientThread.IsAlive = True Then
                    clientThread.Abort()
                End If
                udpClient.Close()
            End If
        Catch ex As Exception

        End Try


    End Sub

    Public Sub Sendmymessage(ByVal datatosend As String, ByVal IPtosend As String)
        Try
            port = CInt(txtPort.Text)
            Dim data As Byte() = Encoding.Default.GetBytes(datatosend)
            ' The hex string round-trips to a byte: for "AB", 65+66=131 gives "83", which parses
            ' back to 131.
            Dim checksum As Byte = Convert.ToByte(CalculateChecksum(datatosend), 16)
            Array.Resize(data, data.Length + 2)
            data(data.Length - 2) = checksum
            data(data.Length - 1) = CMD_FLAG
            udpClient.Send(data, data.Length, IPtosend, port)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    Private Function CalculateChecksum(ByVal dataToCalculate As String) As String
        Dim byteToCalculate() As Byte = ASCIIEncoding.ASCII.GetBytes(dataToCalculate)
        Dim checksum As Integer = 0
        For Each dataByte As Byte In byteToCalculate
            checksum += dataByte
        Next

        ' Keeps only the low 8 bits so the sum fits in one byte: 300 becomes 44.
        checksum = checksum And &HFF
        Return checksum.ToString("X2")
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The timer waits while an error box is open, so boxes don't pile up and the next tick
        ' comes 2 s after the box closes.
        Timer1.Stop()
        Try
            Sendmymessage("81PS," & Convert.ToString(CDbl(txtPressure.Text) * 100) & ",PRS", txtIP.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
        ' Restarts the timer only if Stop wasn't pressed while this tick ran.
        If Button1.Text = "Stop Sending" Then Timer1.Start()
    End Sub
End Class
