Namespace WakoTextBoxEx
    '
    ' =============================================================================
    ' 機能      : フォーカスのある間だけ背景色を変えるテキストボックス
    '
    ' 備考      : OnBackColor-フォーカス時の背景色、OutBackColor-フォーカスがない時の背景色
    '
    Public Class WakoTextBoxEx
        Inherits System.Windows.Forms.TextBox

        ''' <summary>
        ''' Neither colour is applied at construction, so BackColor keeps its designer value until
        ''' the first Leave.
        ''' </summary>
        Public Property OnBackColor As Color = Color.LemonChiffon
        Public Property OutBackColor As Color = Color.White

        ''' <summary>
        ''' The colour is set before the base OnEnter runs, so Enter handlers already see
        ''' OnBackColor; Leave restores OutBackColor, not the earlier BackColor.
        ''' </summary>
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
