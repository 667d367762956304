Imports System.Reflection
Imports System.Windows.Forms

<Collection("UI")>
Public Class EntryTests

    ''' <summary>True once the lookup dialog was seen open.</summary>
    Private mblnLookupShown As Boolean
    ''' <summary>
    ''' The timer is shared so that the next AnswerLookup call, or a test such as the fixed-store
    ''' one, can stop a timer whose dialog never opened.
    ''' </summary>
    Private Shared mTimer As Timer

    ''' <summary>When the lookup dialog opens, picks row n with its select button (n &lt; 0: presses its cancel button).</summary>
    Private Sub AnswerLookup(n As Integer)
        ' The flag is cleared so that a test sees only whether this call's dialog appeared.
        mblnLookupShown = False
        ' A previous timer is stopped so that two timers cannot both answer the same dialog.
        mTimer?.Stop()
        Dim tm As New Timer With {.Interval = 100}
        mTimer = tm
        AddHandler tm.Tick,
            Sub()
                ' The timer polls every 100 ms. The dialog is shown modally from inside the raised
                ' event, so the tick runs in the dialog's own message loop.
                Dim dlg = Application.OpenForms.OfType(Of clsCommDB.frmMASTER_GET).FirstOrDefault()
                If dlg Is Nothing Then Exit Sub
                ' The timer is stopped before clicking, because the click closes the dialog and a
                ' later tick must not repeat it.
                tm.Stop()
                mblnLookupShown = True
                ' Buttons are found by their captions: "選択" is btnOK, which runs subPick, and "取消"
                ' is btnCancel, whose DialogResult Cancel closes the dialog without setting any
                ' output.
                Dim btn = dlg.Controls.OfType(Of Button).First(Function(b) b.Text = If(n < 0, "取消", "選択"))
                If n >= 0 Then
                    Dim dgv = dlg.Controls.OfType(Of DataGridView).First()
                    ' subPick reads CurrentRow, so the row must be made current before 選択 is
                    ' clicked. It then sets mblnOutFlag, mlngOutCD and mstrOutNM from the row's CD
                    ' and NM cells.
                    dgv.CurrentCell = dgv.Rows(n).Cells(0)
                End If
                btn.PerformClick()
            End Sub
        tm.Start()
    End Sub

    ''' <summary>Raises a protected On… event method of a control as the runtime does.</summary>
    Private Sub Raise(ctl As Control, method As String, e As EventArgs, Optional ms As Integer = 300)
        ' BindingFlags.NonPublic lets GetMethod find protected On… methods inherited from the
        ' Control base classes. Pump then lets the handlers, and any modal dialog they open, run.
        ctl.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {e})
        Pump(ms)
    End Sub

    ''' <summary>Types text into a box and moves the focus on to another box.</summary>
    Private Sub TypeAndLeave(box As TextBox, text As String, nextBox As Control)
        ' The box gets the focus before its text is set, so moving the focus to nextBox afterwards
        ' fires the first box's Leave handling against the new text.
        box.Focus() : Pump(100)
        box.Text = text
        nextBox.Focus() : Pump(300)
    End Sub

    <Fact>
    Public Sub Leaving_a_department_box_shows_its_name_and_the_memo_follows_the_focus()
        Dim frm = StartForm()
        Try
            ' In the test data, department 120 is named 飲料.
            TypeAndLeave(Ctl(Of TextBox)(frm, "txt06部門From"), "120", Ctl(Of TextBox)(frm, "txt08メーカーFrom"))
            Assert.Equal("飲料", Ctl(Of Label)(frm, "lbl06部門NmFrom").Text)
            Assert.StartsWith("メーカーコード", Ctl(Of Label)(frm, "lblMemo1").Text)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub A_To_below_the_From_puts_message_16_on_the_panel_and_keeps_the_focus()
        Dim frm = StartForm()
        Try
            Ctl(Of TextBox)(frm, "txt06部門From").Text = "120"
            ' With From at 120, a To of 110 is below it. The message appears in the panel's
            ' mcntFPstrMsg and the focus returns to the To box.
            TypeAndLeave(Ctl(Of TextBox)(frm, "txt06部門To"), "110", Ctl(Of TextBox)(frm, "txt08メーカーFrom"))
            Assert.Equal("範囲指定が正しくありません。", Ctl(Of cntFkeyPanel86.cntFkeyPanel86)(frm, "CntFP").mcntFPstrMsg)
            Assert.Equal("txt06部門To", frm.ActiveControl.Name)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub A_range_of_codes_of_different_length_is_compared_as_numbers()
        Dim frm = StartForm()
        Try
            Ctl(Of TextBox)(frm, "txt16棚番号From").Text = "5"
            ' As text "10" sorts before "5", but as numbers 5 ≤ 10. An empty message and the focus
            ' moving on show that the values were compared as numbers.
            TypeAndLeave(Ctl(Of TextBox)(frm, "txt16棚番号To"), "10", Ctl(Of TextBox)(frm, "txt28ダミー1From"))
            Assert.Equal("", Ctl(Of cntFkeyPanel86.cntFkeyPanel86)(frm, "CntFP").mcntFPstrMsg)
            Assert.Equal("txt28ダミー1From", frm.ActiveControl.Name)
            ' A store row with a To box, as an XML with its To flag on lays it out.
            Ctl(Of TextBox)(frm, "txt03店舗To").Visible = True
            Ctl(Of TextBox)(frm, "txt03店舗From").Text = "2"
            TypeAndLeave(Ctl(Of TextBox)(frm, "txt03店舗To"), "10", Ctl(Of TextBox)(frm, "txt06部門From"))
            Assert.Equal("", Ctl(Of cntFkeyPanel86.cntFkeyPanel86)(frm, "CntFP").mcntFPstrMsg)
            Assert.Equal("txt06部門From", frm.ActiveControl.Name)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Home_opens_the_lookup_and_the_pick_fills_code_and_name()
        Dim frm = StartForm()
        Try
            Ctl(Of TextBox)(frm, "txt06部門From").Focus() : Pump(100)
            AnswerLookup(1)
            ' Home is sent to the form while the department From box has the focus. Row 1 of the
            ' lookup is 120 飲料, and after the pick the focus moves to the To box.
            Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Home), 1500)
            Assert.Equal("120", Ctl(Of TextBox)(frm, "txt06部門From").Text)
            Assert.Equal("飲料", Ctl(Of Label)(frm, "lbl06部門NmFrom").Text)
            Assert.Equal("txt06部門To", frm.ActiveControl.Name)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub A_double_click_on_a_code_box_or_a_click_on_its_label_opens_the_lookup_too()
        Dim frm = StartForm()
        Try
            Dim maker = Ctl(Of TextBox)(frm, "txt08メーカーFrom")
            maker.Focus() : Pump(100)
            AnswerLookup(2)
            ' Row 2 of the maker lookup is 30 あおば茶園.
            Raise(maker, "OnDoubleClick", EventArgs.Empty, 1500)
            Assert.Equal("30", maker.Text)
            Assert.Equal("あおば茶園", Ctl(Of Label)(frm, "lbl08メーカーNmFrom").Text)

            AnswerLookup(0)
            ' Clicking the label fills the class From box, not the label itself, with row 0 (1
            ' 定番).
            Raise(Ctl(Of Label)(frm, "lbl09クラス"), "OnClick", EventArgs.Empty, 1500)
            Assert.Equal("1", Ctl(Of TextBox)(frm, "txt09クラスFrom").Text)
            Assert.Equal("定番", Ctl(Of Label)(frm, "lbl09クラスNmFrom").Text)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Picking_in_a_combo_fills_code_and_name_and_moves_on()
        Dim frm = StartForm()
        Try
            Dim cbo = Ctl(Of ComboBox)(frm, "cbo06部門_T")
            Dim box = Ctl(Of TextBox)(frm, "txt06部門To")
            Dim intWidth = cbo.Width
            Assert.Equal(3, cbo.Items.Count)
            cbo.DroppedDown = True : Pump(300)
            ' While the combo is dropped down, it lines up with the To box. Its width must be back
            ' to the starting value after it closes.
            Assert.Equal(box.Left, cbo.Left)
            cbo.SelectedIndex = 1
            ' Setting SelectedIndex from code does not raise SelectionChangeCommitted in Windows
            ' Forms, so the test raises the event itself.
            Raise(cbo, "OnSelectionChangeCommitted", EventArgs.Empty)
            cbo.DroppedDown = False : Pump(300)
            Assert.Equal("120", box.Text)
            Assert.Equal("飲料", Ctl(Of Label)(frm, "lbl06部門NmTo").Text)
            Assert.Equal(intWidth, cbo.Width)
            Assert.Equal("txt08メーカーFrom", frm.ActiveControl.Name)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Leaving_an_empty_box_fills_its_default_and_keeps_the_focus()
        Dim frm = StartForm()
        Try
            ' An empty department box becomes "0" and keeps the focus. An empty date To box
            ' becomes today's date in yyyy/MM/dd form.
            TypeAndLeave(Ctl(Of TextBox)(frm, "txt06部門From"), "", Ctl(Of TextBox)(frm, "txt06部門To"))
            Assert.Equal("0", Ctl(Of TextBox)(frm, "txt06部門From").Text)
            Assert.Equal("txt06部門From", frm.ActiveControl.Name)
            TypeAndLeave(Ctl(Of TextBox)(frm, "txt01日付To"), "", Ctl(Of TextBox)(frm, "txt16棚番号From"))
            Assert.Equal(Date.Today.ToString("yyyy/MM/dd"), Ctl(Of TextBox)(frm, "txt01日付To").Text)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub An_unknown_code_blanks_the_name()
        Dim frm = StartForm()
        Try
            Dim box = Ctl(Of TextBox)(frm, "txt06部門From")
            TypeAndLeave(box, "120", Ctl(Of TextBox)(frm, "txt06部門To"))
            ' The second leave, with the unknown 999, must blank the name that 120 filled in the
            ' first leave.
            TypeAndLeave(box, "999", Ctl(Of TextBox)(frm, "txt06部門To"))
            Assert.Equal("", Ctl(Of Label)(frm, "lbl06部門NmFrom").Text)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Enter_or_Tab_copies_From_to_To_only_where_the_copy_flag_is_1()
        Dim frm = StartForm()
        Try
            Ctl(Of TextBox)(frm, "txt16棚番号From").Text = "5"
            ' Tab copies the shelf From value 5 into shelf To. Enter on the date From box leaves
            ' date To at "9999/99/99".
            Raise(Ctl(Of TextBox)(frm, "txt16棚番号From"), "OnKeyDown", New KeyEventArgs(Keys.Tab))
            Assert.Equal("5", Ctl(Of TextBox)(frm, "txt16棚番号To").Text)
            Ctl(Of TextBox)(frm, "txt01日付From").Text = "2026/01/01"
            Raise(Ctl(Of TextBox)(frm, "txt01日付From"), "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("9999/99/99", Ctl(Of TextBox)(frm, "txt01日付To").Text)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub A_cancelled_lookup_leaves_the_box_as_it_was()
        Dim frm = StartForm()
        Try
            Dim box = Ctl(Of TextBox)(frm, "txt06部門From")
            box.Focus() : Pump(100)
            ' The first lookup picks row 0 (110 菓子). The second is cancelled and must leave that
            ' value and name in place.
            AnswerLookup(0)
            Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Home), 1500)
            box.Focus() : Pump(100)
            AnswerLookup(-1)
            Raise(frm, "OnKeyDown", New KeyEventArgs(Keys.Home), 1500)
            Assert.True(mblnLookupShown)
            ' frmMASTER_GET resets mblnOutFlag to False in OnShown and only subPick sets it to
            ' True, so after a cancel it stays False.
            Assert.False(gFrmMs_Get.mblnOutFlag)
            Assert.Equal("110", box.Text)
            Assert.Equal("菓子", Ctl(Of Label)(frm, "lbl06部門NmFrom").Text)
            Assert.Equal("txt06部門From", frm.ActiveControl.Name)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub The_label_of_a_fixed_store_opens_no_lookup()
        Dim frm = StartForm()
        Try
            AnswerLookup(0)
            Raise(Ctl(Of Label)(frm, "lbl03店舗"), "OnClick", EventArgs.Empty, 1000)
            ' The timer is stopped because no dialog opened, so it cannot answer a dialog in a
            ' later step.
            mTimer.Stop()
            Assert.False(mblnLookupShown)
            ' The department box still takes input after the label click, so the fixed-store click
            ' left the form usable.
            TypeAndLeave(Ctl(Of TextBox)(frm, "txt06部門From"), "120", Ctl(Of TextBox)(frm, "txt06部門To"))
            Assert.Equal("120", Ctl(Of TextBox)(frm, "txt06部門From").Text)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

End Class
