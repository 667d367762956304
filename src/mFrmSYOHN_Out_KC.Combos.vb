' Lets the user pick codes from five From/To pairs of drop-down lists (08メーカー, 07仕入, 05分類, 04大分類,
' 03店舗). Each pair is bound to one shared DataTable and displays its NM column. Each pair's Set
' method binds its lists, and it must run before the other handlers, which look up rows in that
' table by list position. When a list opens, its DropDown handler saves its Left and Width into
' the pair's shared intSave fields and stretches it left over its code box; DropDownClosed and
' SelectionChangeCommitted put those saved bounds back. On commit the chosen row's CD goes into
' the code box and NM into the name label, and focus moves to the control after the code box.
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "

#End Region

#Region "メーカーコンボボックス処理"
    ''' <summary>
    ''' Both maker lists show the NM column of one table, and the commit handlers read its CD
    ''' column. The To list has its own BindingContext, so each list keeps its own position and
    ''' picking in one fills only its own side's code box and label.
    ''' </summary>
    Private Sub subCbo08メーカー_FT_Set()
        With cbo08メーカー_F
            .DataSource = gdtbMaker
            .DisplayMember = "NM"
        End With
        With cbo08メーカー_T
            .BindingContext = New BindingContext
            .DataSource = gdtbMaker
            .DisplayMember = "NM"
        End With
    End Sub

    ''' <summary>
    ''' Saves the list's current bounds, then stretches it so its left edge lines up with
    ''' txt08メーカーFrom while its right edge stays where it was, giving the open list more room.
    ''' </summary>
    Private Sub cbo08メーカー_F_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo08メーカー_F.DropDown
        With cbo08メーカー_F
            ' The two intSaveMaker fields are shared with the To list. Only one list is open at a
            ' time, so whichever list opened last owns the saved values until it closes.
            intSaveMakerLeft = .Left
            intSaveMakerSize = .Width

            ' Example: combo Left 300, Width 120 and text box Left 100 give SetBounds(100, Top,
            ' 200 + 120 = 320, Height), so the right edge stays at 420.
            Call .SetBounds(txt08メーカーFrom.Left, .Top, (intSaveMakerLeft - txt08メーカーFrom.Left) + .Size.Width, .Height)
            ' Shows up to 10 rows before the list scrolls.
            .MaxDropDownItems = 10
        End With
    End Sub


    ''' <summary>
    ''' Puts back the bounds saved on DropDown. This relies on this same list's DropDown having run
    ''' first; otherwise whatever the shared fields last held is applied.
    ''' </summary>
    Private Sub cbo08メーカー_F_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo08メーカー_F.DropDownClosed
        With cbo08メーカー_F
            Call .SetBounds(intSaveMakerLeft, .Top, intSaveMakerSize, .Height)
            Call .Refresh()
        End With
        ' Moves focus forward in tab order from the code box, counting tab stops only, including
        ' nested controls and wrapping at the end, so focus leaves the combo.
        Call SelectNextControl(txt08メーカーFrom, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Looks up the chosen row by list position, so the list must show gdtbMaker's rows in the same
    ''' order as the table's Rows collection.
    ''' </summary>
    Private Sub cbo08メーカー_F_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo08メーカー_F.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ
        foundRow = gdtbMaker.Rows(cbo08メーカー_F.SelectedIndex) '２００５．１２．１ＡＤＤ

        With cbo08メーカー_F
            ' Restores the saved bounds here as well as in DropDownClosed. Both use the same saved
            ' values, so running both leaves the same size.
            Call .SetBounds(intSaveMakerLeft, .Top, intSaveMakerSize, .Height)
            Call .Refresh()
        End With

        ' The pattern adds no leading zeros and keeps extra digits: CD 7 shows as 7, and CD 123456
        ' shows as 123456.
        txt08メーカーFrom.Text = Format(CLng(foundRow("CD")), "####0")
        lbl08メーカーNmFrom.Text = foundRow("NM").ToString

        Call SelectNextControl(txt08メーカーFrom, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Mirror of the From handler, aligned to txt08メーカーTo and writing into the same shared
    ''' intSaveMaker fields.
    ''' </summary>
    Private Sub cbo08メーカー_T_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo08メーカー_T.DropDown
        With cbo08メーカー_T
            intSaveMakerLeft = .Left
            intSaveMakerSize = .Width

            ' Same arithmetic as the From side: the width grows by the gap between the text box's
            ' left and the combo's left.
            Call .SetBounds(txt08メーカーTo.Left, .Top, intSaveMakerLeft - txt08メーカーTo.Left + .Width, .Height)
            .MaxDropDownItems = 10
        End With

    End Sub

    ''' <summary>
    ''' Depends on cbo08メーカー_T_DropDown having stored this list's own bounds most recently.
    ''' </summary>
    Private Sub cbo08メーカー_T_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo08メーカー_T.DropDownClosed
        With cbo08メーカー_T
            Call .SetBounds(intSaveMakerLeft, .Top, intSaveMakerSize, .Height)
            Call .Refresh()
        End With
        Call SelectNextControl(txt08メーカーTo, True, True, True, True)
    End Sub

    Private Sub cbo08メーカー_T_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo08メーカー_T.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ
        foundRow = gdtbMaker.Rows(cbo08メーカー_T.SelectedIndex) '２００５．１２．１ＡＤＤ

        With cbo08メーカー_T
            Call .SetBounds(intSaveMakerLeft, .Top, intSaveMakerSize, .Height)
            Call .Refresh()
        End With
        ' Converted with CInt, so a CD outside the Integer range raises an overflow here before
        ' anything is written.
        txt08メーカーTo.Text = Format(CInt(foundRow("CD")), "####0")
        lbl08メーカーNmTo.Text = foundRow("NM").ToString
        Call SelectNextControl(txt08メーカーTo, True, True, True, True)

    End Sub

