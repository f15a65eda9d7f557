' Stand-in for the maker's text box: shows OnBackColor while it has the focus, OutBackColor when it loses it.
Namespace WakoTextBoxEx
    Public Class WakoTextBoxEx
        Inherits System.Windows.Forms.TextBox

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
