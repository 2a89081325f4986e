' Stand-in for the System.Management types that List COMs uses, compiled into the program only off
' Windows, where ManagementObjectSearcher.Get throws NotImplementedException under Mono. The device
' query answers with one device for each COMn entry of the working folder (the serial ports that the
' SerialPort stand-in opens), named after what the entry links to, e.g. "/dev/pts/3 (COM3)".
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Global.System.Management

    Public Class ManagementObjectSearcher

        Public Sub New(Scope As String, Query As String)
        End Sub

        <DllImport("libc", EntryPoint:="readlink")>
        Private Shared Function ReadLink(Path As String, Buffer() As Byte, Size As IntPtr) As IntPtr
        End Function

        ''' <summary>
        ''' Answers the query the program makes, for the plug-and-play devices.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim Devices As New ManagementObjectCollection()
            Dim Buffer(4095) As Byte
            For Each Name As String In Ports.SerialPort.GetPortNames()
                Dim Entry As String = Path.Combine(Environment.CurrentDirectory, Name)
                Dim Length As Integer = ReadLink(Entry, Buffer, New IntPtr(Buffer.Length)).ToInt32()
                Dim Device As String = If(Length > 0, Encoding.UTF8.GetString(Buffer, 0, Length), Entry)
                Devices.Add(New ManagementObject(Device & " (" & Name & ")", "OK"))
            Next
            Return Devices
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Private ReadOnly Properties As Dictionary(Of String, Object)

        Friend Sub New(Name As String, Status As String)
            Properties = New Dictionary(Of String, Object) From {{"Name", Name}, {"Status", Status}}
        End Sub

        Public Function GetPropertyValue(PropertyName As String) As Object
            Return Properties(PropertyName)
        End Function
    End Class
End Namespace
