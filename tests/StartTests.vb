Imports System.Windows.Forms

''' <summary>
''' These tests share the UI collection so they never run alongside the print and search tests that
''' use the same helper state.
''' </summary>
<Collection("UI")>
Public Class StartTests

    <Fact>
    Public Sub Start_lays_out_the_screen_from_the_xml_and_runs_the_first_extraction()
        Dim frm = StartForm()
        Try
            ' Only the prefix is checked, because the version text after it is not fixed.
            Assert.StartsWith("商品マスタ出力処理(Ver ", Ctl(Of Label)(frm, "lblTITLE").Text)
            Assert.True(Ctl(Of TextBox)(frm, "txt06部門From").Visible)
            Assert.Equal("部門", Ctl(Of Label)(frm, "lbl06部門").Text)
            Assert.False(Ctl(Of TextBox)(frm, "txt02時間From").Visible)
            Assert.Equal("本店", Ctl(Of Label)(frm, "lbl03店舗NmFrom").Text)
            ' The form runs its first extraction during start-up, so the grid already holds 12
            ' rows before any key is pressed.
            Assert.Equal(12, Ctl(Of DataGridView)(frm, "dgvBody").Rows.Count)
            Assert.Equal("検索", Ctl(Of cntFkeyPanel86.cntFkeyPanel86)(frm, "CntFP").mcntFPstrB_NAME(11))
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Store_lock_hides_the_store_inputs()
        ' Load reads the lock from name lookup 999/40, which the sample database holds off.
        Dim frm = StartForm(Sub(f) f.mintSyohnTenpoLock = 1)
        Try
            ' With the lock on, the store box and its label are hidden.
            Assert.False(Ctl(Of TextBox)(frm, "txt03店舗From").Visible)
            Assert.False(Ctl(Of Label)(frm, "lbl03店舗").Visible)
            Assert.Equal("0", Ctl(Of TextBox)(frm, "txt03店舗From").Text)
            ' The store is set to "0", and the ask-for-a-store message never appears.
            Assert.DoesNotContain("店舗を指定してください。", Messages)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

End Class
