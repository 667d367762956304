' Fills the department From/To pickers and loads the master name tables that the form's other code
' relies on. Both department combo boxes are bound to the shared table gdtbBumon. While a list is
' open, the box is stretched left to the matching code text box. On close or commit the saved left
' and width are put back. A committed row's code and name go into the text box and label, and
' focus moves on. Each subGet…NM method builds a table's columns and key on the first call only,
' sets the company, then fills the table through its global object.
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region "部門"

    ''' <summary>
    ''' Both combo boxes take their rows straight from gdtbBumon, and the selection handlers read
    ''' gdtbBumon.Rows(SelectedIndex), so list position and table row position are the same thing.
    ''' The NM column shown here is created by subGetBumonNM.
    ''' </summary>
    Private Sub subCbo06部門_FT_Set()

        '部門の設定
        With cbo06部門_F
            .DataSource = gdtbBumon
            .DisplayMember = "NM"
        End With
        With cbo06部門_T
            ' A fresh BindingContext gives the To box its own currency manager. Without it, both
            ' boxes would share the form's position over the same table, and picking in one would
            ' move the other.
            .BindingContext = New BindingContext
            .DataSource = gdtbBumon
            .DisplayMember = "NM"
        End With

    End Sub

    Private Sub cbo06部門_F_DropDown(sender As Object, e As System.EventArgs) Handles cbo06部門_F.DropDown

        ' The left and width saved here are shared with the To box, so each DropDown overwrites
        ' them. Example: box Left 200, Width 80, text box Left 100 gives new bounds Left 100,
        ' Width 200-100+80=180. The right edge stays at 280 while the box grows left over the text
        ' box.
        With cbo06部門_F
            '選択された値の位置と幅を退避
            intSaveBumonLeft = .Left            '位置
            intSaveBumonSize = .Width           'サイズ

            'ドロップダウン時はサイズを変える
            .SetBounds(txt06部門From.Left, .Top, intSaveBumonLeft - txt06部門From.Left + .Size.Width, .Height)

            '表示明細数の設定
            .MaxDropDownItems = 10

        End With

    End Sub

    Private Sub cbo06部門_F_DropDownClosed(sender As Object, e As System.EventArgs) Handles cbo06部門_F.DropDownClosed

        ' Puts back the bounds saved by the last DropDown. Focus then moves to the next control in
        ' tab order after txt06部門From, wrapping round, with the text box itself as the starting
        ' point.
        With cbo06部門_F
            'ドロップダウンが閉じたら幅をもとに戻す
            .SetBounds(intSaveBumonLeft, .Top, intSaveBumonSize, .Height)
            .Refresh()
        End With
        'ドロップダウンが閉じたら次項目にフォーカスを移す
        Me.SelectNextControl(txt06部門From, True, True, True, True)

    End Sub

    ''' <summary>
    ''' The row is taken by list position, not by code, so this depends on the box still being bound
    ''' to gdtbBumon in table order. The box is shrunk back here as well, since committing also ends
    ''' the drop-down.
    ''' </summary>
    Private Sub cbo06部門_F_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cbo06部門_F.SelectionChangeCommitted
        Dim r As DataRow

        '選択されたDataRowの処理
        r = gdtbBumon.Rows(cbo06部門_F.SelectedIndex)

        With cbo06部門_F
            '選択された値の位置と幅を元に戻す
            .SetBounds(intSaveBumonLeft, .Top, intSaveBumonSize, .Height)
            .Refresh()
        End With

        ' "####0" prints at least one digit and no leading zeros: CD 0 gives "0", CD 42 gives
        ' "42".
        txt06部門From.Text = Format(CLng(r("CD")), "####0")
        lbl06部門NmFrom.Text = r("NM").ToString
        '選択されたら次項目にフォーカスを移す
        Me.SelectNextControl(txt06部門From, True, True, True, True)

    End Sub

    '"To"コンボボックス関連

    Private Sub cbo06部門_T_DropDown(sender As Object, e As System.EventArgs) Handles cbo06部門_T.DropDown

        ' Same widening as the From box, anchored to txt06部門To and using the same saved-bounds
        ' fields.
        With cbo06部門_T
            '選択された値の位置と幅を退避
            intSaveBumonLeft = .Left            '位置
            intSaveBumonSize = .Width           'サイズ

            'ドロップダウン時はサイズを変える
            .SetBounds(txt06部門To.Left, .Top, intSaveBumonLeft - txt06部門To.Left + .Size.Width, .Height)

            '表示明細数の設定
            .MaxDropDownItems = 10

        End With
    End Sub

    ''' <summary>
    ''' Restores the bounds saved by the last DropDown and moves focus past txt06部門To in tab order.
    ''' </summary>
    Private Sub cbo06部門_T_DropDownClosed(sender As Object, e As System.EventArgs) Handles cbo06部門_T.DropDownClosed

        With cbo06部門_T
            'ドロップダウンが閉じたら幅をもとに戻す
            .SetBounds(intSaveBumonLeft, .Top, intSaveBumonSize, .Height)
            .Refresh()
        End With
        'ドロップダウンが閉じたら次項目にフォーカスを移す
        Me.SelectNextControl(txt06部門To, True, True, True, True)

    End Sub

    ''' <summary>
    ''' Mirrors the From handler: the row comes from gdtbBumon by list position, then the code and
    ''' name are written to the To text box and label.
    ''' </summary>
    Private Sub cbo06部門_T_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cbo06部門_T.SelectionChangeCommitted
        Dim r As DataRow

        '選択されたDataRowの処理
        r = gdtbBumon.Rows(cbo06部門_T.SelectedIndex)

        With cbo06部門_T
            '選択された値の位置と幅を元に戻す
            .SetBounds(intSaveBumonLeft, .Top, intSaveBumonSize, .Height)
            .Refresh()
        End With

        ' The code passes through CInt here and CLng on the From side. Both print with "####0", so
        ' 42 gives "42".
        txt06部門To.Text = Format(CInt(r("CD")), "####0")
        lbl06部門NmTo.Text = r("NM").ToString
        '選択されたら次項目にフォーカスを移す
        Me.SelectNextControl(txt06部門To, True, True, True, True)

    End Sub
#End Region

#Region "関数 "

    ''' <summary>
    ''' A table that already has columns is taken as loaded and returned at once, so only the first
    ''' call builds the schema and queries. Later calls reuse gdtbTenpo as it stands, even if the
    ''' first fill found no rows.
    ''' </summary>
    Public Sub subGetTenpoNM()
        Dim key(0) As DataColumn

        If gdtbTenpo.Columns.Count <> 0 Then Exit Sub
        ' CD is made the primary key, so the table holds one row per code and can be searched by
        ' code. The NM column is added after the key.
        key(0) = gdtbTenpo.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbTenpo.PrimaryKey = key
        gdtbTenpo.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjTenpo
            ' The company is set on the global object before the fill, so the rows fetched depend
            ' on gintIni会社 at the time of the first call.
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTenpo)
        End With
    End Sub

    Private Sub subGetDbnriNM()
        Dim key(0) As DataColumn

        ' Same once-only pattern as subGetTenpoNM, for gdtbDbnri. The same pattern is repeated for
        ' the other single-key tables below.
        If gdtbDbnri.Columns.Count <> 0 Then Exit Sub
        key(0) = gdtbDbnri.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbDbnri.PrimaryKey = key
        gdtbDbnri.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjDbnri
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbDbnri)
        End With
    End Sub

    Private Sub subGetBunriNM()
        Dim key(0) As DataColumn

        If gdtbBunri.Columns.Count <> 0 Then Exit Sub
        key(0) = gdtbBunri.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbBunri.PrimaryKey = key
        gdtbBunri.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjBunri
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbBunri)
        End With
    End Sub

    Private Sub subGetBumonNM()
        Dim key(0) As DataColumn

        If gdtbBumon.Columns.Count <> 0 Then Exit Sub
        key(0) = gdtbBumon.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbBumon.PrimaryKey = key
        gdtbBumon.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjBumon
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbBumon)
        End With
    End Sub

    Private Sub subGetSiireNM()
        Dim key(0) As DataColumn

        If gdtbSiire.Columns.Count <> 0 Then Exit Sub
        key(0) = gdtbSiire.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbSiire.PrimaryKey = key
        gdtbSiire.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjSiire
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbSiire)
        End With
    End Sub

    Private Sub subGetMakerNM()
        Dim key(0) As DataColumn

        If gdtbMaker.Columns.Count <> 0 Then Exit Sub
        key(0) = gdtbMaker.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbMaker.PrimaryKey = key
        gdtbMaker.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjMaker
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbMaker)
        End With
    End Sub

    Private Sub subGetClassNM()
        Dim key(0) As DataColumn

        If gdtbClass.Columns.Count <> 0 Then Exit Sub
        key(0) = gdtbClass.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbClass.PrimaryKey = key
        gdtbClass.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjClass
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbClass)
        End With
    End Sub

    Private Sub subGetTantoNM()
        Dim key(0) As DataColumn

        If gdtbTanto.Columns.Count <> 0 Then Exit Sub
        ' Here CD is Int64, not Int32 as in the other tables, so codes in this table may exceed
        ' the Int32 range.
        key(0) = gdtbTanto.Columns.Add("CD", System.Type.GetType("System.Int64"))
        gdtbTanto.PrimaryKey = key
        gdtbTanto.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjTanto
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTanto)
        End With
    End Sub

    Private Sub subGetRegmfNM()
        Dim key(1) As DataColumn

        If gdtbRegmf.Columns.Count <> 0 Then Exit Sub
        ' The key is the pair TENPO plus CD. The same CD may appear under different TENPO values,
        ' but each pair appears once.
        key(0) = gdtbRegmf.Columns.Add("TENPO", System.Type.GetType("System.Int32"))
        key(1) = gdtbRegmf.Columns.Add("CD", System.Type.GetType("System.Int32"))
        gdtbRegmf.PrimaryKey = key
        gdtbRegmf.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjRegmf
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbRegmf)
        End With
    End Sub

    Private Sub subGetSnameNM()
        Dim key(1) As DataColumn

        If gdtbSname.Columns.Count <> 0 Then Exit Sub
        ' The key is the pair MAIN (Int32) plus SUB (Int64). Each pair appears once in gdtbSname.
        key(0) = gdtbSname.Columns.Add("MAIN", System.Type.GetType("System.Int32"))
        key(1) = gdtbSname.Columns.Add("SUB", System.Type.GetType("System.Int64"))
        gdtbSname.PrimaryKey = key
        gdtbSname.Columns.Add("NM", System.Type.GetType("System.String"))
        With gobjSname
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbSname)
        End With
    End Sub
