' Declares the Win32 constants, kernel32 entry points and structure layouts for opening and
' driving a serial port through a raw handle. CreateFile returns that handle as an Integer, and
' every Declare after it takes the Integer as hComm. GetCommTimeouts is the one exception: it
' takes an IntPtr. Port settings pass through DCB, timeouts through COMMTIMEOUTS, and queue status
' through COMSTAT, each by reference.
Imports System.Runtime.InteropServices

Module Module1

    ' Win32 の定数
    Public Const GENERIC_READ As Integer = &H80000000
    Public Const GENERIC_WRITE As Integer = &H40000000
    Public Const OPEN_EXISTING As Integer = 3
    Public Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    ''' <summary>
    ''' Bit flags for PurgeComm, combined with Or; TXCLEAR Or RXCLEAR is 12.
    ''' </summary>
    Public Const PURGE_TXABORT As Integer = 1
    Public Const PURGE_RXABORT As Integer = 2
    Public Const PURGE_TXCLEAR As Integer = 4
    Public Const PURGE_RXCLEAR As Integer = 8
    Public Const NOPARITY As Byte = 0
    Public Const ONESTOPBIT As Byte = 0

    ' 通信関連関数宣言
    Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreatonDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As IntPtr) As Integer
    Declare Function CloseHandle Lib "kernel32" (ByVal hComm As Integer) As Boolean
    Declare Function SetCommState Lib "kernel32" (ByVal hComm As Integer, ByRef lpDCB As DCB) As Boolean
    Declare Function WriteFile Lib "kernel32" (ByVal hComm As Integer, ByVal lpBuffer As String, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    ''' <summary>
    ''' nNumberOfBytesToRead must not exceed lpBuffer's length.
    ''' </summary>
    Declare Function ReadFile Lib "kernel32" (ByVal hComm As Integer, ByVal lpBuffer() As Byte, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As IntPtr) As Boolean
    <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Auto)>
    Public Function GetCommTimeouts(ByVal hFile As IntPtr, ByRef lpCommTimeouts As COMMTIMEOUTS) As Boolean
    End Function
    Declare Function SetCommTimeouts Lib "kernel32" (ByVal hComm As Integer, ByRef lpCommTimeouts As COMMTIMEOUTS) As Boolean
    Declare Function GetCommState Lib "kernel32" (ByVal hComm As Integer, ByRef lpDCB As DCB) As Boolean
    ''' <summary>
    ''' lpErrors receives error bits, and COMSTAT.cbInQue receives the number of bytes waiting to be
    ''' read.
    ''' </summary>
    Declare Function ClearCommError Lib "kernel32" (ByVal hComm As Integer, ByRef lpErrors As Integer, ByRef lpstat As COMSTAT) As Boolean
    Declare Function PurgeComm Lib "kernel32" (ByVal hComm As Integer, ByVal Flags As Integer) As Boolean

    ''' <summary>
    ''' Values are in milliseconds: multiplier 10, constant 100 and 50 requested bytes give a 600 ms
    ''' total read timeout.
    ''' </summary>
    Structure COMMTIMEOUTS
        Dim ReadIntervalTimeout As Integer
        Dim ReadTotalTimeoutMultiplier As Integer
        Dim ReadTotalTimeoutConstant As Integer
        Dim WriteTotalTimeoutMultiplier As Integer
        Dim WriteTotalTimeoutConstant As Integer
    End Structure

    Structure COMSTAT
        Dim fBitFields As Integer
        Dim cbInQue As Integer
        Dim cbOutQue As Integer
    End Structure

    ''' <summary>
    ''' Field order and sizes must match the Win32 DCB, and DCBlength must hold the structure's
    ''' size.
    ''' </summary>
    Structure DCB
        Dim DCBlength As Integer
        Dim BaudRate As Integer
        Dim fBitFields As Integer
        Dim wReserved As Short
        Dim XonLim As Short
        Dim XoffLim As Short
        Dim ByteSize As Byte
        Dim Parity As Byte
        Dim StopBits As Byte
        Dim XonChar As Byte
        Dim XoffChar As Byte
        Dim ErrorChar As Byte
        Dim EofChar As Byte
        Dim EvtChar As Byte
    End Structure

End Module