#End Region
#Region "仕入コンボボックス処理"
    ''' <summary>
    ''' Same pattern as the maker lists: both supplier lists share the table, each with its own
    ''' position, and NM is shown while CD is read on commit.
    ''' </summary>
    Private Sub subCbo07仕入_FT_Set()
        With cbo07仕入_F
            .DataSource = gdtbSiire
            .DisplayMember = "NM"
        End With
        With cbo07仕入_T
            .BindingContext = New BindingContext
            .DataSource = gdtbSiire
            .DisplayMember = "NM"
        End With
    End Sub


    ''' <summary>
    ''' Same widen-on-open scheme as the 08メーカー lists, using the intSaveSiire pair shared between
    ''' cbo07仕入_F and cbo07仕入_T.
    ''' </summary>
    Private Sub cbo07仕入_F_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo07仕入_F.DropDown
        With cbo07仕入_F
            intSaveSiireLeft = .Left
            intSaveSiireSize = .Width

            ' Example: text box Left 80, combo Left 260, Width 150 give a new width of 180 + 150 =
            ' 330, starting at x 80.
            Call .SetBounds(txt07仕入From.Left, .Top, intSaveSiireLeft - txt07仕入From.Left + .Width, .Height)
            .MaxDropDownItems = 10
        End With
    End Sub

    ''' <summary>
    ''' Restores the bounds that the last DropDown of a 07仕入 list stored.
    ''' </summary>
    Private Sub cbo07仕入_F_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo07仕入_F.DropDownClosed
        With cbo07仕入_F
            Call .SetBounds(intSaveSiireLeft, .Top, intSaveSiireSize, .Height)
            Call .Refresh()
        End With
        Call SelectNextControl(txt07仕入From, True, True, True, True)
    End Sub

    Private Sub cbo07仕入_F_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo07仕入_F.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ
        ' The row is taken from gdtbSiire by list position, so the list order must match the
        ' table's row order.
        foundRow = gdtbSiire.Rows(cbo07仕入_F.SelectedIndex) '２００５．１２．１ＡＤＤ
        With cbo07仕入_F
            Call .SetBounds(intSaveSiireLeft, .Top, intSaveSiireSize, .Height)
            Call .Refresh()
        End With

        ' The six-character pattern still pads nothing, so CD 42 becomes 42, the same as with the
        ' five-character pattern the other pickers use.
        txt07仕入From.Text = Format(CLng(foundRow("CD")), "#####0")
        lbl07仕入NmFrom.Text = foundRow("NM").ToString

        Call SelectNextControl(txt07仕入From, True, True, True, True)
    End Sub

    Private Sub cbo07仕入_T_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo07仕入_T.DropDown
        With cbo07仕入_T
            intSaveSiireLeft = .Left
            intSaveSiireSize = .Width

            ' Writes the same intSaveSiire fields the From list uses, replacing whatever that list
            ' saved earlier.
            Call .SetBounds(txt07仕入To.Left, .Top, intSaveSiireLeft - txt07仕入To.Left + .Width, .Height)
            .MaxDropDownItems = 10
        End With
    End Sub

    Private Sub cbo07仕入_T_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo07仕入_T.DropDownClosed
        With cbo07仕入_T
            Call .SetBounds(intSaveSiireLeft, .Top, intSaveSiireSize, .Height)
            Call .Refresh()
        End With
        Call SelectNextControl(txt07仕入To, True, True, True, True)

    End Sub

    Private Sub cbo07仕入_T_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo07仕入_T.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ
        ' Rows(-1) would throw, so a commit with no item selected would fail at this lookup.
        foundRow = gdtbSiire.Rows(cbo07仕入_T.SelectedIndex) '２００５．１２．１ＡＤＤ

        With cbo07仕入_T
            Call .SetBounds(intSaveSiireLeft, .Top, intSaveSiireSize, .Height)
            Call .Refresh()
        End With
        ' CInt here means a CD beyond the Integer range overflows, while the From side's CLng
        ' accepts it.
        txt07仕入To.Text = Format(CInt(foundRow("CD")), "#####0")
        lbl07仕入NmTo.Text = foundRow("NM").ToString

        Call SelectNextControl(txt07仕入To, True, True, True, True)

    End Sub

#End Region
#Region "分類コンボボックス処理"
    ''' <summary>
    ''' Binds the 05分類 pair to gdtbBunri in the same way as the 08メーカー and 07仕入 pairs. The new
    ''' BindingContext on the To list keeps its position apart from the From list's.
    ''' </summary>
    Private Sub subCbo05分類_FT_Set()
        With cbo05分類_F
            .DataSource = gdtbBunri
            .DisplayMember = "NM"
        End With
        With cbo05分類_T
            .BindingContext = New BindingContext
            .DataSource = gdtbBunri
            .DisplayMember = "NM"
        End With
    End Sub

    ''' <summary>
    ''' The intSaveBunri fields are written here and by the To list's DropDown, and read by both the
    ''' close and commit handlers.
    ''' </summary>
    Private Sub cbo05分類_F_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo05分類_F.DropDown
        With cbo05分類_F
            intSaveBunriLeft = .Left
            intSaveBunriSize = .Width

            ' Left edge moves to txt05分類From.Left; the width grows by the same amount, so the
            ' right edge does not shift.
            Call .SetBounds(txt05分類From.Left, .Top, (intSaveBunriLeft - txt05分類From.Left) + .Size.Width, .Height)
            .MaxDropDownItems = 10
        End With
    End Sub

    Private Sub cbo05分類_F_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo05分類_F.DropDownClosed
        With cbo05分類_F
            Call .SetBounds(intSaveBunriLeft, .Top, intSaveBunriSize, .Height)
            Call .Refresh()
        End With
        Call SelectNextControl(txt05分類From, True, True, True, True)
    End Sub

    Private Sub cbo05分類_F_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo05分類_F.SelectionChangeCommitted
        Dim foundRow As DataRow
        ' Position-based lookup into gdtbBunri; it matches the displayed item only while the list
        ' and the table share one row order.
        foundRow = gdtbBunri.Rows(cbo05分類_F.SelectedIndex)

        With cbo05分類_F
            Call .SetBounds(intSaveBunriLeft, .Top, intSaveBunriSize, .Height)
            Call .Refresh()
        End With
        ' CLng conversion; a CD that is not numeric makes this throw before the code box or label
        ' changes.
        txt05分類From.Text = Format(CLng(foundRow("CD")), "####0")
        lbl05分類NmFrom.Text = foundRow("NM").ToString

        Call SelectNextControl(txt05分類From, True, True, True, True)
    End Sub

    Private Sub cbo05分類_T_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cbo05分類_T.DropDown
        With cbo05分類_T
            intSaveBunriLeft = .Left
            intSaveBunriSize = .Width

            ' Same widening as the From side, measured from txt05分類To instead.
            Call .SetBounds(txt05分類To.Left, .Top, (intSaveBunriLeft - txt05分類To.Left) + .Size.Width, .Height)
            .MaxDropDownItems = 10
        End With
    End Sub

    Private Sub cbo05分類_T_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cbo05分類_T.DropDownClosed
        With cbo05分類_T
            Call .SetBounds(intSaveBunriLeft, .Top, intSaveBunriSize, .Height)
            Call .Refresh()
        End With
        Call SelectNextControl(txt05分類To, True, True, True, True)
    End Sub

    Private Sub cbo05分類_T_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cbo05分類_T.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ
        foundRow = gdtbBunri.Rows(cbo05分類_T.SelectedIndex)

        With cbo05分類_T
            Call .SetBounds(intSaveBunriLeft, .Top, intSaveBunriSize, .Height)
            Call .Refresh()
        End With
        ' CInt conversion, so the To code box accepts only Integer-range CD values.
        txt05分類To.Text = Format(CInt(foundRow("CD")), "####0")
        lbl05分類NmTo.Text = foundRow("NM").ToString

        Call SelectNextControl(txt05分類To, True, True, True, True)
    End Sub

#End Region
#Region "大分類コンボボックス処理"
    ''' <summary>
    ''' Binds the 04大分類 pair to gdtbDbnri, the To list again getting its own BindingContext so the
    ''' two positions move independently.
    ''' </summary>
    Private Sub subCbo04大分類_FT_Set()
        With cbo04大分類_F
            .DataSource = gdtbDbnri
            .DisplayMember = "NM"
        End With
        With cbo04大分類_T
            .BindingContext = New BindingContext
            .DataSource = gdtbDbnri
            .DisplayMember = "NM"
        End With
    End Sub

    ''' <summary>
    ''' Saves bounds into the intSaveDbnri fields shared with cbo04大分類_T before widening.
    ''' </summary>
    Private Sub cbo04大分類_F_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo04大分類_F.DropDown
        With cbo04大分類_F
            intSaveDbnriLeft = .Left
            intSaveDbnriSize = .Width

            Call .SetBounds(txt04大分類From.Left, .Top, (intSaveDbnriLeft - txt04大分類From.Left) + .Size.Width, .Height) 'X,Y,width,height
            .MaxDropDownItems = 10
        End With
    End Sub


    Private Sub cbo04大分類_F_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo04大分類_F.DropDownClosed
        With cbo04大分類_F
            Call .SetBounds(intSaveDbnriLeft, .Top, intSaveDbnriSize, .Height) 'X,Y,width,height
            Call .Refresh()
        End With
        Call SelectNextControl(txt04大分類From, True, True, True, True)
    End Sub
    Private Sub cbo04大分類_F_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo04大分類_F.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ

        ' Index into gdtbDbnri by list position; this assumes the list shows that table's rows in
        ' their stored order.
        foundRow = gdtbDbnri.Rows(cbo04大分類_F.SelectedIndex) '２００５．１２．１ＡＤＤ

        With cbo04大分類_F
            Call .SetBounds(intSaveDbnriLeft, .Top, intSaveDbnriSize, .Height)
            Call .Refresh()
        End With

        txt04大分類From.Text = Format(CLng(foundRow("CD")), "####0")
        lbl04大分類NmFrom.Text = foundRow("NM").ToString
        ' Focus moves past the code box after both the box and the label are filled.
        Call SelectNextControl(txt04大分類From, True, True, True, True)
    End Sub

    Private Sub cbo04大分類_T_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cbo04大分類_T.DropDown
        With cbo04大分類_T
            intSaveDbnriLeft = .Left
            intSaveDbnriSize = .Width

            ' Widens leftward to txt04大分類To, keeping the right edge fixed.
            Call .SetBounds(txt04大分類To.Left, .Top, (intSaveDbnriLeft - txt04大分類To.Left) + .Size.Width, .Height) 'X,Y,width,height
            .MaxDropDownItems = 10
        End With
    End Sub

    Private Sub cbo04大分類_T_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cbo04大分類_T.DropDownClosed
        With cbo04大分類_T
            Call .SetBounds(intSaveDbnriLeft, .Top, intSaveDbnriSize, .Height) 'X,Y,width,height
            Call .Refresh()
        End With
        Call SelectNextControl(txt04大分類To, True, True, True, True)
    End Sub
    Private Sub cbo04大分類_T_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cbo04大分類_T.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ

        foundRow = gdtbDbnri.Rows(cbo04大分類_T.SelectedIndex) '２００５．１２．１ＡＤＤ

        With cbo04大分類_T
            Call .SetBounds(intSaveDbnriLeft, .Top, intSaveDbnriSize, .Height)
            Call .Refresh()
        End With

        ' CInt conversion limits this side to Integer-range CD values.
        txt04大分類To.Text = Format(CInt(foundRow("CD")), "####0")
        lbl04大分類NmTo.Text = foundRow("NM").ToString

        Call SelectNextControl(txt04大分類To, True, True, True, True)
    End Sub
