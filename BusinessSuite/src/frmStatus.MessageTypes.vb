Partial Public Class frmStatus

    ''' <summary>What a status message is; Show waits this many seconds after painting it.</summary>
    Public Enum eStatus
        eStatus = 0
        eReport = 2
    End Enum

End Class

''' <summary>What a message shown by frmStatus is; Show waits this many seconds after painting it.</summary>
Public Enum msgType
    Information = 0
    Success = 2
End Enum
