' Holds export settings for video output. A base class keeps frame size, frame rate, name and
' panorama mode, and four subclasses add format details for an H.264 MP4 file or a JPEG, PNG or
' BMP image sequence. Each subclass constructor sets VideoEncoding and supplies its own file
' extension, dialog filter string and readable summary. Settings persist as attributes on one XML
' node: the base ToXML and FromXML handle the shared values, and subclass overrides call the base
' first before handling their own. Clone gives a shallow memberwise copy of whichever subclass it
' is called on.
Imports Rentelin.Shared

Public MustInherit Class EncodingSettings
    Implements IXML, ICloneable


    ''' <summary>
    ''' This is a public field rather than a property; each subclass constructor sets it, and
    ''' FromXML overwrites it from the Encoding attribute, so a loaded node can carry a value other
    ''' than the one the constructor chose.
    ''' </summary>
    Public VideoEncoding As VideoEncoding
    Public Property PanoramaMode As PanoramaMode = PanoramaMode.None
    ''' <summary>
    ''' Returns a summery text of the current encoder settings as string
    ''' </summary>
    ''' <returns></returns>
    Public MustOverride Function GetSummery(FullLength As Double) As String

    ''' <summary>
    ''' Returns the file extension (.MP4)
    ''' </summary>
    ''' <returns></returns>
    Public MustOverride Function GetFileExt() As String


    ''' <summary>
    ''' Returns the file filter (H264 MP4 Video|*.mp4)
    ''' </summary>
    ''' <returns></returns>
    Public MustOverride Function GetFileFilter() As String

    ''' <summary>
    ''' Frame size is in pixels, and every GetSummery prints it first as width x height.
    ''' </summary>
    Public Property Video_FrameWidth As Integer = 1920
    Public Property Video_FrameHeight As Integer = 1080
    Public Property Video_FPS As Globals.TimeCodeResolution = Globals.TimeCodeResolution.TC25

    Public Property Name As String = "Userdefined"
    ''' <summary>
    ''' ToXML does not write this flag and FromXML does not read it, so it survives a Clone but not
    ''' a save and load.
    ''' </summary>
    Public Property Userdefined As Boolean = False

    ''' <summary>
    ''' Returning Name makes the object show its preset name wherever it is converted to text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return (Me.Name)
    End Function

    ''' <summary>
    ''' Writes each setting as an attribute on the given node; the attribute names here must match
    ''' those read in FromXML, and subclasses call this first before adding their own.
    ''' </summary>
    Public Overridable Sub ToXML(ByVal n As System.Xml.XmlNode) Implements IXML.ToXML
        XMLIO.AddAttribute(n, "Encoding", Me.VideoEncoding, Nothing)
        XMLIO.AddAttribute(n, "Name", Me.Name, Nothing)


        XMLIO.AddAttribute(n, "Video_FrameWidth", Me.Video_FrameWidth, Nothing)
        XMLIO.AddAttribute(n, "Video_FrameHeight", Me.Video_FrameHeight, Nothing)
        XMLIO.AddAttribute(n, "Video_FPS", Me.Video_FPS, Nothing)


        XMLIO.AddAttribute(n, "PanoramaMode", Me.PanoramaMode, Nothing)

    End Sub


    ''' <summary>
    ''' Reads back into the existing object, so the caller must first create the subclass that
    ''' matches the stored node; base values load before any subclass values.
    ''' </summary>
    Public Overridable Sub FromXML(ByVal n As System.Xml.XmlNode) Implements IXML.FromXML
        XMLIO.GetAttribute(n, "Encoding", Me.VideoEncoding)
        XMLIO.GetAttribute(n, "Name", Me.Name)


        XMLIO.GetAttribute(n, "Video_FrameWidth", Me.Video_FrameWidth)
        XMLIO.GetAttribute(n, "Video_FrameHeight", Me.Video_FrameHeight)
        XMLIO.GetAttribute(n, "Video_FPS", Me.Video_FPS)


        XMLIO.GetAttribute(n, "PanoramaMode", Me.PanoramaMode)
    End Sub

    ''' <summary>
    ''' MemberwiseClone copies every field of the runtime subclass as is, so the result can be cast
    ''' back to that subclass; reference-type fields would be shared, not copied.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function
End Class

''' <summary>
''' H.264 settings for an .mp4 file, adding profile, level, rate control and bitrates for video,
''' plus AAC options for audio.
''' </summary>
Public Class H264Settings
    Inherits EncodingSettings


    Public Sub New()
        Me.VideoEncoding = VideoEncoding.H264
    End Sub

    Public Property Video_Profile As VisioForge.Types.VFH264Profile = VisioForge.Types.VFH264Profile.H264ProfileMain
    Public Property Video_Level As VisioForge.Types.VFH264Level = VisioForge.Types.VFH264Level.H264Level4_0
    Public Property Video_BitrateEncoding As VisioForge.Types.VFMFCommonRateControlMode = VisioForge.Types.VFMFCommonRateControlMode.VFMFCommonRateControlMode_VBR_IConstrainedQuality_Peak
    ''' <summary>
    ''' Bitrates are in MBit/s, as GetSummery prints them; AvgBitrate also drives the file-size
    ''' estimate, while MaxBitrate only appears in the VBR text.
    ''' </summary>
    Public Property Video_AvgBitrate As Integer = 2
    Public Property Video_MaxBitrate As Integer = 4


    Public Property Audio_Enabled As Boolean = True
    Public Property Audio_AACVersion As VisioForge.Types.VFAACVersion = VisioForge.Types.VFAACVersion.VFAACVersion_MPEG4
    Public Property Audio_ObjectType As VisioForge.Types.VFAACObject = VisioForge.Types.VFAACObject.VFAACObject_LowComplexity
    ''' <summary>
    ''' Audio bitrate is in KBit/s, as the summary text labels it.
    ''' </summary>
    Public Property Audio_Bitrate As Integer = 256
    Public Property Audio_Output As VisioForge.Types.VFAACOutput = VisioForge.Types.VFAACOutput.VFAACOutput_Raw

    ''' <summary>
    ''' The base attributes go first via MyBase, then the H.264 ones on the same node.
    ''' </summary>
    Public Overrides Sub ToXML(ByVal n As System.Xml.XmlNode)
        MyBase.ToXML(n)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Video_Profile", Me.Video_Profile, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Video_Level", Me.Video_Level, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Video_BitrateEncoding", Me.Video_BitrateEncoding, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Video_AvgBitrate", Me.Video_AvgBitrate, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Video_MaxBitrate", Me.Video_MaxBitrate, Nothing)

        Rentelin.Shared.XMLIO.AddAttribute(n, "Audio_Enabled", Me.Audio_Enabled, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Audio_AACVersion", Me.Audio_AACVersion, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Audio_ObjectType", Me.Audio_ObjectType, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Audio_Bitrate", Me.Audio_Bitrate, Nothing)
        Rentelin.Shared.XMLIO.AddAttribute(n, "Audio_Output", Me.Audio_Output, Nothing)
    End Sub

    Public Overrides Sub FromXML(ByVal n As System.Xml.XmlNode)
        ' Follows the same order as ToXML, so base values load first.
        MyBase.FromXML(n)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Video_Profile", Me.Video_Profile)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Video_Level", Me.Video_Level)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Video_BitrateEncoding", Me.Video_BitrateEncoding)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Video_AvgBitrate", Me.Video_AvgBitrate)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Video_MaxBitrate", Me.Video_MaxBitrate)

        Rentelin.Shared.XMLIO.GetAttribute(n, "Audio_Enabled", Me.Audio_Enabled)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Audio_AACVersion", Me.Audio_AACVersion)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Audio_ObjectType", Me.Audio_ObjectType)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Audio_Bitrate", Me.Audio_Bitrate)
        Rentelin.Shared.XMLIO.GetAttribute(n, "Audio_Output", Me.Audio_Output)
    End Sub


    Public Overrides Function GetFileExt() As String
        Return ".mp4"
    End Function

    Public Overrides Function GetFileFilter() As String
        Return "H264 MP4 Video|*.mp4"
    End Function
    ''' <summary>
    ''' Returns a summery text of the current encoder settings as string
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetSummery(FullLength As Double) As String

        Dim s As String = ""

        s &= Me.Video_FrameWidth & "x" & Me.Video_FrameHeight & ", "
        s &= Globals.TimecodeHelper.FramerateToString(Me.Video_FPS) & ", "

        ' The duration is always built at TC25 resolution, whatever Video_FPS holds.
        Dim duration As New Globals.TTimeCode(FullLength, Globals.TimeCodeResolution.TC25)

        s &= duration.ToFullTimecodeString() & ", "

        ' Only CBR gets the single-rate text; every other rate-control mode, including the default
        ' constrained VBR, is reported as VBR with a target and a maximum.
        Select Case Me.Video_BitrateEncoding
            Case VisioForge.Types.VFMFCommonRateControlMode.VFMFCommonRateControlMode_CBR
                s &= "Constant Bitrate, " & Me.Video_AvgBitrate & "MBit/s, "
            Case Else
                s &= "VBR, Target " & Me.Video_AvgBitrate & " MBit/s, Max: " & Me.Video_MaxBitrate & " MBit/s, "
        End Select

        If Me.Audio_Enabled = True Then

            ' AAC versions other than MPEG-4 and MPEG-2 add nothing to the text, and the same
            ' holds below for outputs other than RAW and DTS.
            Select Case Me.Audio_AACVersion
                Case VisioForge.Types.VFAACVersion.VFAACVersion_MPEG4
                    s &= "MPEG-4, "
                Case VisioForge.Types.VFAACVersion.VFAACVersion_MPEG2
                    s &= "MPEG-2, "
            End Select

            Select Case Me.Audio_Output
                Case VisioForge.Types.VFAACOutput.VFAACOutput_Raw
                    s &= "RAW, "
                Case VisioForge.Types.VFAACOutput.VFAACOutput_DTS
                    s &= "DTS, "
            End Select

            ' The sample rate and channel layout are fixed text, not taken from any setting.
            s &= Me.Audio_Bitrate & " KBit/s, 44100Hz Stereo"
        Else
            s &= "No Audio"
        End If

        'Estimation of file - size
        '#1 Bitrate
        Dim FullSizeInMByte As Double = ((Me.Video_AvgBitrate * 1000000) / 8) / 1024 / 1024 * FullLength

        s &= vbNewLine
        ' The estimate uses only Video_AvgBitrate: MBit/s times 1000000, divided by 8, gives
        ' bytes, then two divisions by 1024 give MiB per unit of FullLength. For example, 2 MBit/s
        ' gives 250000 bytes, which is 0.2384 MiB, and with FullLength 600 that is about 143.05,
        ' which CInt rounds to 143 MB. Audio is not counted, and Video_AvgBitrate * 1000000 is
        ' Integer arithmetic, so it stays in range only up to 2147.
        s &= "Estimated Filesize: " & CInt(FullSizeInMByte) & " MB"
        Return s
    End Function
End Class


''' <summary>
''' Image-sequence output where only the base settings apply; GetSummery ignores FullLength and
''' gives only size, format and frame rate.
''' </summary>
Public Class JPEGEncodingSettings

    Inherits EncodingSettings

    Public Sub New()
        VideoEncoding = VideoEncoding.JPEG
    End Sub

    ''' <summary>
    ''' Returns the file extension (.jpg)
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetFileExt() As String
        Return ".jpg"
    End Function


    ''' <summary>
    ''' Returns the file filter (JPEG Image Sequence|*.jpg)
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetFileFilter() As String
        Return "JPEG Image Sequence|*.jpg"
    End Function


    ''' <summary>
    ''' Returns a summery text of the current encoder settings as string
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetSummery(FullLength As Double) As String

        Return Me.Video_FrameWidth & "x" & Me.Video_FrameHeight & ", JPEG Image Sequence, " & Globals.TimecodeHelper.FramerateToString(Me.Video_FPS)

    End Function
End Class


''' <summary>
''' Same shape as the JPEG class, but for .png files.
''' </summary>
Public Class PNGEncodingSettings
    Inherits EncodingSettings

    Public Sub New()
        VideoEncoding = VideoEncoding.PNG
    End Sub

    ''' <summary>
    ''' Returns the file extension (.png)
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetFileExt() As String
        Return ".png"
    End Function

    ''' <summary>
    ''' Returns the file filter (PNG Image Sequence|*.png)
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetFileFilter() As String
        Return "PNG Image Sequence|*.png"
    End Function


    ''' <summary>
    ''' Returns a summery text of the current encoder settings as string
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetSummery(FullLength As Double) As String

        Return Me.Video_FrameWidth & "x" & Me.Video_FrameHeight & ", PNG Image Sequence, " & Globals.TimecodeHelper.FramerateToString(Me.Video_FPS)

    End Function
End Class

''' <summary>
''' Same shape as the JPEG class, but for .bmp files.
''' </summary>
Public Class BMPEncodingSettings
    Inherits EncodingSettings

    Public Sub New()
        VideoEncoding = VideoEncoding.BMP
    End Sub

    ''' <summary>
    ''' Returns the file extension (.bmp)
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetFileExt() As String
        Return ".bmp"
    End Function

    ''' <summary>
    ''' Returns the file filter (Bitmap Image Sequence|*.bmp)
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetFileFilter() As String
        Return "Bitmap Image Sequence|*.bmp"
    End Function

    ''' <summary>
    ''' Returns a summery text of the current encoder settings as string
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function GetSummery(FullLength As Double) As String

        Return Me.Video_FrameWidth & "x" & Me.Video_FrameHeight & ", BMP Image Sequence, " & Globals.TimecodeHelper.FramerateToString(Me.Video_FPS)

    End Function
End Class
