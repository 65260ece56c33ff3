Namespace NnsTextBox

    ''' <summary>
    ''' The input box: digits only in numeric mode, a length limit in Shift_JIS bytes, select all
    ''' on entry and Enter to the next control.
    ''' </summary>
    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE
            NORMAL
        End Enum

        Public Enum USE_MODE
            NORMAL_MODE
            NUMERIC_ALL_MODE
        End Enum

        ''' <summary>
        ''' NnsMaxByte counts Shift_JIS bytes, not characters: a half-width letter takes 1 byte and
        ''' a kana or kanji takes 2, so a limit of 4 admits "ABCD" or "あい" but not "あいA".
        ''' </summary>
        Private Shared ReadOnly mencSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

        Public Property NnsCharMode As CHAR_MODE
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String
        ''' <summary>
        ''' The default of 32767 bytes applies until a caller sets a smaller limit.
        ''' </summary>
        Public Property NnsMaxByte As Integer = 32767
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE
        Public Property NnsMsg As String
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) Then
                ' This is the text as it would read after the key: the selection is removed and
                ' the typed character put in its place. Control characters such as Backspace skip
                ' both checks, and pasted text never comes through here.
                Dim strNew As String = Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)
                ' Char.IsDigit also accepts full-width digits, and each of those costs 2 bytes
                ' against NnsMaxByte.
                If NnsMode = USE_MODE.NUMERIC_ALL_MODE AndAlso Not Char.IsDigit(e.KeyChar) Then
                    e.Handled = True
                ElseIf mencSJIS.GetByteCount(strNew) > NnsMaxByte Then
                    e.Handled = True
                End If
            End If
            ' The base is called even for a rejected key, so KeyPress subscribers still see it,
            ' with Handled already True.
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            ' The base runs first, so Enter event handlers run before the text is selected.
            MyBase.OnEnter(e)
            If NnsSelAll Then
                SelectAll()
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If NnsNextFocus AndAlso e.KeyCode = Keys.Enter Then
                ' This moves forward in tab order and wraps to the first control. FindForm gives
                ' Nothing when the box is not on a form, and this line would then throw.
                FindForm().SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            End If
        End Sub

    End Class

End Namespace
