Namespace cntFkeyPanel86

    ''' <summary>
    ''' The function-key panel: buttons F1..F12, a message line and a progress bar. Every array is
    ''' indexed by the F-key number (0..24).
    ''' </summary>
    Public Class cntFkeyPanel86
        Inherits UserControl

        ''' <summary>
        ''' Each array has 25 slots, 0..24, but only 1..12 have buttons. The other slots matter only
        ''' when a caller passes that number to cntFkey_Down_Chk.
        ''' </summary>
        Public mcntFPintF_FUNC(24) As Boolean                   '有効
        Public mcntFPstrL_NAME(24) As String                    'キー名
        Public mcntFPstrB_NAME(24) As String                    '機能名
        Public mcntFPcolBColor(24) As Color                     '背景色
        Public mcntFPcolFColor(24) As Color                     '文字色
        Public mcntFPstrMsg As String                           'メッセージ
        ''' <summary>
        ''' cntsubFP_Disp(6) clamps the current value to the maximum.
        ''' </summary>
        Public mcntFPintPbar(1) As Integer                      '0:最大値 1:現在値

        Public Event cntFkey_Down(ByVal e As Integer)

        ''' <summary>
        ''' Slot 0 stays Nothing, so the buttons line up with their key numbers.
        ''' </summary>
        Private ReadOnly mbtnFkey(12) As Button
        Private ReadOnly mlblMsg As New Label With {.BorderStyle = BorderStyle.Fixed3D, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly mpbrBar As New ProgressBar

        Public Sub New()
            For intCou As Integer = 1 To 12
                ' This copies the loop value, so each handler keeps its own key number instead of
                ' sharing the loop variable.
                Dim intKey As Integer = intCou
                ' Buttons start disabled and outside the tab order, so they never take focus from
                ' input controls.
                mbtnFkey(intCou) = New Button With {.Enabled = False, .TabStop = False}
                ' Clicks pass through the enable check instead of raising the event directly.
                AddHandler mbtnFkey(intCou).Click, Sub() cntFkey_Down_Chk(intKey)
            Next
            Controls.AddRange(mbtnFkey.Skip(1).ToArray())
            Controls.Add(mlblMsg)
            Controls.Add(mpbrBar)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ' Integer division sets the sizes. With Width 1200 and Height 90, the buttons are
            ' 98×58 at x = 0, 100, …, 1100. The label starts at y 60 and is 798 wide, and the bar
            ' starts at x 800 and is 400 wide.
            Dim intW As Integer = Width \ 12
            For intCou As Integer = 1 To 12
                mbtnFkey(intCou).SetBounds((intCou - 1) * intW, 0, intW - 2, Height * 2 \ 3 - 2)
            Next
            mlblMsg.SetBounds(0, Height * 2 \ 3, Width * 2 \ 3 - 2, Height \ 3)
            mpbrBar.SetBounds(Width * 2 \ 3, Height * 2 \ 3, Width \ 3, Height \ 3)
        End Sub

        ''' <summary>
        ''' This only resets the arrays. Nothing on screen changes until cntsubFP_Disp is called for
        ''' modes 1, 5 and 6.
        ''' </summary>
        Public Sub mcntFP_Init()
            For intCou As Integer = 0 To 24
                mcntFPintF_FUNC(intCou) = False
                mcntFPstrL_NAME(intCou) = ""
                mcntFPstrB_NAME(intCou) = ""
                mcntFPcolBColor(intCou) = SystemColors.Control
                mcntFPcolFColor(intCou) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
        End Sub

        '	-------------------------------------------------------------------------------------------
        '　機能：表示（1:Ｆキー 5:メッセージ 6:プログレスバー）
        '	-------------------------------------------------------------------------------------------
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            ' Any other mode does nothing.
            Select Case intMode
                Case 1
                    For intCou As Integer = 1 To 12
                        With mbtnFkey(intCou)
                            .Text = mcntFPstrL_NAME(intCou) & vbCrLf & mcntFPstrB_NAME(intCou)
                            .BackColor = mcntFPcolBColor(intCou)
                            .ForeColor = mcntFPcolFColor(intCou)
                            ' This flag is also what cntFkey_Down_Chk tests, so a disabled key
                            ' ignores both clicks and direct calls.
                            .Enabled = mcntFPintF_FUNC(intCou)
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                    ' Refresh repaints at once, so the message shows even while the UI thread is
                    ' still busy.
                    mlblMsg.Refresh()
                Case 6
                    mpbrBar.Maximum = mcntFPintPbar(0)
                    ' Maximum is set before Value, and Value is clamped to it, so a current value
                    ' above the maximum does not throw. A negative value would throw.
                    mpbrBar.Value = Math.Min(mcntFPintPbar(1), mcntFPintPbar(0))
                    mpbrBar.Refresh()
            End Select
        End Sub

        ''' <summary>
        ''' Raises cntFkey_Down for key intKey (1..24) when that key is enabled.
        ''' </summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            ' A key outside 0..24 throws IndexOutOfRangeException.
            If mcntFPintF_FUNC(intKey) Then
                RaiseEvent cntFkey_Down(intKey)
            End If
        End Sub

    End Class

End Namespace
