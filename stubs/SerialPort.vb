' Stand-in for System.IO.Ports.SerialPort, compiled into the program only off Windows. Under Mono the
' framework's class never raises DataReceived and cannot open a pseudo-terminal, so the relay would
' not run. This one opens PortName as a path in the working folder (such as a link that socat makes
' to a pseudo-terminal) and, like the framework's class, raises DataReceived on a thread-pool thread
' while a background reader goes on reading. Line settings are kept only: a pseudo-terminal has none.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Component

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property Handshake As Handshake = Handshake.None
        Public Property DtrEnable As Boolean
        Public Property RtsEnable As Boolean

        Private Const ReadWrite As Integer = 2
        Private Const NoControllingTerminal As Integer = &H100
        Private Const PollIn As Short = 1
        Private Const DiscardInput As Integer = 0

        ' The open file descriptor, or -1 while closed.
        Private Handle As Integer = -1
        Private Reader As Thread
        ' What has arrived and not yet been read.
        Private ReadOnly Unread As New StringBuilder()
        ' A handler is running; MoreArrived is set when bytes come in meanwhile.
        Private Raising As Boolean
        Private MoreArrived As Boolean

        <StructLayout(LayoutKind.Sequential)>
        Private Structure PollFd
            Public Fd As Integer
            Public Events As Short
            Public Revents As Short
        End Structure

        <DllImport("libc", EntryPoint:="open", SetLastError:=True)>
        Private Shared Function OpenFile(Path As String, Flags As Integer) As Integer
        End Function

        <DllImport("libc", EntryPoint:="close")>
        Private Shared Function CloseFile(Fd As Integer) As Integer
        End Function

        <DllImport("libc", EntryPoint:="read")>
        Private Shared Function ReadFile(Fd As Integer, Buffer() As Byte, Count As IntPtr) As IntPtr
        End Function

        <DllImport("libc", EntryPoint:="write")>
        Private Shared Function WriteFile(Fd As Integer, Buffer() As Byte, Count As IntPtr) As IntPtr
        End Function

        <DllImport("libc", EntryPoint:="tcflush")>
        Private Shared Function Flush(Fd As Integer, Queue As Integer) As Integer
        End Function

        <DllImport("libc", EntryPoint:="poll")>
        Private Shared Function Poll(Fds() As PollFd, Count As UInteger, Timeout As Integer) As Integer
        End Function

        Public Sub New(Container As IContainer)
            Container.Add(Me)
        End Sub

        ''' <summary>
        ''' The names of the COMn entries of the working folder.
        ''' </summary>
        Public Shared Function GetPortNames() As String()
            Return Directory.GetFileSystemEntries(Environment.CurrentDirectory, "COM*").
                Select(Function(Entry) Path.GetFileName(Entry)).
                Where(Function(Name) Name.Length > 3 AndAlso Name.Substring(3).All(AddressOf Char.IsDigit)).ToArray()
        End Function

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Volatile.Read(Handle) >= 0
            End Get
        End Property

        Public Sub Open()
            Dim Fd As Integer = OpenFile(Path.GetFullPath(PortName), ReadWrite Or NoControllingTerminal)
            If Fd < 0 Then Throw New IOException("The port '" & PortName & "' does not exist.")
            ' A port receives nothing while it is closed, so what waited in the pseudo-terminal is dropped.
            Flush(Fd, DiscardInput)
            SyncLock Unread
                Unread.Clear()
            End SyncLock
            Handle = Fd
            Reader = New Thread(Sub() ReadLoop(Fd)) With {.IsBackground = True, .Name = PortName}
            Reader.Start()
        End Sub

        ''' <summary>
        ''' Ends the reader, which looks for the end every 50 ms, then frees the port.
        ''' </summary>
        Public Sub Close()
            Dim Fd As Integer = Handle
            If Fd < 0 Then Return
            Volatile.Write(Handle, -1)
            Reader.Join()
            CloseFile(Fd)
        End Sub

        Public Sub Write(Text As String)
            Dim Bytes() As Byte = Encoding.ASCII.GetBytes(Text)
            If WriteFile(Handle, Bytes, New IntPtr(Bytes.Length)).ToInt32() <> Bytes.Length Then
                Throw New IOException("Writing to '" & PortName & "' failed.")
            End If
        End Sub

        Public Function ReadExisting() As String
            SyncLock Unread
                ReadExisting = Unread.ToString()
                Unread.Clear()
            End SyncLock
        End Function

        Private Sub ReadLoop(Fd As Integer)
            Dim Buffer(1023) As Byte
            Dim Wait() As PollFd = {New PollFd With {.Fd = Fd, .Events = PollIn}}
            Do While Volatile.Read(Handle) = Fd
                If Poll(Wait, 1, 50) > 0 Then
                    Dim Count As Integer = ReadFile(Fd, Buffer, New IntPtr(Buffer.Length)).ToInt32()
                    If Count > 0 Then
                        Arrive(Encoding.ASCII.GetString(Buffer, 0, Count))
                    Else
                        ' The other end is gone for now: wait for it rather than spin.
                        Thread.Sleep(50)
                    End If
                End If
            Loop
        End Sub

        ''' <summary>
        ''' Raises DataReceived once for each arrival, never two at once.
        ''' </summary>
        Private Sub Arrive(Text As String)
            SyncLock Unread
                Unread.Append(Text)
                If Raising Then
                    MoreArrived = True
                    Return
                End If
                Raising = True
            End SyncLock
            ThreadPool.QueueUserWorkItem(AddressOf RaiseDataReceived)
        End Sub

        Private Sub RaiseDataReceived(State As Object)
            Dim Args = CType(Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {SerialData.Chars}, Nothing), SerialDataReceivedEventArgs)
            Do
                If IsOpen Then RaiseEvent DataReceived(Me, Args)
                SyncLock Unread
                    ' Bytes that came in while the handler ran and that it left unread are a new arrival.
                    Raising = MoreArrived AndAlso Unread.Length > 0
                    MoreArrived = False
                    If Not Raising Then Return
                End SyncLock
            Loop
        End Sub
    End Class
End Namespace
