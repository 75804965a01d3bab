''' <summary>
''' Value type that holds two public string fields, success and message, both stored as text.
''' </summary>
Public Structure TConnectAccountResponseStruct
    Public success As String
    Public message As String
End Structure
