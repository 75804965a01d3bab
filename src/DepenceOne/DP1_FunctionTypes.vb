' Lists function kinds under DepenceOne; members take implicit values counting up from zero, so
' Unknow is 0 and Lime is 37.
Namespace DepenceOne
Public Enum DP1_FunctionTypes
    Unknow
    Pan
    Tilt
    Red
    Green
    Blue
    Cyan
    Magenta
    Yellow
    Index
    Rotate
    Funct
    Dimmer
    Shutter
    Iris
    Zoom
    Frost
    Focus
    OnOff
    Power
    Valve
    Bypass
    Supply
    Speed
    White
    Amber
    CamScene
    Pattern
    PatSpeed
    WheelSlot
    Video
    Fire
    Laser
    Prism
    PrismRotation
    xPan
    xTilt
    Lime
End Enum
End Namespace
