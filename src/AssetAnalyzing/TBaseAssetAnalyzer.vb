Imports Rentelin.V3D
Imports Rentelin.V3D.Objects
Imports System.ComponentModel
Imports System.Threading
Imports System.Collections.Concurrent
Imports System.Reflection

Namespace AssetAnalyzing
    Public Class TAssetAnalyzer
#Region "Attributes"
        Private List As List(Of TBaseAssetAnalyzer)
        Private RunningThread As Boolean = False
        Private StopThread As Boolean = False
        Private ReadOnly _threadLock As New Object()
        Private _RunningTests As ConcurrentDictionary(Of Integer, TBaseAssetAnalyzerResult)
#End Region

#Region "Constructors"

        Public Sub New()
            MyBase.New()
            ' The analyzer list is built once per instance, so analyzer types loaded later are not
            ' picked up.
            Me.List = GetDerivedTypes()
        End Sub

#End Region

#Region "Destructors"

#End Region

#Region "Properties"

        Private _testInterval As Double = 5

        Public Property TestIntervall As Double
            Get
                Return _testInterval
            End Get
            Set(value As Double)
                _testInterval = value
            End Set
        End Property

#End Region

#Region "Methods"

        Public Sub Start()
            SyncLock _threadLock
                If RunningThread = False Then
                    Me.StopThread = False
                    RunningThread = True
                    _RunningTests = New ConcurrentDictionary(Of Integer, TBaseAssetAnalyzerResult)
                    Dim thr = New Thread(AddressOf RunAnalyzers) With {.IsBackground = True}
                    thr.Start()
                Else
                    Me.StopThread = False
                End If
            End SyncLock
        End Sub

        Public Sub [Stop]()
            SyncLock _threadLock
                If RunningThread = True Then
                    ' This only sets a flag. The thread ends after its current sleep and check finish.
                    Me.StopThread = True
                End If
            End SyncLock
        End Sub

        Private Function ContinueRunning() As Boolean
            SyncLock _threadLock
                If StopThread Then
                    RunningThread = False
                End If
                Return Not StopThread
            End SyncLock
        End Function


        Private Function GetDerivedTypes() As List(Of TBaseAssetAnalyzer)


            Dim res As New List(Of TBaseAssetAnalyzer)
            Dim parent = GetType(TBaseAssetAnalyzer)
            Dim assm = AppDomain.CurrentDomain.GetAssemblies
            For Each ass As Assembly In assm
                ' Only the assembly that holds TBaseAssetAnalyzer (this program) is searched. Each
                ' concrete subclass there needs a public parameterless constructor for
                ' Activator.CreateInstance.
                If ass Is parent.Assembly Then
                    For Each t In ass.GetTypes
                        If ((t.IsInterface = False) And (t.IsAbstract = False) AndAlso (parent.IsAssignableFrom(t))) Then
                            Dim o = CType(Activator.CreateInstance(t), TBaseAssetAnalyzer)
                            res.Add(o)
                        End If
                    Next
                End If
            Next
            Return res
        End Function
        Private Sub RunAnalyzers()
            RunningThread = True
            ' The first check runs at once, and later ones follow each sleep.
            CheckStructure()
            While (ContinueRunning())
                ' The interval is in seconds and is read again on every loop, so a change takes
                ' effect on the next sleep; for example, 2.5 gives 2500 ms.
                Thread.Sleep(CInt(Me._testInterval * 1000))
                CheckStructure()
            End While
        End Sub

        Private Sub CheckStructure()
            ' Results are rebuilt on every pass, so messages only reflect the latest pass, and a
            ' reader may see a pass that is only partly built.
            _RunningTests.Clear()
            If Session Is Nothing Then
                Return
            End If
            Dim project = Session.Project
            If project Is Nothing Then
                Return
            End If
            Dim res As TBaseAssetAnalyzerResult

            For Each o In project.AllObjects
                If TypeOf o Is TFixture Then
                    Dim Fixture = CType(o, TFixture)
                    For Each A As TBaseAssetAnalyzer In List
                        res = Nothing

                        'Check Fixture for something
                        res = A.Check_Other(Fixture)
                        If (res IsNot Nothing) Then
                            AddResult(res)
                        End If


                        For Each m In Fixture.Modes
                            For Each s In m.DataSources
                                ' Each analyzer returns at most one result per call, so it reports
                                ' only the first problem it finds there.
                                res = A.Check_Source(Fixture, m, s)
                                If (res IsNot Nothing) Then
                                    ' The analyzer's object name is replaced by the mode path. For
                                    ' example, mode Basic, slot 1, source Dimmer gives "Mode:
                                    ' Basic> [1]Dimmer".
                                    res._ObjectName = "Mode: " & m.Name & "> " & "[" & CStr(s.Slot1) & "]" & s.Name
                                    AddResult(res)
                                End If
                                For Each feature In s.Features
                                    res = A.Check_Feature(Fixture, m, feature)
                                    If (res IsNot Nothing) Then
                                        res._ObjectName = "Mode: " & m.Name & "> " & "[" & CStr(s.Slot1) & "]" & s.Name & ">" & feature.Text
                                        AddResult(res)
                                    End If
                                Next
                            Next
                        Next
                    Next
                End If
            Next

            ' This is set even when no result was added, so a list that was emptied is still
            ' noticed.
            _IsChanged = True
        End Sub

        Private Sub AddResult(TBaseAssetAnalyzerResult As TBaseAssetAnalyzerResult)
            ' Duplicates are detected by hash alone. Results whose strings have the same hash
            ' code collide, and the second one is dropped.
            Dim hash = TBaseAssetAnalyzerResult.GetHash()
            If _RunningTests.ContainsKey(hash) = False Then
                _RunningTests.TryAdd(hash, TBaseAssetAnalyzerResult)
                _IsChanged = True
            End If
        End Sub

        Private _IsChanged As Boolean = False
        Public ReadOnly Property IsChanged As Boolean
            Get
                Return _IsChanged
            End Get
        End Property

        ''' <summary>
        ''' Reading the messages resets IsChanged. This returns an empty list if Start was never
        ''' called.
        ''' </summary>
        Public Function GetMessages() As List(Of TBaseAssetAnalyzerResult)
            _IsChanged = False
            If _RunningTests Is Nothing Then
                Return New List(Of TBaseAssetAnalyzerResult)
            Else
                Return _RunningTests.Values.ToList
            End If
        End Function
        ''' <summary>
        ''' The handle is the value from GetHash.
        ''' </summary>
        Public Function GetMessageByHandle(handle As Integer) As TBaseAssetAnalyzerResult

            Dim tests = _RunningTests
            If tests IsNot Nothing Then
                Dim found As TBaseAssetAnalyzerResult = Nothing
                If tests.TryGetValue(handle, found) Then
                    Return found
                End If
            End If
            Return Nothing

        End Function

#End Region


    End Class

    Public MustInherit Class TBaseAssetAnalyzer
#Region "Attributes"

#End Region

#Region "Constructors"

        Protected Sub New()
            MyBase.New()
        End Sub

#End Region

#Region "Destructors"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

        ''' <summary>
        ''' Returning Nothing means no finding; the base versions report nothing.
        ''' </summary>
        Public Overridable Function Check_Feature(Fixture As TFixture, Mode As TFeatureMode, Feature As TBaseFeature) As TBaseAssetAnalyzerResult
            Return Nothing
        End Function

        Public Overridable Function Check_Source(Fixture As TFixture, Mode As TFeatureMode, Source As TSource_DMX) As TBaseAssetAnalyzerResult
            Return Nothing
        End Function
        Public Overridable Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            Return Nothing
        End Function

