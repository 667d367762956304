Imports System.Reflection
Imports System.Windows.Forms

''' <summary>Starts the program's main form as Sub Main does and answers its message boxes.</summary>
Public Module TestHelper

    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to the next Yes/No question.</summary>
    Public Answer As DialogResult = DialogResult.OK

    ''' <summary>The file name typed into the next save dialog; Nothing cancels it.</summary>
    Public SaveAs As String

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
            Dim owner = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)
            If TypeOf owner?.GetValue(f) Is FileDialog Then
                Dim dlg = owner.GetValue(f)
                Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg)
                If SaveAs Is Nothing Then
                    CType(field("cancelButton"), Button).PerformClick()
                Else
                    CType(field("fileNameComboBox"), ComboBox).Text = SaveAs
                    CType(field("openSaveButton"), Button).PerformClick()
                End If
                SaveAs = Nothing
            End If
            If f.GetType().Name.Contains("MessageBox") Then
                Dim texts = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                    Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))
                Messages.Add(String.Join("|", texts.Where(Function(s) Not String.IsNullOrEmpty(s) AndAlso s <> f.Text)))
                f.DialogResult = If(f.AcceptButton IsNot Nothing AndAlso Answer = DialogResult.OK, DialogResult.OK, Answer)
                Answer = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' The main form, shown as Sub Main shows it, after its Load and Shown ran. onLoad runs right after the form's own
    ''' Load has read the settings and the name lookups, to switch a branch that the sample database holds off.
    ''' </summary>
    Public Function StartForm(Optional onLoad As Action(Of mFrmSYOHN_Out_KC) = Nothing) As mFrmSYOHN_Out_KC
        Messages.Clear()
        If mTimer Is Nothing Then
            mTimer = New Timer With {.Interval = 50}
            mTimer.Start()
        End If
        Dim frm As New mFrmSYOHN_Out_KC
        If onLoad IsNot Nothing Then AddHandler frm.Load, Sub() onLoad(frm)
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

    ''' <summary>Presses function key n as the form's KeyDown does, and lets the form work.</summary>
    Public Sub PressKey(frm As Form, n As Integer, Optional ms As Integer = 1500)
        Ctl(Of cntFkeyPanel86.cntFkeyPanel86)(frm, "CntFP").cntFkey_Down_Chk(n)
        Pump(ms)
    End Sub

End Module
