' Working replacement for the engine's small shared types (Globals): time codes, DMX addresses,
' the show-time base class, program flags and the property-grid attributes.

Namespace Globals

    Public Class TimecodeHelper
        Public Shared Function FramerateToString(resolution As TimeCodeResolution) As String
            If resolution = TimeCodeResolution.Sample_48000Hz_30fps_1980 Then Return "48kHz"
            Return CInt(resolution) & " fps"
        End Function
    End Class

    ' A point in time, shown as hours:minutes:seconds:frames at a frame rate.
    Partial Public Class TTimeCode
        Private ReadOnly mSeconds As Double
        Private ReadOnly mResolution As TimeCodeResolution

        ' An empty time code: no time was given (for example, an input dialog was cancelled).
        Public Sub New()
            mResolution = TimeCodeResolution.TC_30
            Empty = True
        End Sub

        Public Sub New(seconds As Double, resolution As TimeCodeResolution)
            mSeconds = Math.Max(0, seconds)
            mResolution = resolution
        End Sub

        Public ReadOnly Property Empty As Boolean

        Public ReadOnly Property Resolution As TimeCodeResolution
            Get
                Return mResolution
            End Get
        End Property

        Public ReadOnly Property TotalSeconds As Double
            Get
                Return mSeconds
            End Get
        End Property

        Public Function ToFullTimecodeString() As String
            Dim fps As Integer = If(mResolution = TimeCodeResolution.Sample_48000Hz_30fps_1980, 30, CInt(mResolution))
            Dim whole As Long = CLng(Math.Floor(mSeconds))
            Dim frames As Integer = CInt(Math.Floor((mSeconds - whole) * fps))
            Return String.Format("{0:00}:{1:00}:{2:00}:{3:00}", whole \ 3600, (whole \ 60) Mod 60, whole Mod 60, frames)
        End Function

        Public Overrides Function ToString() As String
            Return ToFullTimecodeString()
        End Function
    End Class

    ' A DMX address: universe (line, from 0) and channel (1 to 512).
    Partial Public Class TDMXAddress
        Public Property DMXLine As Integer
        Public Property DMXChannel As Integer

        Public Sub New(line As Integer, channel As Integer)
            DMXLine = line
            DMXChannel = channel
        End Sub

        ' From an absolute address counted from 1 over all universes (513 is line 1, channel 1).
        Public Sub New(absoluteAddress As Integer)
            Me.New((absoluteAddress - 1) \ 512, (absoluteAddress - 1) Mod 512 + 1)
        End Sub
    End Class

    ' Base of the show objects (sequences, tracks, profiles, players), known by their GUID.
    Partial Public Class TBaseShowTime
        Public Property GUID As Guid = Guid.NewGuid
    End Class

    ' Objects the hierarchy tree gives their place among their siblings.
    Partial Public Interface IOrderableObject
        Property Order As Integer
    End Interface

    ' Flags of the running program.
    Partial Public Class TGlobal
        Public Shared Property IsFixtureBuilder As Boolean
        Public Shared Property ControlModeOnly As Boolean
        Public Shared Property FixtureBuilderDMXDisabled As Boolean
        ' The form the program started with.
        Public Shared Property StartForm As Form
    End Class

    Partial Public Class TSetting_Programmer
        Public Enum DISPLAY_PROGRAMMERGRIDVALUES
            LOGICAL
            DMX
        End Enum
        Public Enum DISPLAY_TYPES
            FixtureName
            UserPositions
        End Enum
        Public Enum PROGRAMMER_FIXTURE_ID_TYPES
            Identifier
            DMX_Address
        End Enum
    End Class

    ' Attributes the property grid reads from the engine's properties.

    Partial Public Class DependingBrowsable
        ' The row shows only while this boolean property is True (False when Inverted).
        Public Property DependingProperty As String
        Public Property Inverted As Boolean
    End Class

    Partial Public Class DependingEnumBrowsable
        ' The row shows only while the flags of this enum property lie in EnumValue.
        Public Property DependingProperty As String
        Public Property EnumValue As Integer
    End Class

    Partial Public Class UseNumEditor
        Public Property MinValue As Double
        Public Property MaxValue As Double = 100
        Public Property UnitText As String = ""
        Public Property UseMeasurement As Boolean
        Public Property Increment As Double = 1
        Public Property DecimalPlaces As Integer
        Public Property Offset As Double
    End Class

    Partial Public Class UseVectorNumEditor
        Public Property MinValue As Double
        Public Property MaxValue As Double = 100
        Public Property UnitText As String = ""
        Public Property UseMeasurement As Boolean
        Public Property Increment As Double = 1
        Public Property DecimalPlaces As Integer
    End Class

    Partial Public Class UseListIndexSelector
        Public Property ListProperty As String
    End Class

    Partial Public Class UseUseListIndexSelectorForObjects
        Public Property ListProperty As String
    End Class

    Partial Public Class UseButtonEditorCallMethod
        Public Property ButtonText As String = ""
        Public Property MethodName As String = ""
        Public Property OncePerObejct As Boolean
    End Class

    Partial Public Class UseFramingShutterControl
        Public Property Barndoors As Boolean
    End Class

End Namespace
