' Enum with two modes, where None is 0 and Mono_360 is 1.
Imports System.Xml.Serialization

Public Enum PanoramaMode
    None
    Mono_360
End Enum
