' Plain stand-in for the engine's fixture model: a fixture's modes, their DMX sources (one
' channel or channel pair of a fixture), the features that split a source's value range, the
' function settings of a source, parameters, sub fixtures, profiles and virtual masters, and the
' FixtureTools helpers. It holds what callers set and hands it back; the value conversions of a
' feature compute for real.
Imports System.Drawing
Imports V3D.Objects

Namespace V3D

    ''' <summary>One DMX channel (8 bit) or channel pair (16 bit) of a fixture mode.</summary>
    Partial Public Class TSource_DMX
        Public Enum SlotTypes
            C08bit
            C16bit
        End Enum

        Private _features As New List(Of TBaseFeature)
        Private _masters As New List(Of TVirtualMaster)
        Private _function As TFixtureFunction
        Private _raw As TFeature_RAW

        Public Sub New()
            _function = New TFixtureFunction(Me)
        End Sub

        Public Property Name As String = ""
        Public Property ShortName As String = ""
        Public Property Parameter As Globals.PARAMETER_TYPES
        Public Property Slot1 As Integer = 1
        Public Property Slot2 As Integer
        Public Property SlotType As SlotTypes = SlotTypes.C08bit
        Public Property SubFixtureID As Integer = 1
        Public Property IdentifyGUID As Guid = Guid.NewGuid
        Public Property IdentifyTypeGUID As String = ""
        Public Property IsVirtualSource As Boolean
        Public Property CurrentFeature As TBaseFeature
        Public Property TEMP_DP1_UID As Integer
        Public Property MyFixture As TFixture
        Public Property SubFixture As TSubFixture

        Public ReadOnly Property [Function] As TFixtureFunction
            Get
                Return _function
            End Get
        End Property

        ''' <summary>Gives the source the function settings of a new channel.</summary>
        Friend Sub ResetFunction()
            _function = New TFixtureFunction(Me)
        End Sub

        Public ReadOnly Property Features As List(Of TBaseFeature)
            Get
                Return _features
            End Get
        End Property

        Public ReadOnly Property VisibleFeatures As List(Of TBaseFeature)
            Get
                Return _features.FindAll(Function(f) Not f.Hidden)
            End Get
        End Property

        ''' <summary>VisibleFeatures is read from the features' Hidden flags each time, so there is no list to rebuild.</summary>
        Public Sub UpdateVisibleFeatureList()
        End Sub

        Public ReadOnly Property VirtualMasters As List(Of TVirtualMaster)
            Get
                Return _masters
            End Get
        End Property

        ''' <summary>The absolute DMX address (1 based, 512 per line; lines count from 0) of the first slot, from the fixture's patch.</summary>
        Public ReadOnly Property GetSlotAddress As Integer
            Get
                Return FixtureStart() + Slot1 - 1
            End Get
        End Property

        Public ReadOnly Property GetMaxSlot As Integer
            Get
                Return If(SlotType = SlotTypes.C16bit, Math.Max(Slot1, Slot2), Slot1)
            End Get
        End Property

        ''' <summary>The source on a copy of its fixture: its own features, function settings and
        ''' virtual masters, no sub fixture yet.</summary>
        Friend Function CopyFor(fixture As TFixture) As TSource_DMX
            Dim c As TSource_DMX = DirectCast(MemberwiseClone(), TSource_DMX)
            c.MyFixture = fixture
            c.SubFixture = Nothing
            c.IdentifyGUID = Guid.NewGuid
            c._raw = Nothing
            c._features = _features.ConvertAll(Function(f) f.CopyFor(c))
            c._masters = New List(Of TVirtualMaster)(_masters)
            c._function = _function.CopyFor(c)
            Return c
        End Function

        Private Function FixtureStart() As Integer
            If MyFixture Is Nothing Then Return 1
            Return Math.Max(0, MyFixture.DMXLine) * 512 + Math.Max(1, MyFixture.DMXStartAddr)
        End Function

        ''' <summary>The value this source sends now (0..1), read back from the DMX buffer.</summary>
        Public ReadOnly Property Value_Output_PreSimulation As Single
            Get
                Return DMX_Buffer.GetValueOutput_BySource3D(Me)
            End Get
        End Property

        ''' <summary>The feature with the key; every source also has a RAW feature of its own under the RAW key.</summary>
        Public Function FindUniqueFeature(identifyKey As Object) As TBaseFeature
            Dim found As TBaseFeature = _features.Find(Function(f) f.IdentifyKey = CStr(identifyKey))
            If found Is Nothing AndAlso CStr(identifyKey) = TFeature_RAW.RAW_KEY Then
                If _raw Is Nothing Then _raw = New TFeature_RAW(Me)
                found = _raw
            End If
            Return found
        End Function

        Public Function ContainsFeatureType(t As Type) As Boolean
            Return _features.Exists(Function(f) t.IsInstanceOfType(f))
        End Function

        ''' <summary>The feature whose DMX range holds the raw value (0..1).</summary>
        Public Function GetFeatureByValue(value As Single) As TBaseFeature
            For Each f As TBaseFeature In _features
                If value >= f.Minimum_Value AndAlso value <= f.Maximum_Value Then Return f
            Next
            Return Nothing
        End Function

        ''' <summary>The feature with the widest DMX range.</summary>
        Public Function GetDominantFeature() As TBaseFeature
            Dim best As TBaseFeature = Nothing
            For Each f As TBaseFeature In _features
                If best Is Nothing OrElse f.Maximum_Value - f.Minimum_Value > best.Maximum_Value - best.Minimum_Value Then best = f
            Next
            Return best
        End Function

        Public Function FeatureValueToChannelValue(feature As TBaseFeature, value As Single) As Single
            If feature Is Nothing Then Return value
            Return feature.Conv_FeatureValue_To_RAW(value)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>A part of a source's value range with its own meaning, e.g. a wheel slot or a dimmer curve.</summary>
    Partial Public Class TBaseFeature
        Private _conditions As New List(Of TCondition)
        ' A list that tells the list boxes bound to it of each change: the feature settings clear it in place.
        Private _linked As New System.ComponentModel.BindingList(Of Object)
        Private _linkedGuids As New List(Of Guid)

        Public Property Source As TSource_DMX
        Public Property Text As String = ""
        Public Property Description As String = ""
        Public Property FeatureGroup As Globals.FEATURE_CATEGORYS = Globals.FEATURE_CATEGORYS.Other
        Public Property IdentifyKey As String = ""
        ''' <summary>DMX range of the feature, as raw values 0..1.</summary>
        Public Property Minimum_Value As Single = 0
        Public Property Maximum_Value As Single = 1
        Public Property Default_Value As Single
        Public Property Logical_Min As Single = 0
        Public Property Logical_Max As Single = 100
        Public Property Logical_Unit As String = "%"
        Public Property Hidden As Boolean
        Public Property TempValue As Single

        Public ReadOnly Property Conditions As List(Of TCondition)
            Get
                Return _conditions
            End Get
        End Property

        ''' <summary>True when the feature may be used now: it has no conditions, or they hold. The stand-in
        ''' keeps no channel values for a condition to test, so its conditions hold.</summary>
        Public ReadOnly Property CheckConditions As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property LinkedObjects As System.ComponentModel.BindingList(Of Object)
            Get
                Return _linked
            End Get
        End Property

        Public ReadOnly Property LinkedObjectGUIDs As List(Of Guid)
            Get
                Return _linkedGuids
            End Get
        End Property

        ''' <summary>The feature on a copy of its source, with its own lists.</summary>
        Friend Function CopyFor(source As TSource_DMX) As TBaseFeature
            Dim c As TBaseFeature = DirectCast(MemberwiseClone(), TBaseFeature)
            c.Source = source
            c._conditions = _conditions.ConvertAll(Function(x) x.Clone())
            c._linked = New System.ComponentModel.BindingList(Of Object)(_linked.ToList())
            c._linkedGuids = New List(Of Guid)(_linkedGuids)
            Return c
        End Function

        ''' <summary>Raw channel value (0..1) to the feature's own value (0..1 within its range).</summary>
        Public Function Conv_RAW_To_FeatureValue(raw As Single) As Single
            Dim span As Single = Maximum_Value - Minimum_Value
            If span <= 0 Then Return 0
            Return Math.Max(0.0F, Math.Min(1.0F, (raw - Minimum_Value) / span))
        End Function

        Public Function Conv_FeatureValue_To_RAW(value As Single) As Single
            Return Minimum_Value + value * (Maximum_Value - Minimum_Value)
        End Function

        Public Function Conv_FeatureValue_To_LogicalValue(value As Single) As Single
            Return Logical_Min + value * (Logical_Max - Logical_Min)
        End Function

        ''' <summary>The feature and object classes of this library whose namespace starts with the given text.</summary>
        Public Shared Function GetAssemblys(namespaceStart As String) As List(Of Type)
            Dim res As New List(Of Type)
            For Each t As Type In GetType(TBaseFeature).Assembly.GetTypes()
                If (t.IsSubclassOf(GetType(TBaseFeature)) OrElse t.IsSubclassOf(GetType(Objects.TDepenceObject))) AndAlso t.Namespace IsNot Nothing AndAlso t.Namespace.StartsWith(namespaceStart) Then res.Add(t)
            Next
            Return res
        End Function

        ''' <summary>A plain tile with the feature class name.</summary>
        Public Shared Function GetFeatureImage(t As Type, value As Object, width As Integer, height As Integer) As Image
            Dim bmp As New Bitmap(Math.Max(1, width), Math.Max(1, height))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.DimGray)
                g.DrawString(t.Name.Replace("TFeature_", ""), SystemFonts.DefaultFont, Brushes.White, 1, 1)
            End Using
            Return bmp
        End Function

        ''' <summary>The source's current output as the feature's logical value with its unit.</summary>
        Public Function GetWorldValue() As TFeatureWorldValue
            Dim raw As Single = If(Source Is Nothing, 0, Source.Value_Output_PreSimulation)
            Dim v As Single = Conv_FeatureValue_To_LogicalValue(Conv_RAW_To_FeatureValue(raw))
            Return New TFeatureWorldValue With {.Value = v, .WorldValue = Math.Round(v, 1).ToString & Logical_Unit}
        End Function

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>A feature value in the feature's own unit.</summary>
    Public Class TFeatureWorldValue
        Public Property Value As Single
        Public Property WorldValue As String = ""
    End Class

    Partial Public Class TFeature_RAW
        Friend Const RAW_KEY As String = "RAW"

        Public Sub New(source As TSource_DMX)
            Me.Source = source
            Text = "RAW"
            IdentifyKey = RAW_KEY
            Logical_Min = 0
            Logical_Max = 255
            Logical_Unit = ""
        End Sub

        Public Sub SetValue(value As Single)
            TempValue = value
        End Sub
    End Class

    Partial Public Class TFeature_ColorMacro
        Public Function GetMyFeatureImage(width As Integer, height As Integer) As Image
            Return GetFeatureImage(Me.GetType, Nothing, width, height)
        End Function
    End Class

    ' The features of the feature library: each is made for a DMX source, as the library makes them.
    Namespace Features
        Partial Public Class TFeature_Amber
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "Amber"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_Blue
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "Blue"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_Cyan
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "Cyan"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_Green
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "Green"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_Magenta
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "Magenta"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_Red
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "Red"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_White
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "White"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_Yellow
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "Yellow"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Color
            End Sub
        End Class
        Partial Public Class TFeature_PumpPower
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "PumpPower"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Fountain
            End Sub
        End Class
        Partial Public Class TFeature_WheelSlotSelect
            Public Sub New()
                Me.New(Nothing)
            End Sub

            Public Sub New(source As TSource_DMX)
                Me.Source = source
                Text = "WheelSlotSelect"
                FeatureGroup = Globals.FEATURE_CATEGORYS.Wheels
            End Sub
        End Class
        Partial Public Class TFeature_WheelSlotSelect
            Public Function GetMyFeatureImage(width As Integer, height As Integer) As Image
                Return GetFeatureImage(Me.GetType, Nothing, width, height)
            End Function
        End Class
    End Namespace

    Partial Public Class TCondition
        Private _ranges As New List(Of TConditionRange)

        Public ReadOnly Property Ranges As List(Of TConditionRange)
            Get
                Return _ranges
            End Get
        End Property

        ''' <summary>A copy with ranges of its own.</summary>
        Public Function Clone() As TCondition
            Dim c As New TCondition
            c._ranges.AddRange(_ranges.Select(Function(r) New TConditionRange With {.Minimum = r.Minimum, .Maximum = r.Maximum}))
            Return c
        End Function
    End Class

    Partial Public Class TConditionRange
        Public Property Minimum As Single
        Public Property Maximum As Single
    End Class

    Partial Public Class TLedSub
        Public Property SpecifiedObjectGUID As Guid = Guid.NewGuid
    End Class

    ''' <summary>The patch settings of one source: home, blackout and highlight values, priority, profile.</summary>
    Partial Public Class TFixtureFunction
        Public Sub New()
        End Sub

        Public Sub New(source As TSource_DMX)
            Me.Source = source
        End Sub

        Public Property Source As TSource_DMX
        Public Property DMXHomeValue As Integer
        Public Property DMXBlackOutValue As Integer
        Public Property DMXHighLightValue As Integer = 255
        Public Property BlackOutEnabled As Boolean
        Public Property HighLightEnabled As Boolean
        Public Property HideInProgrammer As Boolean
        Public Property Priority As ChannelPrioritys = ChannelPrioritys.LTP
        Public Property Snap As Boolean
        Public Property UserChangedBlackOutValue As Boolean
        Public Property UserChangedHightLightValue As Boolean
        Public Property Profile As TProfile
        Public Property ProfileGUID As Guid
        Public Property ChannelOffset As Single
        Public Property ChannelDelay As Single
        Public Property ArrangerValue As Single = 1

        ''' <summary>The same settings for a copy of the source.</summary>
        Friend Function CopyFor(source As TSource_DMX) As TFixtureFunction
            Dim c As TFixtureFunction = DirectCast(MemberwiseClone(), TFixtureFunction)
            c.Source = source
            Return c
        End Function

        ''' <summary>The home value as a raw value 0..1.</summary>
        Public ReadOnly Property HomeValue As Single
            Get
                Return DMXHomeValue / 255.0F
            End Get
        End Property
    End Class

    ''' <summary>A parameter (colour, position ...) with the sources of the fixtures that carry it.</summary>
    Partial Public Class TFixtureParameter
        Private _sources As New List(Of TSource_DMX)

        Public Property Parameter As Globals.PARAMETER_TYPES

        Public ReadOnly Property Source As List(Of TSource_DMX)
            Get
                Return _sources
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return [Enum].GetName(GetType(Globals.PARAMETER_TYPES), Parameter)
        End Function
    End Class

    ''' <summary>A source of a mode together with its feature, as GetFeatureList of a mode hands it out.</summary>
    Partial Public Class TFeatureFunction
        Public Property Source As TSource_DMX
        Public Property Feature As TBaseFeature
    End Class

    ''' <summary>A DMX mode of a fixture: its list of sources.</summary>
    Partial Public Class TFeatureMode
        Private _sources As New List(Of TSource_DMX)

        Public Sub New()
        End Sub

        Public Sub New(fixture As TFixture)
            Me.Fixture = fixture
        End Sub

        Public Property Fixture As TFixture
        Public Property Name As String = "Mode"
        Public Property GUID As String = System.Guid.NewGuid.ToString

        Public ReadOnly Property DataSources As List(Of TSource_DMX)
            Get
                Return _sources
            End Get
        End Property

        ''' <summary>The highest slot any source uses.</summary>
        Public ReadOnly Property GetChannelCount As Integer
            Get
                Dim n As Integer = 0
                For Each s As TSource_DMX In _sources
                    n = Math.Max(n, s.GetMaxSlot)
                Next
                Return n
            End Get
        End Property

        Public Function GetFeatureList(parameter As Globals.PARAMETER_TYPES, subFixID As Integer, visibleOnly As Boolean) As List(Of TFeatureFunction)
            Dim res As New List(Of TFeatureFunction)
            For Each s As TSource_DMX In _sources
                If s.Parameter <> parameter OrElse s.SubFixtureID <> subFixID Then Continue For
                For Each f As TBaseFeature In If(visibleOnly, s.VisibleFeatures, s.Features)
                    res.Add(New TFeatureFunction With {.Source = s, .Feature = f})
                Next
            Next
            Return res
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>One cell of a fixture (a head, a pixel) with its sources.</summary>
    Partial Public Class TSubFixture
        Public Property ParentFixture As TFixture
        Public Property SubFixID As Integer = 1
        Public Property SelectionIndex As Integer
        Public Property Panorama As Single
        Public Property TempSchematicPosition_X As Single
        Public Property TempSchematicPosition_Y As Single

        Public ReadOnly Property GetSubFixtureName As String
            Get
                Dim n As String = If(ParentFixture Is Nothing, "", CStr(CObj(ParentFixture).Name))
                Return If(SubFixID > 1, n & "." & SubFixID, n)
            End Get
        End Property

        ''' <summary>The sources of the parent's patched mode that belong to this sub fixture.</summary>
        Public ReadOnly Property GetSources As List(Of TSource_DMX)
            Get
                Dim res As New List(Of TSource_DMX)
                Dim mode As TFeatureMode = PatchedMode()
                If mode Is Nothing Then Return res
                For Each s As TSource_DMX In mode.DataSources
                    If s.SubFixtureID = SubFixID Then res.Add(s)
                Next
                Return res
            End Get
        End Property

        Private Function PatchedMode() As TFeatureMode
            If ParentFixture Is Nothing Then Return Nothing
            Dim fix As Object = ParentFixture
            Return TryCast(fix.PatchedMode, TFeatureMode)
        End Function

        Public Function GetFeatureList(parameter As Globals.PARAMETER_TYPES, visibleOnly As Boolean) As List(Of TBaseFeature)
            Dim res As New List(Of TBaseFeature)
            For Each s As TSource_DMX In GetSources
                If s.Parameter = parameter Then res.AddRange(If(visibleOnly, s.VisibleFeatures, s.Features))
            Next
            Return res
        End Function

        Public ReadOnly Property GetPanFunction As TFixtureFunction
            Get
                Return FindFunction("pan")
            End Get
        End Property

        Public ReadOnly Property GetTiltFunction As TFixtureFunction
            Get
                Return FindFunction("tilt")
            End Get
        End Property

        Private Function FindFunction(name As String) As TFixtureFunction
            For Each s As TSource_DMX In GetSources
                If s.Name.ToLowerInvariant.StartsWith(name) Then Return s.Function
            Next
            Return Nothing
        End Function
    End Class

    Partial Public Class TFixturePatch
        Private ReadOnly _project As Object

        Public Sub New(project As Object)
            _project = project
        End Sub

        ''' <summary>Copies the patch to the clipboard as XML; the stand-in has no patch list and copies nothing.</summary>
        Public Sub CopyToXml()
        End Sub
    End Class

    ''' <summary>A curve that maps a source's value before or after the simulation.</summary>
    Partial Public Class TProfile
        Public Property Name As String = "Profile"
        Public Property IsSpline As Boolean
        Public Property ProfileMixposition As Integer
        Public Property Points As New List(Of PointF) From {New PointF(0, 0), New PointF(1, 1)}

        ''' <summary>The curve value at x (0..1), linear between the points.</summary>
        Public Function Compute(x As Single) As Single
            If Points.Count = 0 Then Return x
            If x <= Points(0).X Then Return Points(0).Y
            For i As Integer = 1 To Points.Count - 1
                If x <= Points(i).X Then
                    Dim a As PointF = Points(i - 1), b As PointF = Points(i)
                    If b.X = a.X Then Return b.Y
                    Return a.Y + (x - a.X) / (b.X - a.X) * (b.Y - a.Y)
                End If
            Next
            Return Points(Points.Count - 1).Y
        End Function

        Public Sub ToXML(node As Xml.XmlNode)
            Dim doc As Xml.XmlDocument = If(TypeOf node Is Xml.XmlDocument, CType(node, Xml.XmlDocument), node.OwnerDocument)
            Dim e As Xml.XmlElement = doc.CreateElement("Profile")
            e.SetAttribute("Name", Name)
            e.SetAttribute("IsSpline", IsSpline.ToString)
            e.SetAttribute("Mixposition", ProfileMixposition.ToString)
            For Each p As PointF In Points
                Dim pe As Xml.XmlElement = doc.CreateElement("Point")
                pe.SetAttribute("X", p.X.ToString(Globalization.CultureInfo.InvariantCulture))
                pe.SetAttribute("Y", p.Y.ToString(Globalization.CultureInfo.InvariantCulture))
                e.AppendChild(pe)
            Next
            node.AppendChild(e)
        End Sub

        Public Sub FromXML(node As Xml.XmlNode)
            Dim e As Xml.XmlNode = If(node.Name = "Profile", node, node.SelectSingleNode("Profile"))
            If e Is Nothing OrElse e.Attributes Is Nothing Then Return
            If e.Attributes("Name") IsNot Nothing Then Name = e.Attributes("Name").Value
            If e.Attributes("IsSpline") IsNot Nothing Then IsSpline = CBool(e.Attributes("IsSpline").Value)
            If e.Attributes("Mixposition") IsNot Nothing Then ProfileMixposition = CInt(e.Attributes("Mixposition").Value)
            Dim pts As New List(Of PointF)
            For Each pn As Xml.XmlNode In e.SelectNodes("Point")
                pts.Add(New PointF(Single.Parse(pn.Attributes("X").Value, Globalization.CultureInfo.InvariantCulture), Single.Parse(pn.Attributes("Y").Value, Globalization.CultureInfo.InvariantCulture)))
            Next
            If pts.Count > 0 Then Points = pts
        End Sub
    End Class

    ''' <summary>Shows a profile's curve.</summary>
    Partial Public Class ProfileEditWindow
        Private _profile As TProfile

        Public Event OnProfileChanged(sender As Object, e As EventArgs)

        Public Sub SetProfile(profile As TProfile)
            _profile = profile
            Invalidate()
        End Sub

        Public Sub Compute()
            Invalidate()
            RaiseEvent OnProfileChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnPaint(e As Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(Color.FromArgb(30, 30, 30))
            If _profile Is Nothing OrElse Width < 2 OrElse Height < 2 Then Return
            Dim pts As New List(Of PointF)
            For x As Integer = 0 To Width - 1
                Dim y As Single = _profile.Compute(CSng(x / (Width - 1)))
                pts.Add(New PointF(x, (Height - 1) * (1 - y)))
            Next
            e.Graphics.DrawLines(Pens.Orange, pts.ToArray)
        End Sub
    End Class

    ''' <summary>A master that scales or limits the value of the sources it is attached to.</summary>
    Partial Public Class TVirtualMaster
        Public Enum VIRTUALMASTERTYPES
            PROPORTIONAL
            MAXIMIZER
            MINIMIZER
            STATIC_VALUE
        End Enum

        Public Property Name As String = "Virtual Master"
        Public Property MasterType As VIRTUALMASTERTYPES = VIRTUALMASTERTYPES.PROPORTIONAL
        Public Property StaticValue As Single
        Public Property MasterMixposition As Integer

        Public ReadOnly Property InfoText As String
            Get
                Return [Enum].GetName(GetType(VIRTUALMASTERTYPES), MasterType)
            End Get
        End Property
    End Class

    ''' <summary>A row of the fixture manager table.</summary>
    Partial Public Class TFixtureManagerTableItem
        Private ReadOnly _fixture As TFixture

        Public Sub New(fixture As TFixture)
            _fixture = fixture
        End Sub

        Public Function GetFixture() As TFixture
            Return _fixture
        End Function

        Private _laserSource As Object

        ''' <summary>The laser source of the fixture's lasers (the first one's); a fixture without lasers keeps the row's own value.</summary>
        Public Property LaserSource As Object
            Get
                Dim lasers As List(Of TLaser) = FixtureLasers()
                Return If(lasers.Count > 0, lasers(0).LaserSource, _laserSource)
            End Get
            Set(value As Object)
                _laserSource = value
                For Each laser As TLaser In FixtureLasers()
                    laser.LaserSource = value
                Next
            End Set
        End Property

        Private Function FixtureLasers() As List(Of TLaser)
            Dim all As New List(Of TNullObject)
            _fixture.GetAllChildsRecursive(all, False)
            Return all.OfType(Of TLaser)().ToList()
        End Function

        ' The columns of the fixture manager and the fixture report: the fixture's own values.
        ' Universes count from 1 here; positions are in the engine's units (metres).
        Public Property FixtureID As Integer
            Get
                Return _fixture.FixtureID
            End Get
            Set(value As Integer)
                _fixture.FixtureID = value
            End Set
        End Property
        Public Property DMXLine As Integer
            Get
                Return _fixture.DMXLine + 1
            End Get
            Set(value As Integer)
                _fixture.DMXLine = Math.Max(0, value - 1)
            End Set
        End Property
        Public Property DMXAddress As Integer
            Get
                Return _fixture.DMXStartAddr
            End Get
            Set(value As Integer)
                _fixture.DMXStartAddr = value
            End Set
        End Property
        Public Property UserPosition As String
            Get
                Return _fixture.UserPosition
            End Get
            Set(value As String)
                _fixture.UserPosition = value
            End Set
        End Property
        Public ReadOnly Property FixtureName As String
            Get
                Return _fixture.Name
            End Get
        End Property
        Public ReadOnly Property ShortName As String
            Get
                Return _fixture.NameShort
            End Get
        End Property
        Public ReadOnly Property Manufacturer As String
            Get
                Return _fixture.Manufacturer
            End Get
        End Property
        Public ReadOnly Property Description As String
            Get
                Return _fixture.Description
            End Get
        End Property
        Public ReadOnly Property UsedInProject As Boolean = True
        Public Property Grid_Circuit As String = ""
        Public Property SerialNumber As String = ""
        Public ReadOnly Property Weight As Single
            Get
                Return _fixture.Weight
            End Get
        End Property
        Public ReadOnly Property ChannelCount As Integer
            Get
                Return _fixture.GetChannelRange
            End Get
        End Property
        Public ReadOnly Property xPos As Single
            Get
                Return _fixture.Position_X
            End Get
        End Property
        Public ReadOnly Property yPos As Single
            Get
                Return _fixture.Position_Y
            End Get
        End Property
        Public ReadOnly Property zPos As Single
            Get
                Return _fixture.Position_Z
            End Get
        End Property
        Public ReadOnly Property xPosMeter As Single
            Get
                Return xPos
            End Get
        End Property
        Public ReadOnly Property yPosMeter As Single
            Get
                Return yPos
            End Get
        End Property
        Public ReadOnly Property zPosMeter As Single
            Get
                Return zPos
            End Get
        End Property
        Public ReadOnly Property xRot As Single
            Get
                Return _fixture.Rotation_X
            End Get
        End Property
        Public ReadOnly Property yRot As Single
            Get
                Return _fixture.Rotation_Y
            End Get
        End Property
        Public ReadOnly Property zRot As Single
            Get
                Return _fixture.Rotation_Z
            End Get
        End Property
    End Class

    Partial Public Class TFixtureGroupItem
        Public Property Fixture As TFixture
        Public Property FixtureGUID As Guid
        Public Property SelectionIndex As Integer

        ' The group edit dialog's columns, from the item's fixture.
        Public ReadOnly Property FixtureID As Integer
            Get
                Return If(Fixture Is Nothing, 0, Fixture.FixtureID)
            End Get
        End Property

        Public ReadOnly Property FixtureName As String
            Get
                Return If(Fixture Is Nothing, "", Fixture.Name)
            End Get
        End Property

        Public ReadOnly Property PositionOnStage As String
            Get
                Return If(Fixture Is Nothing, "", Fixture.UserPosition)
            End Get
        End Property
    End Class

    ''' <summary>Lists of fixtures, parameters and sources gathered over the patched modes of fixtures.</summary>
    Public Module FixtureTools
        Private Function ModeOf(fix As Object) As TFeatureMode
            If fix Is Nothing Then Return Nothing
            Return TryCast(fix.PatchedMode, TFeatureMode)
        End Function

        Private Function SourcesOf(fix As Object) As List(Of TSource_DMX)
            Dim m As TFeatureMode = ModeOf(fix)
            If m Is Nothing Then Return New List(Of TSource_DMX)
            Return m.DataSources
        End Function

        ''' <summary>One TFixtureParameter per parameter type, holding every source of that type of all the fixtures.</summary>
        Public Function GetParameter(fixtures As IEnumerable(Of TFixture)) As List(Of TFixtureParameter)
            Dim res As New List(Of TFixtureParameter)
            If fixtures Is Nothing Then Return res
            For Each fix As TFixture In fixtures
                For Each s As TSource_DMX In SourcesOf(fix)
                    Dim p As TFixtureParameter = res.Find(Function(x) x.Parameter = s.Parameter)
                    If p Is Nothing Then
                        p = New TFixtureParameter With {.Parameter = s.Parameter}
                        res.Add(p)
                    End If
                    p.Source.Add(s)
                Next
            Next
            Return res
        End Function

        ''' <summary>Like GetParameter, with one source per source type in each parameter.</summary>
        Public Function GetParameterUniqueList(fixtures As IEnumerable(Of TFixture)) As List(Of TFixtureParameter)
            Dim res As List(Of TFixtureParameter) = GetParameter(fixtures)
            For Each p As TFixtureParameter In res
                Dim unique As List(Of TSource_DMX) = GetSourceTypesFromParameter(p)
                p.Source.Clear()
                p.Source.AddRange(unique)
            Next
            Return res
        End Function

        ''' <summary>The first source of each source type (IdentifyTypeGUID, else name) in the parameter.</summary>
        Public Function GetSourceTypesFromParameter(parameter As TFixtureParameter) As List(Of TSource_DMX)
            Dim res As New List(Of TSource_DMX)
            Dim keys As New HashSet(Of String)
            For Each s As TSource_DMX In parameter.Source
                If keys.Add(TypeKey(s)) Then res.Add(s)
            Next
            Return res
        End Function

        Private Function TypeKey(s As TSource_DMX) As String
            Return If(String.IsNullOrEmpty(s.IdentifyTypeGUID), s.Name, s.IdentifyTypeGUID) & "|" & s.SubFixtureID
        End Function

        Public Function GetUniqueSourceTypes(fixtures As IEnumerable(Of TFixture)) As List(Of TSource_DMX)
            Dim res As New List(Of TSource_DMX)
            Dim keys As New HashSet(Of String)
            If fixtures Is Nothing Then Return res
            For Each fix As TFixture In fixtures
                For Each s As TSource_DMX In SourcesOf(fix)
                    If keys.Add(TypeKey(s)) Then res.Add(s)
                Next
            Next
            Return res
        End Function

        ''' <summary>The functions of all fixtures' sources of the same type as the given source.</summary>
        Public Function GetFixtureFunctions(fixtures As IEnumerable(Of TFixture), parameter As TFixtureParameter, source As TSource_DMX) As List(Of TFixtureFunction)
            Dim res As New List(Of TFixtureFunction)
            Dim key As String = TypeKey(source)
            If fixtures Is Nothing Then Return res
            For Each fix As TFixture In fixtures
                For Each s As TSource_DMX In SourcesOf(fix)
                    If s.Parameter = parameter.Parameter AndAlso TypeKey(s) = key Then res.Add(s.Function)
                Next
            Next
            Return res
        End Function

        ''' <summary>The fixtures of a selection group's sub fixtures, each once.</summary>
        Public Function GetFixturesFromSelectionGroup(group As TSelectionGroup) As List(Of TFixture)
            Dim res As New List(Of TFixture)
            If group Is Nothing Then Return res
            For Each sf As TSubFixture In group.GetSubFixtures
                If sf.ParentFixture IsNot Nothing AndAlso Not res.Contains(sf.ParentFixture) Then res.Add(sf.ParentFixture)
            Next
            Return res
        End Function

        ''' <summary>The fixtures, each followed by its patched child fixtures.</summary>
        Public Function GeFixturesWithPatchedChilds(fixtures As IEnumerable(Of TFixture)) As List(Of TFixture)
            Dim res As New List(Of TFixture)
            If fixtures Is Nothing Then Return res
            For Each fix As TFixture In fixtures
                If Not res.Contains(fix) Then res.Add(fix)
                Try
                    Dim o As Object = fix
                    For Each child As TFixture In o.GetChildFixtures(True)
                        If child IsNot Nothing AndAlso ModeOf(child) IsNot Nothing AndAlso Not res.Contains(child) Then res.Add(child)
                    Next
                Catch ex As MissingMemberException
                End Try
            Next
            Return res
        End Function

        ''' <summary>The sub fixture and the sub fixtures of its patched child fixtures.</summary>
        Public Function GetSubFixturesWithPatchedChilds(subFixture As TSubFixture) As List(Of TSubFixture)
            Dim res As New List(Of TSubFixture) From {subFixture}
            If subFixture Is Nothing OrElse subFixture.ParentFixture Is Nothing Then Return res
            Try
                Dim fix As Object = subFixture.ParentFixture
                For Each child As Object In fix.GetChildFixtures(True)
                    If child.PatchedMode Is Nothing Then Continue For
                    For Each csf As TSubFixture In child.SubFixtures
                        res.Add(csf)
                    Next
                Next
            Catch ex As MissingMemberException
            End Try
            Return res
        End Function
    End Module

    ''' <summary>Sets and reads colour features from an RGB colour.</summary>
    Public Module ColorFeatureAdapter
        ''' <summary>Puts each colour feature's share of the colour (red, green, blue, white, amber by type) into its TempValue, times the mix fader.</summary>
        Public Sub SetColorParamter(c As Color, mix As Single, features As IEnumerable(Of TBaseFeature))
            For Each f As TBaseFeature In features
                Dim part As Single = ColorPart(f, c)
                f.TempValue = f.Conv_FeatureValue_To_RAW(part * mix)
            Next
        End Sub

        Private Function ColorPart(f As TBaseFeature, c As Color) As Single
            If TypeOf f Is Features.TFeature_Red Then Return c.R / 255.0F
            If TypeOf f Is Features.TFeature_Green Then Return c.G / 255.0F
            If TypeOf f Is Features.TFeature_Blue Then Return c.B / 255.0F
            If TypeOf f Is Features.TFeature_Cyan Then Return 1 - c.R / 255.0F
            If TypeOf f Is Features.TFeature_Magenta Then Return 1 - c.G / 255.0F
            If TypeOf f Is Features.TFeature_Yellow Then Return 1 - c.B / 255.0F
            If TypeOf f Is Features.TFeature_White Then Return Math.Min(c.R, Math.Min(c.G, c.B)) / 255.0F
            If TypeOf f Is Features.TFeature_Amber Then Return Math.Min(c.R, c.G) / 255.0F
            Return c.GetBrightness
        End Function

        ''' <summary>The colour the features' current output values mix to.</summary>
        Public Function GetParameterColor(features As IEnumerable(Of TBaseFeature)) As Color
            Dim r As Single = 0, g As Single = 0, b As Single = 0
            Dim any As Boolean = False
            For Each f As TBaseFeature In features
                If f.Source Is Nothing Then Continue For
                Dim v As Single = f.Conv_RAW_To_FeatureValue(f.Source.Value_Output_PreSimulation)
                If TypeOf f Is Features.TFeature_Red Then r = v : any = True
                If TypeOf f Is Features.TFeature_Green Then g = v : any = True
                If TypeOf f Is Features.TFeature_Blue Then b = v : any = True
                If TypeOf f Is Features.TFeature_Cyan Then r = 1 - v : any = True
                If TypeOf f Is Features.TFeature_Magenta Then g = 1 - v : any = True
                If TypeOf f Is Features.TFeature_Yellow Then b = 1 - v : any = True
            Next
            If Not any Then Return Color.Black
            Return Color.FromArgb(CInt(r * 255), CInt(g * 255), CInt(b * 255))
        End Function
    End Module

End Namespace
