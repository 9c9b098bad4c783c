' Stand-in for the members of System.Management (WMI) that Form4.port_search calls, which Mono
' leaves unimplemented. Win32_PnPEntity lists one serial port per link COMn in the folder
' $COMPORTS (unset: ./comports): Caption "<link target> (COMn)", DeviceID "COMn".
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementClass

        Private ReadOnly path As String

        Public Sub New(ByVal path As String)
            Me.path = path
        End Sub

        ''' <summary>The serial ports of the ports folder (Win32_PnPEntity only).</summary>
        Public Function GetInstances() As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            Dim folder As String = Environment.GetEnvironmentVariable("COMPORTS")
            If String.IsNullOrEmpty(folder) Then folder = "comports"
            If path <> "Win32_PnPEntity" OrElse Not IO.Directory.Exists(folder) Then Return list
            For Each link As String In IO.Directory.GetFileSystemEntries(folder)
                Dim name As String = IO.Path.GetFileName(link)
                If Regex.IsMatch(name, "^COM\d+$") Then
                    list.Add(New ManagementObject(LinkTarget(link) & " (" & name & ")", name))
                End If
            Next
            Return list
        End Function

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function readlink(ByVal path As String, ByVal buffer As Byte(), ByVal size As IntPtr) As IntPtr
        End Function

        ''' <summary>Where a link points (the link itself when it is none).</summary>
        Private Shared Function LinkTarget(ByVal link As String) As String
            Dim buffer(4095) As Byte
            Dim n As Integer = readlink(link, buffer, New IntPtr(buffer.Length)).ToInt32()
            If n <= 0 Then Return link
            Return Encoding.UTF8.GetString(buffer, 0, n)
        End Function

    End Class

    Public Class ManagementObject

        Private ReadOnly properties As New Dictionary(Of String, Object)

        Public Sub New(ByVal caption As String, ByVal deviceID As String)
            properties("Caption") = caption
            properties("DeviceID") = deviceID
        End Sub

        Public Function GetPropertyValue(ByVal propertyName As String) As Object
            Return properties(propertyName)
        End Function

    End Class

End Namespace
