' Plain stand-in for the engine (V3D, Rentelin.*, Globals): the declarations of this part's types,
' each once, with its kind, base and enum values. Their members are in the other files of this
' folder, as Partial parts.
Namespace Rentelin.Carallon
    Partial Public Class TImporter
    End Class
End Namespace

Namespace Rentelin.Cloud.AssetLibrary
    <Flags>
    Public Enum AssetVisibleFor
        vis_None = 0
        vis_Realizer = 1
        vis_Show = 2
        [Public] = vis_Realizer Or vis_Show
    End Enum
End Namespace

Namespace Rentelin.Shared
    Partial Public Class DBEngine
    End Class
    Partial Public Interface IXML
    End Interface
    Partial Public Class TCarallonImport
    End Class
    Partial Public Class TCommand
    End Class
    Partial Public Class TError
    End Class
    Partial Public Class TNetworkTools
    End Class
    Partial Public Class TSN_PollReply
        ' The device kinds a poll reply names (values not known from the callers).
        Public Enum DEVICETYPES
            Unknown = 0
            vServer4 = 1
            vNano = 2
        End Enum
    End Class
    Partial Public Class UpdateCheck
    End Class
    Partial Public Class XMLIO
    End Class
End Namespace

Namespace Globals
    Partial Public Class D2Dng
    End Class
    Partial Public Class DependingBrowsable
        Inherits System.Attribute
    End Class
    Partial Public Class DependingEnumBrowsable
        Inherits System.Attribute
    End Class
    ' How a measure text box shows its value.
    Public Enum DisplayTypes
        [Decimal]
        Metric
        Angle
    End Enum
    ' The groups of the feature library (screen_FeatureLibrary lists them by name).
    Public Enum FEATURE_CATEGORYS
        Intensity
        Color
        Position
        Beam
        Wheels
        Fountain
        Control
        Other
    End Enum
    Partial Public Class FixtureBuilderOnly
        Inherits System.Attribute
    End Class
    Partial Public Class ForceUpdateSortLists
        Inherits System.Attribute
    End Class
    Partial Public Class GDIHelper
        Partial Public Class MirrorGradient
        End Class
    End Class
    Public Enum InternalSize
        Centimeter
        CM
        Fixed_H19_3pxMargin
        heigth16
        Med
        Medium
        Normal
        [Single]
        Small
        StandardMedium
        TierS
        Ultra_Small
        WorkingSize
    End Enum
    Partial Public Interface IOrderableObject
    End Interface
    ' The languages a translation file can be edited for.
    Public Enum Languages
        unknown
        English
        German
    End Enum
    Partial Public Class MathHelper
    End Class
    ' Licensed modules, one bit each (the licence stand-in grants none).
    <Flags>
    Public Enum Modules
        Stage = 1
        Laser = 2
        SpecialFX = 4
        Fontaene = 8
        Animation = 16
        Control = 32
        WEPS = 64
        SpotLight = 128
        VFX = 256
        Effect = 512
        Effects = 1024
        Environment = 2048
        Terrains = 4096
        RenderSDK = 8192
        Device_Depence2 = 16384
        Device_Depence3 = 32768
        Sound = 65536
        Graphics = 131072
        Build3D = 262144
        Animate = 524288
    End Enum
    Public Enum PARAMETER_TYPES
        Color
        COLOR_MIX
        FORM_MOVES
        POSITION_FEATURES
        RGB
        ShutterDimmer
    End Enum
    Partial Public Class ProjectBrowserInfo
    End Class
    Partial Public Class TBaseShowTime
    End Class
    Partial Public Class TDMXAddress
    End Class
    Partial Public Class TGlobal
    End Class
    Partial Public Class TimecodeHelper
    End Class
    ' Steps per second: the value is the frame (or sample) rate.
    Public Enum TimeCodeResolution
        fps24 = 24
        fps25 = 25
        TC25 = 25
        fps30 = 30
        Frames30 = 30
        TC_30 = 30
        fps60 = 60
        Sample_48000Hz_30fps_1980 = 1980
    End Enum
    Partial Public Class TSetting_Programmer
    End Class
    Partial Public Class TTimeCode
    End Class
    Partial Public Class UseButtonEditorCallMethod
        Inherits System.Attribute
    End Class
    Partial Public Class UseCameraSource
        Inherits System.Attribute
    End Class
    Partial Public Class UseConnectorSelector
        Inherits System.Attribute
    End Class
    Partial Public Class UseDMXMatrixTextureEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseFixtureModeSelect
        Inherits System.Attribute
    End Class
    Partial Public Class UseFramingShutterControl
        Inherits System.Attribute
    End Class
    Partial Public Class UseGeoCorrectionEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseListIndexSelector
        Inherits System.Attribute
    End Class
    Partial Public Class UseNozzleCharacteristicEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseNumEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UsePositionSource
        Inherits System.Attribute
    End Class
    Partial Public Class UseProfileEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseSceneGraphObjectEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseTextureEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseUseListIndexSelectorForObjects
        Inherits System.Attribute
    End Class
    Partial Public Class UseUVMapper
        Inherits System.Attribute
    End Class
    Partial Public Class UseVectorNumEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseVideoChannelEditor
        Inherits System.Attribute
    End Class
    Partial Public Class UseWheelEditor
        Inherits System.Attribute
    End Class
End Namespace

