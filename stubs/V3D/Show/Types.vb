' Plain stand-in for the engine (V3D, Rentelin.*, Globals): the declarations of this part's types,
' each once, with its kind, base and enum values. Their members are in the other files of this
' folder, as Partial parts.
Namespace V3D
    Public Enum ArrangerModes
        ArrangeByFixture
        ArrangeByMachine
        ArrangeBySubFixture
        Preset
    End Enum
    ' The selection tool's arrange buttons stand for these numbers in order: by selection 0, by
    ' patch 1, then the graphic arrangements.
    Public Enum GraphicArrangeTypes
        Patch = 1
    End Enum
    Partial Public Interface IHardwareEditorControl
    End Interface
    Partial Public Interface IHardwareManager
    End Interface
    Partial Public Interface IShowPlayerRDMProtocol
    End Interface
    Partial Public Class NDI
    End Class
    ' The selection tool's panorama buttons stand for the first five numbers in order; X is the
    ' arranger pop-up's X button.
    Public Enum PanoramaTypes
        Never
        Right_Left
        Left_Right
        Middle_Out
        Out_Middle
        Absolut
        Blocke_In
        Bock_Out
        Mono
        Wings_Decrease
        Wings_Increase
        X
    End Enum
    Public Enum PositionProtocolType
        PSN
        SPNet
    End Enum
    Partial Public Class ProfileEditWindow
        Inherits System.Windows.Forms.Control
    End Class
    Partial Public Class TArteaPositionTracker
        Inherits Global.V3D.TBasePositionObjectTracker
    End Class
    Partial Public Class TAutoTrigger
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TBaseBlock
    End Class
    Partial Public Class TBaseFeature
    End Class
    Partial Public Class TBaseHardwareModule
    End Class
    Partial Public Class TBasePositionCameraTracker
    End Class
    Partial Public Class TBasePositionObjectTracker
    End Class
    Partial Public Class TBaseShowPlayerHardware
        Inherits Global.Globals.TBaseShowTime
        Public Enum ShowPlayerTypes
            <System.ComponentModel.Description("Live Controller")> LiveController
            <System.ComponentModel.Description("Virtual Show Player")> Virtual
            <System.ComponentModel.Description("VizKey")> VizKey
            <System.ComponentModel.Description("vNano")> vNano
            <System.ComponentModel.Description("vServer")> vServer
        End Enum
    End Class
    Partial Public Class TBaseTrack
        Inherits Global.Globals.TBaseShowTime
    End Class
    Partial Public Class TBaseVideoSource
    End Class
    Partial Public Class TBlock_AudioFile
        Inherits Global.V3D.TBaseBlock
    End Class
    Partial Public Class TBlock_Combination
        Inherits Global.V3D.TBaseBlock
    End Class
    Partial Public Class TBlock_Keyframe
        Inherits Global.V3D.TBaseBlock
    End Class
    Partial Public Class TBlock_Marker
        Inherits Global.V3D.TBaseBlock
    End Class
    Partial Public Class TBlock_Scene
        Inherits Global.V3D.TBaseBlock
    End Class
    Partial Public Class TBlock_Sequence
        Inherits Global.V3D.TBaseBlock
    End Class
    Partial Public Class TBlock_VideoFile
        Inherits Global.V3D.TBaseBlock
    End Class
    Partial Public Class TBlock_WithScene
        Inherits Global.V3D.TBlock_Scene
    End Class
    Partial Public Class TBlockProperties_SceneFadeDelay
    End Class
    Partial Public Class TChase
    End Class
    Partial Public Class TChaseChannel
        Public Enum FADE_VALUE_TYPES
            CUT_LEFT
            CUT_RIGHT
            CUTLEFT
            CUTRIGHT
            DefSound
            Effect
            EFFECT_COUNT
            EffectCount
            FADE_IN
            FADE_OUT
            FADE_VALUE_BY_DMX
            FEATURE_RANGE
            FEATURE_VALUE
            FX_ACTIVE
            FX_MAX
            FX_MIN
            INSTANTPROGRAMMER
            Length
            LEVEL
            Max
            Min
            Modify
            MoveSpeed
            Off_100
            OFFSET
            Phase
            PHASE_PANORAMA
            PHASE_WITH_OFFSET
            PhasePanorama
            QUANTITY
            Rate
            RecreateEffect
            SoftOnOff
            SoftOnOffTime
            SPEED
            SPEED_TYPE
            STATE
            Width
            Winkel
        End Enum
    End Class
    Partial Public Class TChaseManager
    End Class
    Partial Public Class TChoreographer
        Inherits Global.V3D.TBaseRepositoryObject
    End Class
    Partial Public Class TCondition
    End Class
    Partial Public Class TConditionRange
    End Class
    Partial Public Class TConnectionDebug
    End Class
    Partial Public Class TDeskDough
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TFadeCommand
    End Class
    Partial Public Class TFadeItem
    End Class
    Partial Public Class TFadeMath
    End Class
    Partial Public Class TFadeSettings
    End Class
    Partial Public Class TFeature_ColorMacro
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_RAW
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeatureFunction
    End Class
    Partial Public Class TFeatureMode
    End Class
    Partial Public Class TFixtureFunction
        Public Enum ChannelPrioritys
            HTP
            LTP
        End Enum
    End Class
    Partial Public Class TFixtureGroupItem
    End Class
    Partial Public Class TFixtureManagerTableItem
    End Class
    Partial Public Class TFixtureParameter
    End Class
    Partial Public Class TFixturePatch
    End Class
    Partial Public Class TFixtureSelectionTool
    End Class
    Partial Public Class TFXBase
    End Class
    Partial Public Class TFXColorGardient
        Inherits Global.V3D.TFXBase
    End Class
    Partial Public Class TFXController
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TFXNothing
        Inherits Global.V3D.TFXBase
    End Class
    Partial Public Class TFXPathXY
        Inherits Global.V3D.TFXBase
    End Class
    Partial Public Class TFXWave
        Inherits Global.V3D.TFXBase
    End Class
    Partial Public Class TGroupFolder
        Inherits Global.V3D.TBaseGroup
    End Class
    Partial Public Class TInternalLaserDevice
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TKeyPoint
    End Class
    Partial Public Class TLaser
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TLaserLink
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TLedSub
    End Class
    Partial Public Class TLiveConnectionVNano
    End Class
    Partial Public Class TLiveConnectionVServer
    End Class
    Partial Public Class TMatrixMapping
    End Class
    Partial Public Class TMediaPlayerSource
        Inherits Global.V3D.TBaseVideoSource
    End Class
    Partial Public Class TNDISource
        Inherits Global.V3D.TBaseVideoSource
    End Class
    Partial Public Class TPalette
    End Class
    Partial Public Class TPaletteButtonFolder
        Inherits Global.V3D.TBaseRepositoryObject
    End Class
    Partial Public Class TPlayListEditor
    End Class
    Partial Public Class TPlayListItem
    End Class
    Partial Public Class TPositionObject
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TPositionProtocol
    End Class
    Partial Public Class TProfile
        Inherits Global.Globals.TBaseShowTime
    End Class
    Partial Public Class TProgrammerTools
    End Class
    Partial Public Class TPSNCameraInfo
    End Class
    Partial Public Class TPSNPositionCamera
        Inherits Global.V3D.TBasePositionCameraTracker
    End Class
    Partial Public Class TPSNPositionInfo
    End Class
    Partial Public Class TPSNPositionTracker
        Inherits Global.V3D.TBasePositionObjectTracker
    End Class
    Partial Public Class TRDMDevice
    End Class
    Partial Public Class TRDMSensor
    End Class
    Partial Public Class TRDMView_Datagrid
    End Class
    Partial Public Class TReport_FixtureList
    End Class
    Partial Public Class TScene
        Inherits Global.Globals.TBaseShowTime
    End Class
    Partial Public Class TSceneItem
    End Class
    Partial Public Class TSchematic_BaseObject
    End Class
    Partial Public Class TSchematic_FixtureObject
        Inherits Global.V3D.TSchematic_BaseObject
    End Class
    Partial Public Class TSchematic_Page
    End Class
    Partial Public Class TSchematic_TextObject
        Inherits Global.V3D.TSchematic_BaseObject
    End Class
    Partial Public Class TScript
    End Class
    Partial Public Class TSelectionGroup
        Inherits Global.V3D.TBaseGroup
    End Class
    Partial Public Class TSequence
        Inherits Global.Globals.TBaseShowTime
    End Class
    Partial Public Class TShowPlayer_LiveController
        Inherits Global.V3D.TBaseShowPlayerHardware
    End Class
    Partial Public Class TShowPlayer_Virtual
        Inherits Global.V3D.TBaseShowPlayerHardware
    End Class
    Partial Public Class TShowPlayer_VizKey
        Inherits Global.V3D.TBaseShowPlayerHardware
    End Class
    Partial Public Class TShowPlayer_vNano
        Inherits Global.V3D.TBaseShowPlayerHardware
    End Class
    Partial Public Class TShowPlayer_vServer4
        Inherits Global.V3D.TBaseShowPlayerHardware
    End Class
    Partial Public Class TSource_DMX
    End Class
    Partial Public Class TSPNetCameraInfo
    End Class
    Partial Public Class TSPNetPositionCamera
        Inherits Global.V3D.TBasePositionCameraTracker
    End Class
    Partial Public Class TSPNetPositionInfo
    End Class
    Partial Public Class TSPNetPositionTracker
        Inherits Global.V3D.TBasePositionObjectTracker
    End Class
    Partial Public Class TSubFixture
    End Class
    Partial Public Class TTimeLineInformation
    End Class
    Partial Public Class TTrack_AnyScene
        Inherits Global.V3D.TTrack_BaseTrackWithScenes
    End Class
    Partial Public Class TTrack_Audio
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_BaseKeyFrame
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_BaseTrackWithScenes
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_FixtureGroup
        Inherits Global.V3D.TTrack_BaseTrackWithScenes
    End Class
    Partial Public Class TTrack_Function
        Inherits Global.V3D.TTrack_BaseTrackWithScenes
    End Class
    Partial Public Class TTrack_KeyframeObject
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_KeyframeProperty
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_MasterChase
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_Owner
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_Parameter
        Inherits Global.V3D.TTrack_BaseTrackWithScenes
    End Class
    Partial Public Class TTrack_Scenes
        Inherits Global.V3D.TTrack_BaseTrackWithScenes
    End Class
    Partial Public Class TTrack_Video
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_Sequence
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_MsgCue
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_Script
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_DMXStream
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_MultimediaStream
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_SpeedMaster
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_IntensityMaster
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TTrack_Marker
        Inherits Global.V3D.TBaseTrack
    End Class
    Partial Public Class TVirtualMaster
    End Class
End Namespace

Namespace V3D.Features
    Partial Public Class TFeature_Amber
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_Blue
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_Cyan
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_Green
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_Magenta
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_PumpPower
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_Red
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_WheelSlotSelect
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_White
        Inherits Global.V3D.TBaseFeature
    End Class
    Partial Public Class TFeature_Yellow
        Inherits Global.V3D.TBaseFeature
    End Class
End Namespace

