' Pairs one null control object with the list of features attached to it.
Imports System.Collections.Generic
Imports V3D.Objects

Public Class HLP_ObjectFeature

    Public ControlObject As TNullObject
    Public Features As New List(Of V3D.TBaseFeature)
End Class
