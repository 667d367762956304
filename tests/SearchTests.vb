Imports System.Windows.Forms

''' <summary>F11 検索 and the first extraction at start.</summary>
<Collection("UI")>
Public Class SearchTests

    Private Shared Function fncRow(grid As DataGridView, lngCD As Long) As DataGridViewRow
        ' Single throws when no row or more than one row has this CD, so the lookup also checks
        ' that CD is unique.
        Return grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("CD").Value) = lngCD)
    End Function

    <Fact>
    Public Sub F11_shows_the_products_of_the_typed_store_and_name_prefix()
        Dim frm = StartForm()
        Try
            Ctl(Of TextBox)(frm, "txt03店舗From").Text = "2"
            Ctl(Of TextBox)(frm, "txt28ダミー1From").Text = "ポテト"
            PressKey(frm, 11)
            Dim grid = Ctl(Of DataGridView)(frm, "dgvBody")
            ' Store 2 with this name prefix matches exactly one product.
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal(4901000000044, CLng(grid.Rows(0).Cells("CD").Value))
            Assert.Equal("ポテトチップス うすしお", grid.Rows(0).Cells("NM").Value)
            Assert.Equal("商品名", grid.Columns("NM").HeaderText)
            Assert.Equal("変更売価6(込み)", grid.Columns("HUKIN6S").HeaderText)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub No_rows_shows_message_15_and_focus_goes_back_to_the_store_box()
        ' No start-up store in the settings: the store box stays open for the user.
        Dim frm = StartForm(Sub(f) gintIni処理店舗 = 0)
        Try
            Dim txtTenpo = Ctl(Of TextBox)(frm, "txt03店舗From")
            txtTenpo.Text = "3"
            PressKey(frm, 11)
            ' Messages was cleared in StartForm, so the first text comes from start-up with no
            ' configured store and the second from this F11 search.
            Assert.Equal({"店舗を指定してください。", "該当データがありません。"}, Messages)
            ' After the empty result, focus goes back to the store box so the user can type
            ' another store.
            Assert.Same(txtTenpo, frm.ActiveControl)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Thousand_rows_or_more_ask_first_No_clears_the_conditions_Yes_shows_them()
        Dim frm = StartForm()
        Try
            Dim txtTenpo = Ctl(Of TextBox)(frm, "txt03店舗From")
            Dim grid = Ctl(Of DataGridView)(frm, "dgvBody")
            txtTenpo.Text = "4"
            ' The helper gives this answer to the next message box only, then resets Answer to OK.
            Answer = DialogResult.No
            PressKey(frm, 11)
            ' Single also checks that only the question box appeared. The count is shown padded to
            ' seven digits, as in 0001200.
            Assert.Equal("抽出件数が多くなっています。" & vbCrLf & "抽出件数 ：0001200 件" & vbCrLf &
                         "処理に時間がかかる場合があります。" & vbCrLf & "表示しますか？", Messages.Single())
            Assert.False(grid.Visible)
            ' Answering No hides the grid and puts the conditions back, which leaves the store box
            ' at "1".
            Assert.Equal("1", txtTenpo.Text)

            txtTenpo.Text = "4"
            Answer = DialogResult.Yes
            PressKey(frm, 11)
            Assert.True(grid.Visible)
            ' Answering Yes shows all 1200 rows that the question counted.
            Assert.Equal(1200, grid.Rows.Count)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Products_without_supplier_ordering_code_or_SYOHN_H_row_come_back_with_the_NVL_defaults()
        Dim frm = StartForm()
        Try
            Dim grid = Ctl(Of DataGridView)(frm, "dgvBody")
            ' These 12 rows come from the first extraction at start, with no key pressed.
            Assert.Equal(12, grid.Rows.Count)
            ' Supplier 999 is not in SIIRE and has no EOSCD row.
            Dim row = fncRow(grid, 4901000000082)
            ' Without a SIIRE row, the supplier name comes back as a single space and the ordering
            ' code as 0.
            Assert.Equal(" ", row.Cells("SIIRENM1").Value)
            Assert.Equal(0L, CLng(row.Cells("EOSCD1").Value))
            ' No SYOHN_H row (SH is joined for the tax columns; its own columns are off by default).
            Assert.Equal(30010007L, CLng(fncRow(grid, 4901000000075).Cells("EOSCD1").Value))
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub EOSCD_on_puts_the_stores_ordering_code_beside_SCD()
        ' gintEOSCD is switched on in onLoad, after Load has read the settings, because the sample
        ' database keeps it off.
        Dim frm = StartForm(Sub(f) gintEOSCD = 1)
        Try
            Dim grid = Ctl(Of DataGridView)(frm, "dgvBody")
            ' The EOSCD column has to sit directly after SCD.
            Assert.Equal(grid.Columns("SCD").Index + 1, grid.Columns("EOSCD").Index)
            Assert.Equal("EOSCD", grid.Columns("EOSCD").HeaderText)
            Assert.Equal(10010001L, CLng(fncRow(grid, 4901000000013).Cells("EOSCD").Value))
            ' A product with no ordering code for the store gets 0.
            Assert.Equal(0L, CLng(fncRow(grid, 4901000000051).Cells("EOSCD").Value))
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

End Class
