''' <summary>
''' Wraps the form's slider-value control as an Integer property, converting its value on read and
''' clamping any write into the control's Minimum..Maximum range.
''' </summary>
Public Class frmResetSliders

    ''' <summary>
    ''' Clamped to nudSliderVal's Minimum..Maximum (0..254) because out-of-range values throw; 300
    ''' becomes 254.
    ''' </summary>
    Public Property SliderValue() As Integer
        Get
            Return CInt(nudSliderVal.Value)
        End Get
        Set(ByVal value As Integer)
            ' Bounds are checked before assigning, so -5 is stored as Minimum and never reaches
            ' the Value setter directly.
            If value < nudSliderVal.Minimum Then
                nudSliderVal.Value = nudSliderVal.Minimum
            ElseIf value > nudSliderVal.Maximum Then
                nudSliderVal.Value = nudSliderVal.Maximum
            Else
                nudSliderVal.Value = value
            End If
        End Set
    End Property

End Class
