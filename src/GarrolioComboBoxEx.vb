Namespace GarrolioCombBoxEx

    ''' <summary>
    ''' ComboBox whose background is OnBackColor while it has the focus and OutBackColor after.
    ''' </summary>
    Public Class GarrolioComboBoxEx
        Inherits System.Windows.Forms.ComboBox

        ''' <summary>
        ''' Defaults used unless set in the designer or in code before the box is first entered.
        ''' </summary>
        Public Property OnBackColor As System.Drawing.Color = System.Drawing.Color.LemonChiffon
        Public Property OutBackColor As System.Drawing.Color = System.Drawing.Color.White

        ''' <summary>
        ''' Setting the color before MyBase.OnEnter means handlers of the Enter event already see
        ''' OnBackColor.
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
            Me.BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        ''' <summary>
        ''' Set before MyBase.OnLeave, so Leave handlers already see OutBackColor.
        ''' </summary>
        Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
            Me.BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class

End Namespace

Namespace WakoCombBoxEx

    ''' <summary>
    ''' Adds no members; it has the same focus colors and defaults as GarrolioComboBoxEx.
    ''' </summary>
    Public Class WakoComboBoxEx
        Inherits GarrolioCombBoxEx.GarrolioComboBoxEx
    End Class

End Namespace
