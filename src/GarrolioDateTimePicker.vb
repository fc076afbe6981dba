Namespace GarrolioDateTimePicker

    ''' <summary>
    ''' Adds nothing, so it behaves exactly as the base DateTimePicker.
    ''' </summary>
    Public Class GarrolioDateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
    End Class

End Namespace
