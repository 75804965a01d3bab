' Builds a property grid that edits settings shared by every selected fixture and the parts inside
' it. SetObjects walks each fixture's child objects, sorts them into lists by kind, and wraps each
' editable property in a MultiObjectPropertyDescriptor, which reads from the first matching object
' and writes to all of them. Those descriptors are gathered in _list, and _list itself is handed
' to the grid as its selected object. CustomPropertyDescriptors then swaps the list's own
' properties for the descriptors that matched at least one object. Because the handler reads
' _list, _list must be complete before it is assigned to the grid.
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid.Events
Imports V3D.Objects
Imports V3D
Imports V3D.Defines
Public Class FixtureObjectsControl
    Implements ISettingsControl

    ''' <summary>
    ''' Display names for the grid rows; MultiObjectPropertyDescriptor passes each through
    ''' Translator.GetTranslation for the caption and keeps the raw text as its Name.
    ''' </summary>
    <LocalizedField()> Private Const TEXT_InvertPan = "Invert Pan"
    <LocalizedField()> Private Const TEXT_InvertTilt = "Invert Tilt"
    <LocalizedField()> Private Const TEXT_MinPosition = "Min Position"
    <LocalizedField()> Private Const TEXT_MaxPosition = "Max Position"
    <LocalizedField()> Private Const TEXT_MoveSpeed = "Speed"
    <LocalizedField()> Private Const TEXT_FountainHeight = "Height"
    <LocalizedField()> Private Const TEXT_CollisionLevel = "Collision Level"
    <LocalizedField()> Private Const TEXT_VideoSource = "Video Source"
    <LocalizedField()> Private Const TEXT_AspectRatio = "Aspect Ratio"
    <LocalizedField()> Private Const TEXT_GeoCorrection = "Projection Settings"
    <LocalizedField()> Private Const TEXT_UVMapping = "UV Mapper"
    <LocalizedField()> Private Const TEXT_DependencyLighting = "Dependency Lighting"
    <LocalizedField()> Private Const TEXT_DependencyLightingBrightness = "Dependency Lighting Brightness"
    <LocalizedField()> Private Const TEXT_CurrentAngle = "Tilt Angle"
    <LocalizedField()> Private Const TEXT_CurrentAngle2 = "Pan Angle"
    <LocalizedField()> Private Const TEXT_CurrentAngle3 = "Roll Angle"
    <LocalizedField()> Private Const TEXT_LaserSource = "Laser Source"
    <LocalizedField()> Private Const TEXT_Scanningangle = "Scanning Angle"
    <LocalizedField()> Private Const TEXT_ProjectionIntensity = "Projection Intensity Factor"
    <LocalizedField()> Private Const TEXT_ProjectionLineWidth = "Projection Line Width"
    <LocalizedField()> Private Const TEXT_OutputPower = "Total Output Power"
    <LocalizedField()> Private Const TEXT_InvertX = "Invert X"
    <LocalizedField()> Private Const TEXT_InvertY = "Invert Y"

    Public Sub New()
        InitializeComponent()
        ' Rows are generated from property descriptors, and the handler added below replaces those
        ' descriptors whenever the source is _list.
        SnPropertyGrid1.AllowDrop = True
        SnPropertyGrid1.Grid.AutoGenerateRows = True
        AddHandler SnPropertyGrid1.Grid.CustomPropertyDescriptors, AddressOf CustomPropertyDescriptors
    End Sub

    ''' <summary>
    ''' Shared by SetObjects, which refills it on each call, and CustomPropertyDescriptors, which
    ''' recognises the grid source by reference to this same instance.
    ''' </summary>
    Private _list As New List(Of PropertyDescriptor)
    ''' <summary>
    ''' Returns False for an empty selection; otherwise compares each TFixture's SpecifiedObjectGUID
    ''' with the first element's. For example, fixtures with GUIDs G, G, G give True, while G, G, H
    ''' gives False. Items that are not TFixture are skipped by the loop.
    ''' </summary>
    Private Function CheckForSameFixturetype(ByVal fixtures As IEnumerable(Of Object)) As Boolean
        If fixtures.Count = 0 Then Return False
        ' Read through late binding on the first element whatever its type; only later items are
        ' type-checked.
        Dim FirstFixtureGUID As Guid = fixtures.ElementAtOrDefault(0).SpecifiedObjectGUID
        For Each item In fixtures
            If TypeOf item Is TFixture Then
                Dim Fixture As TFixture = item
                If Fixture.SpecifiedObjectGUID <> FirstFixtureGUID Then Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds the header label, icon, descriptor list and mode list from scratch for the new
    ''' selection.
    ''' </summary>
    Public Sub SetObjects(ByVal ObjList As IEnumerable(Of Object)) Implements ISettingsControl.SetObjects

        Dim n As String = ""
        ' The label shows "Nothing Selected." for 0 objects, the object's own ToString for 1, and
        ' for example "3 Objects selected" for 3.
        If ObjList.Count = 0 Then
            n = "Nothing Selected."
        ElseIf ObjList.Count = 1 Then
            n = ObjList.ElementAtOrDefault(0).ToString
        Else
            n = ObjList.Count & " Objects selected"
        End If
        lbObjectType.Text = n
        If ObjList.Count > 0 Then
            ' The icon follows the runtime type of the first selected object only.
            PictureBox1.BackgroundImage = ObjectImages.GetImageForType(ObjList.ElementAtOrDefault(0).GetType)
        Else
            ' With an empty selection, the icon is cleared.
            PictureBox1.BackgroundImage = Nothing
        End If
        ' Cleared so no descriptor from the previous selection survives into the new grid.
        _list.Clear()
        Dim SameFixtureTypes As Boolean = CheckForSameFixturetype(ObjList)
        Dim ObjectsFixtures As New List(Of TNullObject)
        Dim InvertPan As New List(Of TMotorObject)
        Dim InvertTilt As New List(Of TMotorObject)
        Dim MoveMotor As New List(Of TMoveMotor)
        Dim CurrentAngle As New List(Of THingeAxis)
        Dim CurrentAngle2 As New List(Of THingeAxis)
        Dim CurrentAngle3 As New List(Of THingeAxis)
        Dim LaserHinge As New List(Of TLaser)
        Dim LaserHingeLink As New List(Of TLaserLink)
        Dim VideoWall As New List(Of TVideoWallMaterial)
        Dim ManualFramingShutters As New List(Of TManualFramingShutters)
        Dim Barndoors As New List(Of TBarndoors)
        ' Only TFixture entries feed the lists; other selected objects affect just the label and
        ' icon.
        For Each Obj In ObjList
            If TypeOf Obj Is TFixture Then
                Dim Fixture As TFixture = Obj
                Dim ObjectsOfFixture As New List(Of TNullObject)
                ' Fills ObjectsOfFixture with the fixture's descendants; every If block below is
                ' independent, so one child can land in several lists.
                Fixture.GetAllChildsRecursive(ObjectsOfFixture, False)
                For Each ItemOfFixture In ObjectsOfFixture
                    If TypeOf ItemOfFixture Is TMotorObject Then
                        ' A motor object goes to the Pan list or the Tilt list according to its
                        ' DefaultMotor; any other value puts it in neither.
                        If DirectCast(ItemOfFixture, TMotorObject).DefaultMotor = TDefaultMotor.Pan Then
                            InvertPan.Add(ItemOfFixture)
                        End If
                        If DirectCast(ItemOfFixture, TMotorObject).DefaultMotor = TDefaultMotor.Tilt Then
                            InvertTilt.Add(ItemOfFixture)
                        End If
                    End If

                    If TypeOf ItemOfFixture Is TMoveMotor Then
                        MoveMotor.Add(DirectCast(ItemOfFixture, TMoveMotor))
                    End If
                    If TypeOf ItemOfFixture Is THingeAxis Then
                        Dim ABC As THingeAxis = DirectCast(ItemOfFixture, THingeAxis)
                        ' Pan axes go to CurrentAngle2 ("Pan Angle"), Tilt to CurrentAngle ("Tilt
                        ' Angle") and Rotate to CurrentAngle3 ("Roll Angle"); any other axis is
                        ' ignored.
                        Select Case ABC.Axis
                            Case TOneAxis.Pan
                                CurrentAngle2.Add(ABC)
                            Case TOneAxis.Tilt
                                CurrentAngle.Add(ABC)
                            Case TOneAxis.Rotate
                                CurrentAngle3.Add(ABC)
                        End Select
                    End If
                    If TypeOf ItemOfFixture Is T3DModel Then
                        ' The material is collected rather than the model, so the "Video Channel"
                        ' row edits the material's VideoSource.
                        If TypeOf DirectCast(ItemOfFixture, T3DModel).Material Is TVideoWallMaterial Then
                            VideoWall.Add(DirectCast(DirectCast(ItemOfFixture, T3DModel).Material, TVideoWallMaterial))
                        End If
                    End If
                    If TypeOf ItemOfFixture Is TLaser Then
                        ' Only lasers with SingleDiode False receive the laser rows.
                        If DirectCast(ItemOfFixture, TLaser).SingleDiode = False Then
                            LaserHinge.Add(DirectCast(ItemOfFixture, TLaser))
                        End If
                    End If
                    If TypeOf ItemOfFixture Is TLaserLink Then
                        LaserHingeLink.Add(DirectCast(ItemOfFixture, TLaserLink))
                    End If
                    If TypeOf ItemOfFixture Is TManualFramingShutters Then
                        ManualFramingShutters.Add(ItemOfFixture)
                    End If
                    If TypeOf (ItemOfFixture) Is TBarndoors Then
                        Barndoors.Add(DirectCast(ItemOfFixture, TBarndoors))
                    End If

                Next
                ' Holds the fixture and all its descendants; the broad descriptors below pick out
                ' their own type from this mixed list.
                ObjectsFixtures.Add(Fixture)
                ObjectsFixtures.AddRange(ObjectsOfFixture)
            End If
        Next
        ' The property name is a literal here rather than NameOf; the descriptor looks it up by
        ' this exact string. Since the constructor matches runtime types with =, only objects of
        ' exactly TMotorObject are kept.
        _list.Add(New MultiObjectPropertyDescriptor(InvertPan.ToArray, TEXT_InvertPan, "Inverted", GetType(TMotorObject)))
        _list.Add(New MultiObjectPropertyDescriptor(InvertTilt.ToArray, TEXT_InvertTilt, "Inverted", GetType(TMotorObject)))
        _list.Add(New MultiObjectPropertyDescriptor(MoveMotor.ToArray, TEXT_MinPosition, NameOf(TMoveMotor.MinPosition), GetType(TMoveMotor)))
        _list.Add(New MultiObjectPropertyDescriptor(MoveMotor.ToArray, TEXT_MaxPosition, NameOf(TMoveMotor.MaxPosition), GetType(TMoveMotor)))
        _list.Add(New MultiObjectPropertyDescriptor(MoveMotor.ToArray, TEXT_MoveSpeed, NameOf(TMoveMotor.MoveSpeed), GetType(TMoveMotor)))
        ' Each descriptor over ObjectsFixtures keeps only items whose runtime type equals the
        ' given type, so a fountain row ignores lights. Descriptors that match nothing stay in
        ' _list but are dropped by CustomPropertyDescriptors.
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_FountainHeight, NameOf(TFountainObject.FountainHeight), GetType(TFountainObject)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_CollisionLevel, NameOf(TParticleEmitter.CollisionLevel), GetType(TParticleEmitter)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_VideoSource, NameOf(TVideoProjector.VideoSource), GetType(TVideoProjector)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_AspectRatio, NameOf(TVideoProjector.AspectRatio), GetType(TVideoProjector)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_GeoCorrection, NameOf(TVideoProjector.GeoCorrection), GetType(TVideoProjector)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_UVMapping, NameOf(TVideoProjector.UVMapping), GetType(TVideoProjector)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, "Intensity Factor", NameOf(TVideoProjector.IntensityFactor), GetType(TVideoProjector)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_DependencyLighting, NameOf(TLight.DependencyLighting), GetType(TLight)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, TEXT_DependencyLightingBrightness, NameOf(TLight.DependencyLightingBrightness), GetType(TLight)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, "Volumetric Beams", "VolumetricBeams", GetType(TLight)))
        ' Because matching is by exact type, TOmniLight objects need a descriptor of their own
        ' instead of being picked up by the TLight rows.
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, "Volumetric Light", NameOf(TOmniLight.VolumetricBeams), GetType(TOmniLight)))
        _list.Add(New MultiObjectPropertyDescriptor(ObjectsFixtures.ToArray, "Intensity Factor", NameOf(TLight.IntensityFactor), GetType(TLight)))
        ' The photometric row is offered only when every fixture shares one SpecifiedObjectGUID,
        ' and only for lights that allow the selection.
        If SameFixtureTypes = True Then
            Dim Photometric As New List(Of TLight)
            For Each Obj In ObjectsFixtures
                If TypeOf Obj Is TLight AndAlso DirectCast(Obj, TLight).AllowPhotometricSelection Then Photometric.Add(Obj)
            Next
            _list.Add(New MultiObjectPropertyDescriptor(Photometric.ToArray, "Photometric", NameOf(TLight.CurrentPhotometricSelector), GetType(TLight)))
        End If
        ' The angle, shutter and barndoor rows are added only when non-empty; the other rows are
        ' added unconditionally and filtered in CustomPropertyDescriptors.
        If CurrentAngle.Count > 0 Then _list.Add(New MultiObjectPropertyDescriptor(CurrentAngle.ToArray, TEXT_CurrentAngle, NameOf(THingeAxis.CurrentAngle), GetType(THingeAxis)))
        If CurrentAngle2.Count > 0 Then _list.Add(New MultiObjectPropertyDescriptor(CurrentAngle2.ToArray, TEXT_CurrentAngle2, NameOf(THingeAxis.CurrentAngle), GetType(THingeAxis)))
        If CurrentAngle3.Count > 0 Then _list.Add(New MultiObjectPropertyDescriptor(CurrentAngle3.ToArray, TEXT_CurrentAngle3, NameOf(THingeAxis.CurrentAngle), GetType(THingeAxis)))
        If ManualFramingShutters.Count > 0 Then
            _list.Add(New MultiObjectPropertyDescriptor(ManualFramingShutters.ToArray, "Framing Shutters", NameOf(TManualFramingShutters.Frames), GetType(TManualFramingShutters)))
            _list.Add(New MultiObjectPropertyDescriptor(ManualFramingShutters.ToArray, "Frames Rotation", NameOf(TManualFramingShutters.FrameRotation), GetType(TManualFramingShutters)))
        End If
        If Barndoors.Count > 0 Then
            _list.Add(New MultiObjectPropertyDescriptor(Barndoors.ToArray, "Barndoors", NameOf(TBarndoors.Frames), GetType(TBarndoors)))
            _list.Add(New MultiObjectPropertyDescriptor(Barndoors.ToArray, "Rotation", NameOf(TBarndoors.FrameRotation), GetType(TBarndoors)))
        End If
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, TEXT_LaserSource, NameOf(TLaser.LaserSource), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, TEXT_Scanningangle, NameOf(TLaser.ScanningAngle), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, TEXT_ProjectionIntensity, NameOf(TLaser.ProjectionIntensity), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, TEXT_ProjectionLineWidth, NameOf(TLaser.ProjectionLineWidth), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, TEXT_OutputPower, NameOf(TLaser.OutputPower), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, TEXT_InvertX, NameOf(TLaser.InvertX), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, TEXT_InvertY, NameOf(TLaser.InvertY), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, "Max BeamBrush Focus", NameOf(TLaser.MaxBeamBrushFocus), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHinge.ToArray, "BeamBrush", NameOf(TLaser.BeamBrush), GetType(TLaser)))
        _list.Add(New MultiObjectPropertyDescriptor(LaserHingeLink.ToArray, TEXT_LaserSource, NameOf(TLaserLink.LaserSource), GetType(TLaserLink)))
        _list.Add(New MultiObjectPropertyDescriptor(VideoWall.ToArray, "Video Channel", NameOf(TVideoWallMaterial.VideoSource), GetType(TVideoWallMaterial)))
        If SameFixtureTypes = True Then
            ' SameFixtureTypes True implies a non-empty selection, so a first element exists here.
            Dim FirstFixture As TFixture = ObjList.ElementAtOrDefault(0)
            Me.SnPropertyGrid1.FixtureModeSelect.Items.Clear()
            SnPropertyGrid1.CurrentFixtureModes.Clear()
            ' Items gets the indexes 0..n-1 while CurrentFixtureModes gets the names in the same
            ' order, so index i selects name i. For example, modes "A" and "B" give Items 0 and 1,
            ' matching "A" and "B".
            Dim CurrentMode As Integer = 0
            For Each mode In FirstFixture.Modes
                SnPropertyGrid1.CurrentFixtureModes.Add(mode.Name)
                Me.SnPropertyGrid1.FixtureModeSelect.Items.Add(CurrentMode)
                CurrentMode += 1
            Next
        End If
        ' _list is the same instance on every call, so clearing both selections first makes the
        ' final assignment a change of selection rather than a repeat.
        SnPropertyGrid1.Grid.SelectedObjects = Nothing
        SnPropertyGrid1.Grid.SelectedObject = Nothing
        SnPropertyGrid1.Grid.SelectedObject = _list
    End Sub

    ''' <summary>
    ''' Handles only the _list source; for any other source e.Properties is left as the grid
    ''' produced it.
    ''' </summary>
    Private Sub CustomPropertyDescriptors(ByVal sender As Object, ByVal e As CustomPropertyDescriptorsEventArgs)
        If e.Source Is _list Then
            ' Rows appear in _list order, skipping descriptors whose Objects list is empty.
            Dim result As New PropertyDescriptorCollection(Nothing)
            For Each item In _list
                Dim cl As MultiObjectPropertyDescriptor = item
                If cl.Objects.Count > 0 Then result.Add(cl)
            Next
            e.Properties = result
        End If
    End Sub

    ''' <summary>
    ''' Copies the named descriptor from source to target; a name absent from source is ignored.
    ''' </summary>
    Private Sub AddProperty(ByVal source As PropertyDescriptorCollection, ByVal target As PropertyDescriptorCollection, ByVal propertyName As String)
        Dim p As PropertyDescriptor = source(propertyName)
        If Not p Is Nothing Then
            target.Add(p)
        End If
    End Sub
