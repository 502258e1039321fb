' Stand-in for the maker's WakoTextBoxEx control library (not to be had): a TextBox that takes
' OnBackColor while it has the focus and OutBackColor when it loses it.
Namespace WakoTextBoxEx
    Public Class WakoTextBoxEx
        Inherits System.Windows.Forms.TextBox

        Public Property OnBackColor As System.Drawing.Color = System.Drawing.Color.LemonChiffon
        Public Property OutBackColor As System.Drawing.Color = System.Drawing.Color.White

        Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
            Me.BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
            Me.BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
