' Plain stand-in for the engine (V3D, Rentelin.*, Globals): the declarations of this part's types,
' each once, with its kind, base and enum values. Their members are in the other files of this
' folder, as Partial parts.
Namespace V3D.Defines
    Public Enum LayoutViewOrientation
        Stage
        Front
        Hanging
        Motionscan
        Floor
        Ground
        vieworientation_Top
        vieworientation_Front
        vieworientation_Side
    End Enum
    Public Enum RenderMode
        CAD_Rendering
        intelligent
        Photorealistic
        Photorealistic_OLD
        Quad
        Shaded
    End Enum
    Partial Public Class Rotation
    End Class
    Public Enum TOneAxis
        Pan
        Tilt
        Rotate
    End Enum
    Public Enum TOrientation
            X
            Y
            Z
    End Enum
    ' The view menu's items carry these numbers as their Tag (Perspective 0 to Isometric 8); the
    ' files spell the perspective view both ways.
    Public Enum TViewMode
        Perspective
        Perspektive = Perspective
        Parallel
        Left
        Right
        Front
        Back
        Top
        Bottom
        Isometric
        ISO
        LT
        OT
        RT
        TopLeft
        Untitled
    End Enum
End Namespace

Namespace V3D.EngineCore
    Partial Public Class Engine
    End Class
End Namespace

Namespace V3D
    Partial Public Class frmChooseFromListBox
        Inherits System.Windows.Forms.Form
    End Class
    Partial Public Class G3D
    End Class
    Partial Public Interface IMaterial
    End Interface
    Partial Public Interface IUVMappable
    End Interface
    Partial Public Class LocalizedField
        Inherits System.Attribute
    End Class
    Partial Public Class MyMessageBox
    End Class
    Partial Public Class PackageInfo
    End Class
    ' The names of one kind share its value: a fixture (Asset, Module, pFixture), a model (Block,
    ' Model, p3dModel), a material (Material, MaterialLibrary, PBRMaterial, pMaterial).
    Public Enum PackageType
        [Object]
        Asset
        Block
        Material
        MaterialLibrary = Material
        Model = Block
        [Module] = Asset
        p3dModel = Block
        PBRMaterial = Material
        pFixture = Asset
        pMaterial = Material
        Thumbnail
    End Enum
    Partial Public Class ProjectRessourceUsage
    End Class
    Partial Public Class SpaceMouseDeltas
    End Class
    Partial Public Class T3D_MH_Frame
    End Class
    Partial Public Class T3D_MH_Head
    End Class
    Partial Public Class TAirShooter
    End Class
    Partial Public Class TAnchorObject
    End Class
    Partial Public Class TAnimationWheel
    End Class
    Partial Public Class TAreaLight
    End Class
    Partial Public Class TAssimpImporter
    End Class
    Partial Public Class TBaseConnector
    End Class
    Partial Public Class TBaseGroup
    End Class
    Partial Public Class TBaseProject
    End Class
    Partial Public Class TBaseRepositoryObject
    End Class
    Partial Public Class TBoneAnimation
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TBulbMaterial
    End Class
    Public Enum TCameraRotationMode
        Camera
        CursorPos
        SelectedObject
        WorldCenter
    End Enum
    Partial Public Class TCircleSpline
    End Class
    Partial Public Class TDebug
    End Class
    Partial Public Class TDistributor
    End Class
    Partial Public Class TDynamicsWheel
    End Class
    Partial Public Class TEditor
    End Class
    Partial Public Class TEffectEmitter
    End Class
    Partial Public Class TEffectParticles
    End Class
    Public Enum TerrainTexturingMode
        Paint
        [Erase]
    End Enum
    Public Enum TerrainToolMode
        Flatten
        Lower
        Raise
        Smooth
        TerrainToolmode_none
        Unevern
    End Enum
    Partial Public Class TEvent
    End Class
    Public Enum TextureMapping
        UV
        UV_Projected
        UV_Projected2
    End Enum
    Partial Public Class TFixtureHangTool
    End Class
    Partial Public Class TFixtureHangtoolEntry
    End Class
    Partial Public Class TFlameFountainObject
    End Class
    Partial Public Class TFormulaSpline
    End Class
    Partial Public Class TFrontalTextureMapper
    End Class
    Partial Public Class TFullScreenRenderView
    End Class
    Partial Public Class THashing
    End Class
    Partial Public Class THingeAxis
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TLibraryDragObject
    End Class
    Public Enum TLightType
        DMX
    End Enum
    Partial Public Class TMain3DRenderPath
    End Class
    Partial Public Class TManualFramingShutters
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TMassCrowd
    End Class
    Partial Public Class TMeshPainterItem
    End Class
    Partial Public Class TModelAsset
    End Class
    Partial Public Class TMotorObject
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TMoveMotor
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TOmniLight
    End Class
    Partial Public Class TPackageFile
    End Class
    Partial Public Class TParticleEmitter
    End Class
    Partial Public Class TPBRMaterial
    End Class
    Partial Public Class TPhotometricInfo
    End Class
    Partial Public Class TPlanarReflector
    End Class
    Partial Public Class TProject
        Inherits Global.V3D.TBaseProject
    End Class
    Partial Public Class TPump
    End Class
    Partial Public Class TRectangleSpline
    End Class
    Partial Public Class TRenderSettings
    End Class
    Partial Public Class TRenderView
    End Class
    Partial Public Class TSelectionManager
    End Class
    Partial Public Class TStarSpline
    End Class
    Partial Public Class TTerrainLayer
    End Class
    Partial Public Class TTerrainMeshPainter
    End Class
    Partial Public Class TTerrainTexturePainter
    End Class
    Partial Public Class TTerrainTool
    End Class
    ' The tool menus' items carry these numbers as their Tag (Move 0 to FrontalMappingTool 14).
    Public Enum TToolType
        Move
        Rotate
        Scale
        TerrainTool
        TerrainTexturePainter
        TerrainMeshPainter
        SplineTool
        PlaceCircle
        PlaceRectangle
        PlaceStar
        PlaceFormulaSpline
        HotTrack
        ttSplineTool
        FixtureHangTool
        FrontalMappingTool
        BackgroundImage
        Fixture_Selection
    End Enum
    Partial Public Class TTranslationTextItem
    End Class
    Partial Public Class TTruss
    End Class
    Partial Public Class TV3DEngine
    End Class
    Partial Public Class TValve
    End Class
    Partial Public Class TVideoWallMaterial
    End Class
    Partial Public Class TWaterMaterial
    End Class
    Partial Public Class TWaterParticles
    End Class
    Partial Public Class TZoomFountainObject
    End Class
    Public Enum WheelType
        Color
        Effect
        Gobo
    End Enum
