' Object kinds in which NullObject to Motor take 0 to 3, while Light is set to 6.
Namespace RealizzerOne
Public Enum ObjType
    NullObject
    Model3D
    Fixture
    Motor
    Light = 6
End Enum
End Namespace
