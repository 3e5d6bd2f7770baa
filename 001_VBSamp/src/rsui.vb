''' <summary>
''' Declare passes each ByVal String as an ANSI buffer the library writes into; sizes are Byte, so
''' at most 255.
''' </summary>
Module rsui

    'Return supported list of COM ports
    Declare Function GetComPort Lib "rsui64.dll" (ByVal ComPort As String, ByVal ComPortSize As Byte) As Byte
    'Return board ID and cable no of selected COM port
    Declare Function GetBoardIdCableNo Lib "rsui64.dll" (ByVal ComPort As String, ByVal BoardId As String, ByVal CableNo As String) As Boolean
    'Return supported list of board ID
    Declare Function GetBoardId Lib "rsui64.dll" (ByVal BoardId As String, ByVal BoardIdSize As Byte) As Byte
    'Return all COM ports of selected board
    Declare Function GetCableNo Lib "rsui64.dll" (ByVal BoardId As Byte, ByVal ComPort As String, ByVal ComPortSize As Byte) As Boolean
End Module
