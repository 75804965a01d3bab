' Holds the top-level members of a glTF JSON document; the lowercase property names match the JSON
' keys so a deserializer can fill them by name.
Imports System.Collections.Generic

Namespace CaptureglTFImport
    Public Class Root
        Public Property accessors As List(Of Accessor)
        Public Property asset As Asset
        Public Property bufferViews As List(Of BufferView)
        Public Property buffers As List(Of Buffer)
        Public Property meshes As List(Of Mesh)
        Public Property materials As List(Of Material)
        Public Property nodes As List(Of Node)
        ''' <summary>
        ''' Index into scenes of the default scene, as glTF defines it.
        ''' </summary>
        Public Property scene As Integer
        Public Property scenes As List(Of Scene)
        Public Property extensionsUsed As List(Of String)
    End Class
End Namespace
