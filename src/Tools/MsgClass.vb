Namespace Tools
''' <summary>
''' Kind of a collected message; MsgCollector picks the message box icon from it.
''' InformationMsg is the same class as InfoMsg under the name some callers use.
''' </summary>
Public Enum MsgClass
    InfoMsg = 0
    WarningMsg = 1
    ErrorMsg = 2
    InformationMsg = InfoMsg
End Enum
End Namespace
