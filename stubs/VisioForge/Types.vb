' Stands in for the VisioForge video SDK's encoder setting types (VisioForge.Types).
' Plain stand-in: only the enums and values the export settings use; nothing is encoded.

Namespace VisioForge.Types

    Public Enum VFH264Profile
        H264ProfileMain
    End Enum

    Public Enum VFH264Level
        H264Level4_0
    End Enum

    Public Enum VFMFCommonRateControlMode
        VFMFCommonRateControlMode_CBR
        VFMFCommonRateControlMode_VBR_IConstrainedQuality_Peak
    End Enum

    Public Enum VFAACVersion
        VFAACVersion_MPEG4
        VFAACVersion_MPEG2
    End Enum

    Public Enum VFAACObject
        VFAACObject_LowComplexity
    End Enum

    Public Enum VFAACOutput
        VFAACOutput_Raw
        VFAACOutput_DTS
    End Enum

End Namespace
