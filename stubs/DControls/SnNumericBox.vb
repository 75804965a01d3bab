' Stands in for DControls.SnNumericBox, which can't be had. Working replacement: a NumericUpDown
' (the user types or steps the value; ValueChanged comes from NumericUpDown).
Imports System.Windows.Forms

Namespace DControls

    Public Class SnNumericBox
        Inherits NumericUpDown

        Public Enum Units
            [Integer]
        End Enum

        Private _unit As Units = Units.Integer

        ''' <summary>Held for the callers; the arrows step by Increment.</summary>
        Public Property MoveIncrement As Single = 1

        ''' <summary>Integer shows whole numbers.</summary>
        Public Property Unit As Units
            Get
                Return _unit
            End Get
            Set(value As Units)
                _unit = value
                If value = Units.Integer Then DecimalPlaces = 0
            End Set
        End Property

    End Class

End Namespace