#End Region

#Region "店舗コンボボックス処理"
    ''' <summary>
    ''' Binds the 03店舗 pair to gdtbTenpo, with a separate BindingContext for the To list.
    ''' </summary>
    Private Sub subCbo03店舗_FT_Set()
        With cbo03店舗_F
            .DataSource = gdtbTenpo
            .DisplayMember = "NM"
        End With
        With cbo03店舗_T
            .BindingContext = New BindingContext
            .DataSource = gdtbTenpo
            .DisplayMember = "NM"
        End With
    End Sub

    Private Sub cbo03店舗_F_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo03店舗_F.DropDown
        With cbo03店舗_F
            intSaveTenpoLeft = .Left
            intSaveTenpoSize = .Width
            ' Example: text box Left 50, combo Left 200, Width 100 give SetBounds(50, Top, 250,
            ' Height), keeping the right edge at 300.
            Call .SetBounds(txt03店舗From.Left, .Top, intSaveTenpoLeft - txt03店舗From.Left + .Width, .Height)
            .MaxDropDownItems = 10
        End With
    End Sub

    Private Sub cbo03店舗_F_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo03店舗_F.DropDownClosed
        With cbo03店舗_F
            Call .SetBounds(intSaveTenpoLeft, .Top, intSaveTenpoSize, .Height)
            Call .Refresh()
        End With
        Call SelectNextControl(txt03店舗From, True, True, True, True)
    End Sub

    Private Sub cbo03店舗_F_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo03店舗_F.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ
        ' Row chosen by list position in gdtbTenpo, which relies on the list keeping the table's
        ' row order.
        foundRow = gdtbTenpo.Rows(cbo03店舗_F.SelectedIndex) '２００５．１２．１ＡＤＤ

        With cbo03店舗_F
            Call .SetBounds(intSaveTenpoLeft, .Top, intSaveTenpoSize, .Height)
            Call .Refresh()
        End With
        ' CD is shown without padding; for example, CD 3 becomes 3.
        txt03店舗From.Text = Format(CLng(foundRow("CD")), "####0")
        lbl03店舗NmFrom.Text = foundRow("NM").ToString

        Call SelectNextControl(txt03店舗From, True, True, True, True)
    End Sub

    Private Sub cbo03店舗_T_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo03店舗_T.DropDown
        With cbo03店舗_T
            intSaveTenpoLeft = .Left
            intSaveTenpoSize = .Width
            ' Same shared intSaveTenpo fields as the From list; the last list opened owns them.
            Call .SetBounds(txt03店舗To.Left, .Top, intSaveTenpoLeft - txt03店舗To.Left + .Width, .Height)
            .MaxDropDownItems = 10
        End With
    End Sub

    Private Sub cbo03店舗_T_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo03店舗_T.DropDownClosed
        With cbo03店舗_T
            Call .SetBounds(intSaveTenpoLeft, .Top, intSaveTenpoSize, .Height)
            Call .Refresh()
        End With
        Call SelectNextControl(txt03店舗To, True, True, True, True)
    End Sub
    Private Sub cbo03店舗_T_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo03店舗_T.SelectionChangeCommitted
        Dim foundRow As DataRow '２００５．１２．１ＡＤＤ
        foundRow = gdtbTenpo.Rows(cbo03店舗_T.SelectedIndex) '２００５．１２．１ＡＤＤ

        With cbo03店舗_T
            Call .SetBounds(intSaveTenpoLeft, .Top, intSaveTenpoSize, .Height)
            Call .Refresh()
        End With
        ' CInt conversion, so a CD beyond the Integer range overflows before the code box is set.
        txt03店舗To.Text = Format(CInt(foundRow("CD")), "####0")
        lbl03店舗NmTo.Text = foundRow("NM").ToString
        ' Focus leaves the list for the control after txt03店舗To in tab order.
        Call SelectNextControl(txt03店舗To, True, True, True, True)
    End Sub
#End Region

End Class
