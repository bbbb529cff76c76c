'代替部品: 入手できない外部コントロール WakoTextBoxEx の代わり。
'フォーカスがある間は OnBackColor、フォーカスを失うと OutBackColor を背景色にします。
Namespace WakoTextBoxEx

    Public Class WakoTextBoxEx
        Inherits TextBox

        Public Property OnBackColor As Color
        Public Property OutBackColor As Color

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            Me.BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Me.BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
