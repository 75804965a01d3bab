' Working replacement for the engine's undo manager (Rentelin.Shared.UndoRedo.UndoManager): records
' property changes and list additions and removals as named actions, and undoes and redoes them.
Imports System.Reflection

Namespace Rentelin.Shared.UndoRedo

    Public Class UndoManager

        ' One recorded step: how to take it back and how to do it again.
        Private Class TStep
            Public Undo As Action
            Public Redo As Action
        End Class

        Private Class TAction
            Public Text As String
            Public Steps As New List(Of TStep)
        End Class

        Private Shared ReadOnly mUndo As New List(Of TAction)
        Private Shared ReadOnly mRedo As New List(Of TAction)
        Private Shared mOpen As TAction
        Private Shared mDepth As Integer

        ' Raised after Undo or Redo with the number of actions left on the stack just used.
        Public Shared Event AfterDoUndoRedo(UndoRedoStack As Integer)

        Public Shared Sub BeginAction(text As String)
            If mDepth = 0 Then mOpen = New TAction With {.Text = text}
            mDepth += 1
        End Sub

        Public Shared Sub EndAction()
            If mDepth = 0 Then Return
            mDepth -= 1
            If mDepth = 0 Then
                If mOpen.Steps.Count > 0 Then
                    mUndo.Add(mOpen)
                    mRedo.Clear()
                End If
                mOpen = Nothing
            End If
        End Sub

        Private Shared Sub Record(undoStep As Action, redoStep As Action)
            Dim s As New TStep With {.Undo = undoStep, .Redo = redoStep}
            If mOpen Is Nothing Then
                Dim a As New TAction With {.Text = ""}
                a.Steps.Add(s)
                mUndo.Add(a)
                mRedo.Clear()
            Else
                mOpen.Steps.Add(s)
            End If
        End Sub

        ' Call before a property of obj changes: undo sets the value it has now back.
        Public Shared Sub BeforePropertyChange(obj As Object, propertyName As String)
            If obj Is Nothing Then Return
            Dim p As PropertyInfo = obj.GetType.GetProperty(propertyName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim f As FieldInfo = Nothing
            If p Is Nothing Then f = obj.GetType.GetField(propertyName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            If p Is Nothing AndAlso f Is Nothing Then Return
            Dim getValue As Func(Of Object) = Function() If(p IsNot Nothing, p.GetValue(obj, Nothing), f.GetValue(obj))
            Dim setValue As Action(Of Object) = Sub(v)
                                                    If p IsNot Nothing Then
                                                        If p.CanWrite Then p.SetValue(obj, v, Nothing)
                                                    Else
                                                        f.SetValue(obj, v)
                                                    End If
                                                End Sub
            Dim oldValue As Object = getValue()
            Dim newValue As Object = Nothing
            Record(Sub()
                       newValue = getValue()
                       setValue(oldValue)
                   End Sub,
                   Sub() setValue(newValue))
        End Sub

        Public Shared Sub BeforePropertyChange(text As String, obj As Object, propertyName As String)
            BeginAction(text)
            BeforePropertyChange(obj, propertyName)
            EndAction()
        End Sub

        Public Shared Sub BeforePropertyChangeList(objects As IEnumerable, propertyName As String)
            If objects Is Nothing Then Return
            For Each o In objects
                BeforePropertyChange(o, propertyName)
            Next
        End Sub

        Public Shared Sub BeforePropertyChangeList(text As String, objects As IEnumerable, propertyNames As IEnumerable(Of String))
            BeginAction(text)
            If objects IsNot Nothing Then
                For Each o In objects
                    For Each name In propertyNames
                        BeforePropertyChange(o, name)
                    Next
                Next
            End If
            EndAction()
        End Sub

        ' List operations on an IList, or late bound on another collection.
        Private Shared Function ListContains(list As Object, obj As Object) As Boolean
            If TypeOf list Is IList Then Return CType(list, IList).Contains(obj)
            Return CBool(list.Contains(obj))
        End Function

        Private Shared Sub ListRemove(list As Object, obj As Object)
            If TypeOf list Is IList Then CType(list, IList).Remove(obj) Else list.Remove(obj)
        End Sub

        Private Shared Sub ListAdd(list As Object, obj As Object, index As Integer)
            If ListContains(list, obj) Then Return
            If TypeOf list Is IList Then
                Dim l = CType(list, IList)
                If index >= 0 AndAlso index <= l.Count Then l.Insert(index, obj) Else l.Add(obj)
            Else
                list.Add(obj)
            End If
        End Sub

        ' Call once obj has been added to list: undo takes it out again.
        Public Shared Sub AddObject(list As Object, obj As Object)
            Record(Sub() ListRemove(list, obj), Sub() ListAdd(list, obj, -1))
        End Sub

        Public Shared Sub AddObjectList(list As Object, objects As IEnumerable)
            For Each o In objects
                AddObject(list, o)
            Next
        End Sub

        ' Call when obj is taken out of list (before or after): undo puts it back, at its old place
        ' when it was still in the list.
        Public Shared Sub DeleteObject(list As Object, obj As Object)
            Dim index As Integer = If(TypeOf list Is IList, CType(list, IList).IndexOf(obj), -1)
            Record(Sub() ListAdd(list, obj, index), Sub() ListRemove(list, obj))
        End Sub

        Public Shared Sub DeleteObjectList(list As Object, objects As IEnumerable)
            For Each o In objects
                DeleteObject(list, o)
            Next
        End Sub

        Public Shared Sub SingleActionAddObject(text As String, list As Object, obj As Object)
            BeginAction(text)
            AddObject(list, obj)
            EndAction()
        End Sub

        Public Shared Sub SingleActionAddObjectList(text As String, list As Object, objects As IEnumerable)
            BeginAction(text)
            AddObjectList(list, objects)
            EndAction()
        End Sub

        Public Shared Sub SingleActionDeleteObject(text As String, list As Object, obj As Object)
            BeginAction(text)
            DeleteObject(list, obj)
            EndAction()
        End Sub

        Public Shared Sub SingleActionDeleteObjectList(text As String, list As Object, objects As IEnumerable)
            BeginAction(text)
            DeleteObjectList(list, objects)
            EndAction()
        End Sub

        Public Shared ReadOnly Property UndoButtonEnabled As Boolean
            Get
                Return mUndo.Count > 0
            End Get
        End Property

        Public Shared ReadOnly Property RedoButtonEnabled As Boolean
            Get
                Return mRedo.Count > 0
            End Get
        End Property

        Public Shared ReadOnly Property NextUndoActionText As String
            Get
                Return If(mUndo.Count > 0, mUndo(mUndo.Count - 1).Text, "")
            End Get
        End Property

        Public Shared ReadOnly Property NextRedoActionText As String
            Get
                Return If(mRedo.Count > 0, mRedo(mRedo.Count - 1).Text, "")
            End Get
        End Property

        ' Takes back the last action, its steps in reverse order.
        Public Shared Sub Undo()
            If mUndo.Count = 0 Then Return
            Dim a = mUndo(mUndo.Count - 1)
            mUndo.RemoveAt(mUndo.Count - 1)
            For i = a.Steps.Count - 1 To 0 Step -1
                a.Steps(i).Undo()
            Next
            mRedo.Add(a)
            RaiseEvent AfterDoUndoRedo(mUndo.Count)
        End Sub

        Public Shared Sub Redo()
            If mRedo.Count = 0 Then Return
            Dim a = mRedo(mRedo.Count - 1)
            mRedo.RemoveAt(mRedo.Count - 1)
            For Each s In a.Steps
                s.Redo()
            Next
            mUndo.Add(a)
            RaiseEvent AfterDoUndoRedo(mRedo.Count)
        End Sub

        ' Forgets every recorded action.
        Public Shared Sub Reset()
            mUndo.Clear()
            mRedo.Clear()
            mOpen = Nothing
            mDepth = 0
        End Sub

        Public Shared Sub Dispose()
            Reset()
        End Sub

    End Class

End Namespace
