''' <summary>
''' Six encoding choices, from H264 through BMP, with implicit values 0 to 5.
''' </summary>
Public Enum VideoEncoding
    H264
    JPEG
    VP8
    VP9
    PNG
    BMP
End Enum
