' Stand-in for the enumerations of Microsoft ADO (ActiveX Data Objects, the ADODB COM library)
' that the program uses; the database behind them is SQLite here instead of Jet. The values are
' ADO's own.
Public Enum CommandTypeEnum
    adCmdText = 1
End Enum

Public Enum CursorTypeEnum
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockReadOnly = 1
End Enum

Public Enum CursorLocationEnum
    adUseClient = 3
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Enum DataTypeEnum
    adInteger = 3
    adDate = 7
    adVarWChar = 202
    adLongVarWChar = 203
End Enum