End Class

''' <summary>
''' Presents one property across many objects as a single grid row. Type, attributes, read-only
''' state and the shown value come from the first matched object, while ResetValue and SetValue act
''' on every matched object.
''' </summary>
Friend Class MultiObjectPropertyDescriptor
    Inherits PropertyDescriptor


    Private _name As String
    ''' <summary>
    ''' Objects and _descriptors run in parallel: the descriptor at index i belongs to Objects(i).
    ''' </summary>
    Public Objects As New List(Of Object)
    Private _descriptors As New List(Of PropertyDescriptor)
    Private _objectType As Type

    ''' <summary>
    ''' Keeps only items whose runtime type is exactly objectType, so subclasses are dropped. The
    ''' PropertyDescriptorCollection indexer returns Nothing for a name the object lacks, so
    ''' _descriptors can hold Nothing entries.
    ''' </summary>
    Public Sub New(ByVal items() As Object, ByVal displayName As String, ByVal propertyName As String, ByVal objectType As Type)

        ' The base class receives the translated caption, while _name keeps the untranslated text.
        MyBase.New(Translator.GetTranslation(displayName), Nothing)

        _name = displayName

        _objectType = objectType
        For Each item In items
            Dim obj As Object = item
            If obj.GetType = objectType Then
                Objects.Add(obj)
                _descriptors.Add(TypeDescriptor.GetProperties(obj).Item(propertyName))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the display text, not the property name, so two rows can share a Name, such as the
    ''' two "Intensity Factor" rows.
    ''' </summary>
    Public Overrides ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    Public Overrides ReadOnly Property ComponentType As Type
        Get
            ' CustomPropertyDescriptors passes on only descriptors with at least one object, so
            ' FirstDescriptor has an entry for every row the grid shows.
            Return FirstDescriptor.ComponentType
        End Get
    End Property


    Public Overrides ReadOnly Property IsReadOnly As Boolean
        Get
            Return FirstDescriptor.IsReadOnly
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType As Type
        Get
            Return FirstDescriptor.PropertyType
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing when no object matched the type.
    ''' </summary>
    Public ReadOnly Property FirstDescriptor As PropertyDescriptor
        Get
            If _descriptors.Count = 0 Then Return Nothing
            Return _descriptors(0)
        End Get
    End Property

    Public Overrides ReadOnly Property Attributes As AttributeCollection
        Get
            Return FirstDescriptor.Attributes
        End Get
    End Property

    Private ReadOnly Property FirstObject As Object
        Get
            If Objects.Count = 0 Then Return Nothing
            Return Objects(0)
        End Get
    End Property

    ''' <summary>
    ''' Ignores component and shows the first object's value; with differing values across objects,
    ''' only the first one is visible.
    ''' </summary>
    Public Overrides Function GetValue(ByVal component As Object) As Object
        If _descriptors.Count = 0 Then Return Nothing
        Return FirstDescriptor.GetValue(FirstObject)
    End Function

    ''' <summary>
    ''' Reset is offered only if the first object's descriptor allows it, yet ResetValue then resets
    ''' every object.
    ''' </summary>
    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
        If _descriptors.Count = 0 Then Return False
        Return FirstDescriptor.CanResetValue(FirstObject)
    End Function

    Public Overrides Sub ResetValue(ByVal component As Object)
        ' Resets each object through its own descriptor, pairing them by index.
        For i = 0 To _descriptors.Count - 1
            _descriptors(i).ResetValue(Objects(i))
        Next
    End Sub

    ''' <summary>
    ''' Writes the same value to every matched object; for example, with three move motors, a new
    ''' MoveSpeed is set on all three. Nothing entries are skipped.
    ''' </summary>
    Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
        For i = 0 To _descriptors.Count - 1
            If Not _descriptors(i) Is Nothing Then _descriptors(i).SetValue(Objects(i), value)
        Next
    End Sub

    ''' <summary>
    ''' Answers for the first object only, like GetValue.
    ''' </summary>
    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
        If _descriptors.Count = 0 Then Return False
        Return FirstDescriptor.ShouldSerializeValue(FirstObject)
    End Function
End Class
