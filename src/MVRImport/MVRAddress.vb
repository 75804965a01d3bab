' Value type that holds two public string fields, Break and Address.
Namespace MVRImport
Public Structure MVRAddress
    Public [Break] As String
    Public Address As String
End Structure
End Namespace