#End Region

    End Class

    Public MustInherit Class TBaseAssetAnalyzerResult
#Region "Attributes"

#End Region

#Region "Constructors"

        Protected Sub New()
            MyBase.New()
        End Sub

#End Region

#Region "Destructors"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

        Public Function GetHash() As Integer
            Dim s = ToString()
            Return s.GetHashCode()
        End Function

        Public Overrides Function ToString() As String
            ' The message type is not part of this string, so an Info and an Error with the same
            ' name and text get the same hash.
            Return "" & " | " & _ObjectName & " | " & _Text
        End Function

#End Region

        Protected Friend _Source As Object
        Protected Friend _ObjectName As String
        Protected Friend _Text As String
        Public MessageTypeName As String
        Public Image As Image
    End Class

    Public Class TAnalyzer_Information
        Inherits TBaseAssetAnalyzerResult

#Region "Attributes"
#End Region

#Region "Constructors"

        Public Sub New(Source As Object, ObjectName As String, Text As String)
            MyBase.New()
            _Source = Source
            _ObjectName = ObjectName
            _Text = Text
            Me.MessageTypeName = "Info"
            Me.Image = My.Resources.Analyze_Info
        End Sub

#End Region

#Region "Destructors"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

#End Region

    End Class

    Public Class TAnalyzer_Warning
        Inherits TBaseAssetAnalyzerResult

#Region "Attributes"

#End Region

#Region "Constructors"

        Public Sub New(Source As Object, ObjectName As String, Text As String)
            MyBase.New()
            _Source = Source
            _ObjectName = ObjectName
            _Text = Text
            Me.MessageTypeName = "Warning"
            Me.Image = My.Resources.Analyze_Warning
        End Sub

#End Region

#Region "Destructors"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

#End Region

    End Class

    Public Class TAnalyzer_Error
        Inherits TBaseAssetAnalyzerResult

#Region "Attributes"

#End Region

#Region "Constructors"

        Public Sub New(Source As Object, ObjectName As String, Text As String)
            MyBase.New()
            _Source = Source
            _ObjectName = ObjectName
            _Text = Text
            Me.MessageTypeName = "Error"
            Me.Image = My.Resources.Analyze_Error
        End Sub

#End Region

#Region "Destructors"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

#End Region

    End Class
End Namespace
