' Stand-in for the maker's text box control WakoTextBoxEx, which cannot be had: a TextBox whose
' background is OnBackColor while it has the focus and OutBackColor otherwise.
Option Strict On

Namespace Global.WakoTextBoxEx

    Public Class WakoTextBoxEx
        Inherits System.Windows.Forms.TextBox

        Public Property OnBackColor As System.Drawing.Color = System.Drawing.SystemColors.Window
        Public Property OutBackColor As System.Drawing.Color = System.Drawing.SystemColors.Window

        Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
            BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
            BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
