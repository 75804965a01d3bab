' Stand-in for SlimDX's ComObject and ObjectTable: a plain stand-in. Nothing wraps a COM object;
' each ComObject enters the table when it is made and leaves it when disposed, so the table lists
' the stand-in objects alive.
Imports System.Collections.ObjectModel

Namespace SlimDX

    Public MustInherit Class ComObject
        Protected Sub New()
            ObjectTable.Add(Me)
        End Sub

        Public Sub Dispose()
            ObjectTable.Remove(Me)
        End Sub
    End Class

    Public NotInheritable Class ObjectTable
        Private Shared ReadOnly table As New List(Of ComObject)

        Private Sub New()
        End Sub

        ''' <summary>A snapshot of the objects in the table.</summary>
        Public Shared ReadOnly Property Objects As ReadOnlyCollection(Of ComObject)
            Get
                SyncLock table
                    Return New ReadOnlyCollection(Of ComObject)(table.ToList())
                End SyncLock
            End Get
        End Property

        Friend Shared Sub Add(item As ComObject)
            SyncLock table
                table.Add(item)
            End SyncLock
        End Sub

        Friend Shared Sub Remove(item As ComObject)
            SyncLock table
                table.Remove(item)
            End SyncLock
        End Sub
    End Class

End Namespace