#End Region

#Region "構造体 "
    ''' <summary>
    ''' Every field is a String, so dates, times, numbers and flags are all carried as text. Field
    ''' names give no format or length.
    ''' </summary>
    Public Structure XmlData

        Public Xml名称 As String                    'xmlファイル名称
        Public Xmlタイトル As String                'タイトル
        Public Xml日付 As String                    '日付
        Public Xml時間 As String                    '時間
        Public Xml店舗 As String                    '店舗
        Public Xml大分類 As String                  '大分類
        Public Xml分類 As String                    '分類
        Public Xml部門 As String                    '部門
        Public Xml仕入 As String                    '仕入
        Public Xmlメーカー As String                'メーカー
        Public Xmlクラス As String                  'クラス
        Public Xml商品 As String                    '商品
        Public Xml担当 As String                    '担当
        Public Xml顧客 As String                    '顧客
        Public Xml客層 As String                    '客層
        Public Xml酒級 As String                    '酒級
        Public Xmlレジ番号 As String                'レジ
        Public Xml棚番号 As String                  '棚
        Public Xml端末番号 As String                '端末番号
        Public Xml区分 As String                    '区分
        Public Xml振替区分 As String                '振替区分
        Public Xml伝票番号 As String                '伝票番号
        Public Xml特売 As String                    '特売
        Public Xml委託 As String                    '委託
        Public Xml移動先店舗 As String              '移動先店舗
        Public Xml年月 As String                    '年月
        Public Xml伝票日付 As String                '伝票日付
        Public Xml入荷日付 As String                '入荷日付
        Public Xml発注日付 As String                '発注日付
        Public Xmlダミー1 As String
        Public Xmlダミー2 As String
        Public Xmlダミー3 As String
        Public Xml歩積みフラグ As String            '歩積みフラグ
        Public Xml帳票ヘッダー As String
        Public Xmlラジオボタン1 As String
        Public Xmlラジオボタン2 As String

    End Structure
#End Region
End Class
