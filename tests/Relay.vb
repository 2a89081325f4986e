Imports System.IO
Imports System.Text
Imports System.Threading

''' <summary>
''' One end of a virtual null-modem cable that socat makes in the working folder: the program opens
''' the COM end, and the test plays the planetarium software or the mount at the other.
''' </summary>
Friend Class Peer
    Implements IDisposable

    Private ReadOnly Socat As Process
    Private ReadOnly Stream As FileStream
    Private ReadOnly Received As New StringBuilder()

    Public Sub New(Port As String, Name As String)
        Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & Name) With {.UseShellExecute = False})
        WaitFor(Function() File.Exists(Port) AndAlso File.Exists(Name))
        Stream = New FileStream(Name, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim Reader As New Thread(AddressOf ReadLoop) With {.IsBackground = True}
        Reader.Start()
    End Sub

    Private Sub ReadLoop()
        Dim Buffer(255) As Byte
        Try
            Do
                Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                If Count = 0 Then Return
                SyncLock Received
                    Received.Append(Encoding.ASCII.GetString(Buffer, 0, Count))
                End SyncLock
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Public Sub Send(Text As String)
        Dim Bytes() As Byte = Encoding.ASCII.GetBytes(Text)
        Stream.Write(Bytes, 0, Bytes.Length)
        Stream.Flush()
    End Sub

    ''' <summary>
    ''' Waits, keeping the window alive, until Length characters have come (5 s at most), then a
    ''' little longer for any more, and takes all that came.
    ''' </summary>
    Public Function Take(Length As Integer) As String
        WaitFor(Function() Received.Length >= Length)
        Pump(300)
        SyncLock Received
            Take = Received.ToString()
            Received.Clear()
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
        Socat.WaitForExit()
        Stream.Dispose()
    End Sub

    ''' <summary>Runs the window's message loop for a while, as the running program does.</summary>
    Public Shared Sub Pump(Milliseconds As Integer)
        Using Running As New ApplicationContext(), Ending As New Windows.Forms.Timer() With {.Interval = Milliseconds}
            AddHandler Ending.Tick, Sub() Running.ExitThread()
            Ending.Start()
            Application.Run(Running)
        End Using
    End Sub

    Public Shared Function WaitFor(Condition As Func(Of Boolean)) As Boolean
        Dim Until As Date = Date.Now.AddSeconds(5)
        While Not Condition() AndAlso Date.Now < Until
            Pump(10)
        End While
        Return Condition()
    End Function
End Class
