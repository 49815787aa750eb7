Namespace GarrolioTextBox7
    '--------------------------------------------------------------------------------
    '機能：入力中の背景色を切り替えるテキストボックス
    '機能説明：フォーカスがある間はOnBackColor，フォーカスを失うとOutBackColorで表示する
    '備考：
    '--------------------------------------------------------------------------------
    Public Class GarrolioTextBox7
        Inherits TextBox

        'フォーカスがある間の背景色
        Public Property OnBackColor As Color = Color.White
        'フォーカスを失った時の背景色
        Public Property OutBackColor As Color = Color.White

        ''' <summary>
        ''' OnBackColor is applied before MyBase.OnEnter raises Enter, so any Enter handler already
        ''' sees the focused colour.
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            Me.BackColor = OnBackColor
            MyBase.OnEnter(e)
        End Sub

        ''' <summary>
        ''' Restores OutBackColor before Leave is raised; with both properties left at their White
        ''' defaults the box looks the same focused or not.
        ''' </summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Me.BackColor = OutBackColor
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
