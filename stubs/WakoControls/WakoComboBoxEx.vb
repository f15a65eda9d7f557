' Stand-in for the maker's combo box: shows OnBackColor while it has the focus, OutBackColor when it loses it.
Namespace WakoCombBoxEx
    Public Class WakoComboBoxEx
        Inherits System.Windows.Forms.ComboBox

        Public Property OnBackColor As System.Drawing.Color = System.Drawing.Color.White
        Public Property OutBackColor As System.Drawing.Color = System.Drawing.Color.White

        Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
            Me.BackColor = OnBackColor
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
            Me.BackColor = OutBackColor
            MyBase.OnLostFocus(e)
        End Sub
    End Class
End Namespace
