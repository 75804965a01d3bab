''' <summary>
''' Contract with a control-type setter and an initializer that takes a Core and a TFixture list.
''' </summary>
Public Interface IProgrammerControl
    Sub SetControlType(ControlType As Globals.PARAMETER_TYPES)

    Sub Init(Core As Core, Fixtures As List(Of V3D.Objects.TFixture))
End Interface
