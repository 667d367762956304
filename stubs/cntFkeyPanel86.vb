' Stand-in for the maker's cntFkeyPanel86 function-key panel (not served by any registry):
' 24 keys in pages of 12, a message line and a progress bar.
Namespace cntFkeyPanel86

    Public Class cntFkeyPanel86
        Inherits UserControl

        Public Event cntFkey_Down(ByVal e As Integer)

        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPintPbar(1) As Integer
        Public mcntFPstrMsg As String = ""

        Private ReadOnly mbtnKey(12) As Button
        Private ReadOnly mlblMsg As New Label
        Private ReadOnly mPbar As New ProgressBar
        Private mintPage As Integer = 0

        Public Sub New()
            Size = New Size(796, 99)
            TabStop = False
            mlblMsg.SetBounds(4, 4, 560, 22)
            mlblMsg.ForeColor = Color.Blue
            mPbar.SetBounds(570, 4, 220, 20)
            Controls.Add(mlblMsg)
            Controls.Add(mPbar)
            For i As Integer = 1 To 12
                Dim btn As New Button
                btn.SetBounds(4 + (i - 1) * 66, 32, 62, 60)
                btn.TabStop = False
                btn.Tag = i
                AddHandler btn.Click, AddressOf subKey_Click
                mbtnKey(i) = btn
                Controls.Add(btn)
            Next
            mcntFP_Init()
        End Sub

        ''' <summary>Clears every key and the message line.</summary>
        Public Sub mcntFP_Init()
            For i As Integer = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = SystemColors.Control
                mcntFPcolFColor(i) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
            mintPage = 0
        End Sub

        ''' <summary>1 redraws the keys, 5 shows the message, 6 the progress bar.</summary>
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Select Case intMode
                Case 1
                    subPage_Disp(0)
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                Case 6
                    mPbar.Maximum = Math.Max(mcntFPintPbar(0), 0)
                    mPbar.Value = Math.Min(Math.Max(mcntFPintPbar(1), 0), mPbar.Maximum)
            End Select
            Refresh()
        End Sub

        ''' <summary>Draws the keys of a page: 0 is F1 to F12, 12 is F13 to F24.</summary>
        Private Sub subPage_Disp(ByVal intPage As Integer)
            mintPage = intPage
            For i As Integer = 1 To 12
                Dim n As Integer = mintPage + i
                mbtnKey(i).Text = mcntFPstrL_NAME(n) & vbCrLf & mcntFPstrB_NAME(n)
                mbtnKey(i).BackColor = mcntFPcolBColor(n)
                mbtnKey(i).ForeColor = mcntFPcolFColor(n)
                mbtnKey(i).Enabled = mcntFPintF_FUNC(n)
            Next
        End Sub

        ''' <summary>Raises cntFkey_Down for key n (n + 12 while Shift is held) when that key is usable.</summary>
        Public Sub cntFkey_Down_Chk(ByVal n As Integer)
            If n <= 12 AndAlso (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then n += 12
            subKey_Raise(n)
        End Sub

        Private Sub subKey_Raise(ByVal n As Integer)
            If n >= 1 AndAlso n <= 24 AndAlso mcntFPintF_FUNC(0) AndAlso mcntFPintF_FUNC(n) Then
                RaiseEvent cntFkey_Down(n)
                ' Under Mono a form that showed a modal window gets no Deactivate, so the Shift page ends here
                If Not IsDisposed AndAlso (Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then subPage_Disp(0)
            End If
        End Sub

        Private Sub subKey_Click(sender As Object, e As EventArgs)
            subKey_Raise(mintPage + CInt(CType(sender, Button).Tag))
        End Sub

        ''' <summary>
        ''' While Shift is held down on the form the second page of keys shows, and page 1 again when it is let go.
        ''' </summary>
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If TypeOf Parent Is Form Then
                AddHandler Parent.KeyDown, Sub(s, k) If k.KeyCode = Keys.ShiftKey Then subPage_Disp(12)
                AddHandler Parent.KeyUp, Sub(s, k) If k.KeyCode = Keys.ShiftKey Then subPage_Disp(0)
            End If
        End Sub

    End Class

End Namespace
