Imports System.Reflection
Imports System.Windows.Forms

''' <summary>Starts the program's main form as Sub Main does and answers its message boxes.</summary>
Public Module TestHelper

    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to the next Yes/No question.</summary>
    Public Answer As DialogResult = DialogResult.OK

    Private WithEvents mTimer As Timer

    ''' <summary>Lets the form handle its events for a while; message boxes are read and closed.</summary>
    Public Sub Pump(Optional ms As Integer = 300)
        Dim t = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") Then
                Dim texts = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                    Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))
                Messages.Add(String.Join("|", texts.Where(Function(s) Not String.IsNullOrEmpty(s) AndAlso s <> f.Text)))
                f.DialogResult = If(f.AcceptButton IsNot Nothing AndAlso Answer = DialogResult.OK, DialogResult.OK, Answer)
                Answer = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>The main form, shown as Sub Main shows it, after its Load and Shown ran.</summary>
    Public Function StartForm() As mFrmSYOHN_Out_KC
        Messages.Clear()
        If mTimer Is Nothing Then
            mTimer = New Timer With {.Interval = 50}
            mTimer.Start()
        End If
        Dim frm As New mFrmSYOHN_Out_KC
        frm.Show()
        Pump(1500)
        Return frm
    End Function

    ''' <summary>A member of the form by its name (the designer's controls are private or Friend).</summary>
    Public Function Ctl(Of T)(frm As Form, name As String) As T
        Const flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = frm.GetType().GetProperty(name, flags)
        Return CType(If(p IsNot Nothing, p.GetValue(frm), frm.GetType().GetField(name, flags).GetValue(frm)), T)
    End Function

End Module
