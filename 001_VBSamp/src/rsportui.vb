' Declares entry points in the native library rsportui64.dll so VB code can ask it for the COM
' port used by the boards, and for a board ID and cable number. Each string is passed by reference
' as an ANSI VBByRefStr, so the native code can write its text back into the caller's string. The
' size arguments are Byte, so any size passed can be at most 255.
Imports System.Runtime.InteropServices
''' <summary>
''' Holds no state and needs no instance. Each declared function is resolved from the DLL on its
''' first call, so a missing or incompatible DLL only fails at that call.
''' </summary>
Module rsportui

    '+---------------------------------------------------------------------+
    '| Get COM port used by boards.                                        |
    '+---------------------------------------------------------------------+
    Public Declare Ansi Function GetComPort Lib "rsportui64.dll" _
        (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef ComPort As String, _
         ByVal ComPortSize As Byte) As Byte

    '+---------------------------------------------------------------------+
    '| Get board ID and cable no given a COM port.                         |
    '+---------------------------------------------------------------------+
    Public Declare Ansi Function GetBoardIdCableNo Lib "rsportui64.dll" _
        (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef ComPort As String, _
         <MarshalAs(UnmanagedType.VBByRefStr)> ByRef BoardId As String, _
         <MarshalAs(UnmanagedType.VBByRefStr)> ByRef CableNo As String) As Boolean

    '+---------------------------------------------------------------------+
    '| Get board ID given a COM port.                                      |
    '+---------------------------------------------------------------------+
    Public Declare Ansi Function GetBoardId Lib "rsportui64.dll" _
        (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef BoardId As String, _
         ByVal BoardIdSize As Byte) As Byte

    '+---------------------------------------------------------------------+
    '| Get cable no given a COM port.                                      |
    '+---------------------------------------------------------------------+
    Public Declare Ansi Function GetCableNo Lib "rsportui64.dll" _
        (ByVal BoardId As Byte, _
         <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ComPort As String, _
         ByVal ComPortSize As Byte) As Byte

End Module
'-----------------------------------------------------------------------------'
'         End of file
'-----------------------------------------------------------------------------'
