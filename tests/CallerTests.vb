Imports System.Reflection
Imports System.Windows.Forms

''' <summary>F17 設定 and its password, F12 選択 for a calling program, F1 終了 and F3 中止.</summary>
<Collection("UI")>
Public Class CallerTests

    ''' <summary>
    ''' Holds the text the timer types into the next password dialog. The tick handler sets it to
    ''' Nothing once typed, and that Nothing is also what lets the handler act on the settings form
    ''' afterwards.
    ''' </summary>
    Private mstrPassWord As String
    ''' <summary>
    ''' The tick handler sets this to True only when it finds the settings form enabled after the
    ''' password was typed. fncSettings returns it, so a wrong password leaves it False.
    ''' </summary>
    Private mblnSettingsEnabled As Boolean

    ''' <summary>Types mstrPassWord into the password dialog, then notes whether the settings form opened for use and presses its F1.</summary>
    Private Sub subSettings_Tick(sender As Object, e As EventArgs)
        ' The open forms are copied to a list first because setting DialogResult on a modal dialog
        ' closes it, which would change Application.OpenForms while it is being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is clsCommDB.FrmPassWord AndAlso mstrPassWord IsNot Nothing Then
                ' Controls(0) is the password box because FrmPassWord adds txtPassWord first in
                ' its AddRange. Setting DialogResult closes the dialog, and its OnFormClosed then
                ' turns the text into mintPassWord with Val.
                CType(f.Controls(0), TextBox).Text = mstrPassWord
                mstrPassWord = Nothing
                f.DialogResult = DialogResult.OK
            ElseIf TypeOf f Is FrmSYOHN_Out_KC_設定 AndAlso mstrPassWord Is Nothing AndAlso f.Enabled Then
                mblnSettingsEnabled = True
                Ctl(Of cntFkeyPanel86.cntFkeyPanel86)(f, "CntFP").cntFkey_Down_Chk(1)
            End If
        Next
    End Sub

    Private Function fncSettings(strPassWord As String) As Boolean
        Dim frm = StartForm()
        ' This is a Windows Forms timer, so its ticks run on the UI thread, including inside the
        ' message loops of the modal dialogs that F17 opens.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, AddressOf subSettings_Tick
        Try
            mstrPassWord = strPassWord
            mblnSettingsEnabled = False
            tmr.Start()
            PressKey(frm, 17, 3000)
            ' Whether the password was wrong or the tick pressed F1, no settings form may still be
            ' open after the wait.
            Assert.False(Application.OpenForms.OfType(Of FrmSYOHN_Out_KC_設定).Any())
            Return mblnSettingsEnabled
        Finally
            ' The timer is disposed first so it cannot answer dialogs in later tests, and then F1
            ' closes the main form.
            tmr.Dispose()
            PressKey(frm, 1, 300)
        End Try
    End Function

    <Fact>
    Public Sub F17_wrong_password_closes_the_settings_form_with_a_message()
        fncSettings("999")
        Assert.Contains(Messages, Function(m) m.Contains("パスワードが違います"))
    End Sub

    <Fact>
    Public Sub F17_right_password_opens_the_settings_form_and_its_F1_closes_it()
        ' True here means the settings form was reached enabled and closed by its own F1.
        Assert.True(fncSettings("1234"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Caller_gets_the_picked_product_by_F12_and_keeps_its_connection_after_F1()
        Dim objCommDB As New clsCommDB.mclsCommDB
        ' The test opens the connection itself and hands it to the form, so the last assertion can
        ' check that closing the form leaves it open.
        Assert.True(objCommDB.pfc共通開始(Nothing))
        Assert.True(objCommDB.pfcDBOpen())
        Dim frm As New mFrmSYOHN_Out_KC
        frm.CommDB = objCommDB
        frm.mintInMode = 0
        frm.mintInMaster = 10
        frm.mintInKaisya = 1
        frm.mintInTenpo = 2
        ' gintMax画面項目 + 1 entries, so every index from 0 to gintMax画面項目 exists and is on.
        frm.mblnIn有効 = Enumerable.Repeat(True, gintMax画面項目 + 1).ToArray()
        Messages.Clear()
        frm.Show()
        Pump(1500)
        Try
            Assert.StartsWith("商品マスタ検索（　一覧表示　）", Ctl(Of Label)(frm, "lblTITLE").Text)
            Dim dgv = Ctl(Of DataGridView)(frm, "dgvBody")
            ' The expected row count, the code 4901000000068 in the third row (index 2) and its
            ' name all come from the test data for store 2.
            Assert.Equal(5, dgv.Rows.Count)
            dgv.CurrentCell = dgv.Rows(2).Cells(0)
            PressKey(frm, 12)
            Assert.True(frm.mblnOutFlag)
            Assert.Equal(4901000000068, frm.mlngOutCD)
            Assert.Equal("緑茶 ５００ｍｌ", frm.mstrOutNM)
            ' The form either closing or being hidden satisfies this check.
            Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        Finally
            If Not frm.IsDisposed Then PressKey(frm, 1, 300)
        End Try
        ' Unlike the F1 test below, the caller's connection must stay open, and the test closes it
        ' itself.
        Assert.Equal(ConnectionState.Open, objCommDB.mcnnMate.State)
        objCommDB.mcnnMate.Close()
    End Sub

    <Fact>
    Public Sub F3_puts_the_typed_conditions_back_to_their_starting_values()
        Dim frm = StartForm()
        Try
            Dim txtFrom = Ctl(Of TextBox)(frm, "txt06部門From")
            Dim txtName = Ctl(Of TextBox)(frm, "txt28ダミー1From")
            txtFrom.Text = "120"
            txtName.Text = "チョコ"
            Ctl(Of RadioButton)(frm, "rbn1_2").Checked = True
            ' The assertion expects 93015, read as hhmmss, to become "09:30" in the time From box,
            ' with the seconds dropped.
            gintSTART_Time = 93015
            PressKey(frm, 3)
            Assert.Equal("0", txtFrom.Text)
            Assert.Equal("09:30", Ctl(Of TextBox)(frm, "txt02時間From").Text)
            Assert.Equal("", txtName.Text)
            Assert.True(Ctl(Of RadioButton)(frm, "rbn1_1").Checked)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub F1_closes_the_program_and_the_connection_it_opened()
        Dim frm = StartForm()
        PressKey(frm, 1, 300)
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        ' The connection held in gobjCommDB must be closed after F1, in contrast to the caller's
        ' connection above.
        Assert.Equal(ConnectionState.Closed, gobjCommDB.mcnnMate.State)
    End Sub

End Class
