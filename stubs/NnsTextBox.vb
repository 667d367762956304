' Stand-in for the maker's NnsTextBox control library (not served by any registry):
' a TextBox whose NnsMaxByte limits the input in Shift_JIS bytes.
Namespace NnsTextBox

    Public Class NnsTextBox
        Inherits TextBox

        Private Shared ReadOnly mSjis As Encoding = Encoding.GetEncoding(932)

        ''' <summary>Most Shift_JIS bytes the text may hold; 0 is no limit.</summary>
        Public Property NnsMaxByte As Integer

        ''' <summary>True while the text breaks the NnsMaxByte limit.</summary>
        Public ReadOnly Property NnsErrValue As Boolean
            Get
                Return NnsMaxByte > 0 AndAlso mSjis.GetByteCount(Text) > NnsMaxByte
            End Get
        End Property

        ''' <summary>Tab reaches KeyDown like Enter; both then move to the next box (Shift: the one before).</summary>
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return (keyData And Keys.KeyCode) = Keys.Tab OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                FindForm()?.SelectNextControl(Me, Not e.Shift, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If NnsMaxByte > 0 AndAlso Not Char.IsControl(e.KeyChar) Then
                Dim rest As String = Text.Remove(SelectionStart, SelectionLength)
                If mSjis.GetByteCount(rest & e.KeyChar) > NnsMaxByte Then
                    e.Handled = True
                End If
            End If
            MyBase.OnKeyPress(e)
        End Sub

    End Class

End Namespace
