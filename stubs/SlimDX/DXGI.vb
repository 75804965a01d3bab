' Stand-in for SlimDX.DXGI's Factory, Adapter and Output: a plain stand-in. The factory offers
' one adapter whose outputs are the screens Windows Forms sees (Screen.AllScreens), taken when
' the factory is first asked for its adapters (so a factory can be made without a display).
Namespace SlimDX.DXGI

    Public Class Factory
        Inherits ComObject

        Private adapters As List(Of Adapter)

        Public Function GetAdapterCount() As Integer
            Return GetAdapters().Count
        End Function

        Public Function GetAdapter(index As Integer) As Adapter
            Return GetAdapters()(index)
        End Function

        Private Function GetAdapters() As List(Of Adapter)
            If adapters Is Nothing Then adapters = New List(Of Adapter) From {New Adapter(Screen.AllScreens)}
            Return adapters
        End Function
    End Class

    Public Class Adapter
        Inherits ComObject

        Private ReadOnly outputs As New List(Of Output)

        Friend Sub New(screens As IEnumerable(Of Screen))
            For Each s As Screen In screens
                outputs.Add(New Output(New OutputDescription(s.DeviceName, s.Bounds)))
            Next
        End Sub

        Public Function GetOutputCount() As Integer
            Return outputs.Count
        End Function

        Public Function GetOutput(index As Integer) As Output
            Return outputs(index)
        End Function
    End Class

    Public Class Output
        Inherits ComObject

        Private ReadOnly desc As OutputDescription

        Friend Sub New(description As OutputDescription)
            desc = description
        End Sub

        Public ReadOnly Property Description As OutputDescription
            Get
                Return desc
            End Get
        End Property
    End Class

    ''' <summary>The screen's device name and its bounds on the desktop.</summary>
    Public Structure OutputDescription
        Public ReadOnly Property Name As String
        Public ReadOnly Property DesktopBounds As Rectangle

        Friend Sub New(name As String, desktopBounds As Rectangle)
            Me.Name = name
            Me.DesktopBounds = desktopBounds
        End Sub
    End Structure

End Namespace
