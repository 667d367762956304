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
