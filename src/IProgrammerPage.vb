''' <summary>
''' Contract for refreshing controls from a TFixture list and handing back a Panel.
''' </summary>
Public Interface IProgrammerPage

    Sub UpdateControls(Fixtures As List(Of V3D.Objects.TFixture))
    Function GetPanel() As Panel

End Interface