End Namespace

Namespace V3D.Helper
    Partial Public Class BassAudio
    End Class
    Partial Public Class MyHelper
    End Class
End Namespace

Namespace V3D.Meshes
    Partial Public Class TBaseMesh
    End Class
End Namespace

Namespace V3D.Objects
    ' Referenced in a few files as Rentelin.V3D.Objects.*: one namespace only, so that files
    ' importing Rentelin.V3D still find V3D.Objects as "Objects".
    Public Enum ConnectorType
        Input
        InputConnector
        OutputConnector
    End Enum
    Partial Public Class TLightConnector
    End Class
    Partial Public Class TPowerConnector
    End Class
    Partial Public Class TWaterConnector
    End Class
    Public Enum DistributorType
        Data
        Light
        Strom
        Water
    End Enum
    Partial Public Class T3DCube
    End Class
    Partial Public Class T3DCylinder
    End Class
    Partial Public Class T3DDisc
    End Class
    Partial Public Class T3DExtrudeNurbs
    End Class
    Partial Public Class T3DLoftNurbs
    End Class
    Partial Public Class T3DModel
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class T3DPlane
    End Class
    Partial Public Class T3DSphere
    End Class
    Partial Public Class T3DSweepNurbs
    End Class
    Partial Public Class T3DTube
    End Class
    Partial Public Class TAtmosphere
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TBarndoors
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TBillboard
    End Class
    Partial Public Class TCameraSelector
    End Class
    Partial Public Class TDepenceObject
    End Class
    Partial Public Class TFixture
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TFountainObject
    End Class
    Partial Public Class TGeoCorrection
    End Class
    Partial Public Class TLayer
    End Class
    Partial Public Class TLight
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TMultiPropertyDescriptor
    End Class
    Partial Public Class TNozzleCharacteristic
    End Class
    Partial Public Class TNozzleHeightInfo
    End Class
    Partial Public Class TNullObject
        Inherits Global.V3D.Objects.TDepenceObject
    End Class
    Partial Public Class TReflectionProbe
    End Class
    Partial Public Class TRTSCamera
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TSpline3D
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TTerrain
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TVideoProjector
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TWheelObject
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TWheelSlot
    End Class
    Partial Public Class TWheelSlotList
    End Class
End Namespace

Namespace V3D.Photometrics
    Partial Public Class TPhotometricList
    End Class
End Namespace

Namespace Rentelin.V3D
    Partial Public Class HSVColor
    End Class
    Partial Public Class TTemplateGenerator
    End Class
End Namespace


