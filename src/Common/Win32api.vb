' Declares kernel32 and Shell32 entry points and their constants for raw drive access: opening a
' volume handle with CreateFile, locking and unlocking it with DeviceIoControl, positioning with
' SetFilePointer, reading and writing with ReadFile and WriteFile, and showing the shell format
' dialog. Auto declarations let the marshaler choose the ANSI or Unicode export.
Option Strict On
Option Explicit On
Imports System.Threading.Overlapped
Imports System.Runtime.InteropServices

Namespace Common

Friend Module Win32api
    '**************************************************************************
    '* Win32api Functions 
    '**************************************************************************
    Public Declare Auto Function CreateFile Lib "kernel32.dll" ( _
    ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, _
    ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As IntPtr, _
    ByVal dwCreationDisposition As UInt32, _
    ByVal dwFlagsAndAttributes As UInt32, ByVal hTemplateFile As IntPtr) As IntPtr
    Public Declare Auto Function CloseHandle Lib "kernel32.dll" ( _
    ByVal hObject As IntPtr) As Integer
    ''' <summary>
    ''' Passing FSCTL_LOCK_VOLUME or FSCTL_UNLOCK_VOLUME as dwIoControlCode locks or unlocks the
    ''' volume; a nonzero return means success.
    ''' </summary>
    Public Declare Auto Function DeviceIoControl Lib "kernel32.dll" ( _
    ByVal hDevice As IntPtr, ByVal dwIoControlCode As UInt32, _
    ByVal lpInBuffer As IntPtr, ByVal nInBufferSize As UInt32, _
    ByVal lpOutBuffer As IntPtr, ByVal nOutBufferSize As UInt32, _
    ByRef lpBytesReturned As UInt32, ByVal lpOverlapped As System.Threading.Overlapped) As Integer
    Public Declare Auto Function WriteFile Lib "kernel32.dll" ( _
    ByVal hFile As IntPtr, ByVal Buffer As Byte(), ByVal nNumberOfBytesToWrite As UInt32, _
    ByRef lpNumberOfBytesWritten As UInt32, _
    ByVal lpOverlapped As System.Threading.Overlapped) As Integer
    Public Declare Auto Function ReadFile Lib "kernel32.dll" ( _
    ByVal hFile As IntPtr, ByVal Buffer As Byte(), _
    ByVal nNumberOfBytesToRead As UInt32, _
    ByRef lpNumberOfBytesRead As UInt32, _
    ByVal lpOverlapped As System.Threading.Overlapped) As Integer
    ''' <summary>
    ''' The 32-bit distance is the low part and the ByRef argument the high part. A return of
    ''' INVALID_SET_FILE_POINTER indicates failure.
    ''' </summary>
    Public Declare Auto Function SetFilePointer Lib "kernel32.dll" ( _
    ByVal hFile As IntPtr, ByVal lDistanceToMove As UInt32, _
    ByRef lDistanceToMoveHigh As Integer, ByVal dwMoveMethod As UInt32) As Integer
    ''' <summary>
    ''' Returns a format ID or one of the negative SHFMT_ values below.
    ''' </summary>
    Public Declare Auto Function SHFormatDrive Lib "Shell32.dll" ( _
    ByVal hwnd As IntPtr, ByVal drive As Integer, _
    ByVal fmtID As Integer, ByVal options As Integer) As Integer
    '**************************************************************************
    '* Constants 
    '**************************************************************************
    Public Const GENERIC_READ As Integer = &H80000000
    ''' <summary>
    ''' As a VB Integer, GENERIC_READ above is negative, but it carries the same bit pattern the API
    ''' expects.
    ''' </summary>
    Public Const GENERIC_WRITE As Integer = &H40000000
    Public Const FILE_SHARE_READ As Integer = &H1
    Public Const FILE_SHARE_WRITE As Integer = &H2
    Public Const OPEN_EXISTING As Integer = &H3
    Public Const FSCTL_LOCK_VOLUME As Integer = &H90018
    Public Const FSCTL_UNLOCK_VOLUME As Integer = &H9001C
    ''' <summary>
    ''' This hex literal is Integer -1, which is what SetFilePointer returns on failure.
    ''' </summary>
    Public Const INVALID_SET_FILE_POINTER As Integer = &HFFFFFFFF
    Public Const SHFMT_ID_DEFAULT As Integer = &HFFFF
    Public Const SHFMT_ERROR As Integer = -1
    Public Const SHFMT_CANCEL As Integer = -2
    Public Const SHFMT_NOFORMAT As Integer = -3

End Module
End Namespace
