' Plain stand-in for the engine (V3D, Rentelin.*, Globals): the declarations of this part's types,
' each once, with its kind, base and enum values. Their members are in the other files of this
' folder, as Partial parts.
Namespace Rentelin.Carallon
    Partial Public Class TImporter
    End Class
End Namespace

Namespace Rentelin.Cloud.AssetLibrary
    Public Enum AssetVisibleFor
        [Public]
        vis_None
        vis_Realizer
        vis_Show
    End Enum
End Namespace

Namespace Rentelin.Cloud
    Partial Public Class THistoryEvent
    End Class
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
        Partial Public Class DEVICETYPES
        End Class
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
    Partial Public Class DisplayTypes
    End Class
    Public Enum FEATURE_CATEGORYS
        Unknown ' the values are not known yet
    End Enum
    Partial Public Class FixtureBuilderOnly
        Inherits System.Attribute
    End Class
    Partial Public Class ForceUpdateSortLists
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
    Partial Public Class Languages
    End Class
    Partial Public Class MathHelper
    End Class
    Public Enum Modules
        Animate
        Animation
        Build3D
        Control
        Device_Depence2
        Device_Depence3
        Effect
        Effects
        Environment
        Fontaene
        Graphics
        Laser
        RenderSDK
        Sound
        SpecialFX
        SpotLight
        Stage
        Terrains
        VFX
        WEPS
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
    Public Enum TimeCodeResolution
        fps24
        fps25
        fps30
        fps60
        Frames30
        Sample_48000Hz_30fps_1980
        TC25
        TC_30
    End Enum
    Partial Public Class TSetting_Programmer
    End Class
    Partial Public Class TTimeCode
    End Class
    Partial Public Class UseButtonEditorCallMethod
    End Class
    Partial Public Class UseCameraSource
    End Class
    Partial Public Class UseConnectorSelector
    End Class
    Partial Public Class UseDMXMatrixTextureEditor
    End Class
    Partial Public Class UseFixtureModeSelect
    End Class
    Partial Public Class UseFramingShutterControl
    End Class
    Partial Public Class UseGeoCorrectionEditor
    End Class
    Partial Public Class UseListIndexSelector
    End Class
    Partial Public Class UseNozzleCharacteristicEditor
    End Class
    Partial Public Class UseNumEditor
    End Class
    Partial Public Class UsePositionSource
    End Class
    Partial Public Class UseProfileEditor
    End Class
    Partial Public Class UseSceneGraphObjectEditor
    End Class
    Partial Public Class UseTextureEditor
    End Class
    Partial Public Class UseUseListIndexSelectorForObjects
    End Class
    Partial Public Class UseUVMapper
    End Class
    Partial Public Class UseVectorNumEditor
    End Class
    Partial Public Class UseVideoChannelEditor
    End Class
    Partial Public Class UseWheelEditor
    End Class
End Namespace

