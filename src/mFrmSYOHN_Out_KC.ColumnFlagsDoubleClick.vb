' Decides whether a column of gDBTable counts as enabled, and routes double-clicks on the form's
' From/To range text boxes. fnc有効Flag判定2 reads the name of the column at the given position and
' maps it to one slot of the global flag array gbln有効, or of gbln有効_Syohn_H for header columns. A
' few columns also require gintEOSCD to equal 1 or gblnMultiTax to be True. Each double-click
' handler stores a category constant in the shared field intTag, then passes that field to
' subHome_Key_Down. Column names the Select does not list yield False.
Option Strict Off
Option Explicit On

Partial Public Class mFrmSYOHN_Out_KC
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer identifiers held as compile-time constants. Their values are not contiguous: 16, 17,
    ''' 20 and 22 are skipped. Code comparing against them therefore depends on the exact number
    ''' assigned here, not on the order of declaration.
    ''' </summary>
    Private Const C_酒級 As Integer = 14
    Private Const C_レジ番号 As Integer = 15
    Private Const C_区分 As Integer = 18
    Private Const C_振替区分 As Integer = 19
    Private Const C_特売 As Integer = 21
    Private Const C_移動先店舗 As Integer = 23
    Private Const C_年月 As Integer = 24
    Private Const C_伝票日付 As Integer = 25
    Private Const C_入荷日付 As Integer = 26
    Private Const C_発注日付 As Integer = 27
    ''' <summary>
    ''' The three dummy constants take the consecutive values 28, 29 and 30. They sit between C_発注日付
    ''' (27) and C_歩積みフラグ (31), so giving one a new value can make it equal to a neighbour.
    ''' </summary>
    Private Const C_ダミー1 As Integer = 28
    Private Const C_ダミー2 As Integer = 29
    Private Const C_ダミー3 As Integer = 30
    Private Const C_歩積みフラグ As Integer = 31
    ''' <summary>
    ''' The _T group is declared out of numeric order: C_発注_T 33, C_売上_T 34, C_仕入_T 36, C_移動_T 38,
    ''' C_棚卸_T 39. The values 35 and 37 are not assigned in this file, so a new constant needs its
    ''' value checked against this list.
    ''' </summary>
    Private Const C_仕入_T As Integer = 36
    Private Const C_売上_T As Integer = 34
    Private Const C_移動_T As Integer = 38
    Private Const C_発注_T As Integer = 33
    Private Const C_棚卸_T As Integer = 39

	'------------------------------------------------------------------------
	' 有効フラグの判定
	'   　[in]  intCol  判定する項目ID
    '   　[out] True:有効  False:無効
	'
	' (2012/08/23)卸廃止および歩積データ取込　（機能拡張Ｎｏ．４）
	'------------------------------------------------------------------------
    Private Function fnc有効Flag判定2(ByVal intCol As Integer) As Boolean

        '初期化
        fnc有効Flag判定2 = False

        '項目により判定
        Select Case gDBTable.Columns(intCol).ColumnName

            '商品コード
            Case "CD"
                '有効？
                If gbln有効(3) Then fnc有効Flag判定2 = True

            '商品略称
            Case "SCD"
                '有効？
                If gbln有効(4) Then fnc有効Flag判定2 = True

            'EOSコード
            Case "EOSCD"
                '有効？
                If gintEOSCD = 1 Then fnc有効Flag判定2 = True

            '商品内容
            Case "NM"
                '有効？
                If gbln有効(5) Then fnc有効Flag判定2 = True

            '商品読仮名
            Case "KANA"
                '有効？
                If gbln有効(6) Then fnc有効Flag判定2 = True

            '商品規格
            Case "KIKAKU"
                '有効？
                If gbln有効(7) Then fnc有効Flag判定2 = True

            '商品分類
            Case "CLASS"
                '有効？
                If gbln有効(10) Then fnc有効Flag判定2 = True

            '商品部門
            Case "BUMON"
                '有効？
                If gbln有効(8) Then fnc有効Flag判定2 = True

            'メーカー
            Case "MAKER"
                '有効？
                If gbln有効(9) Then fnc有効Flag判定2 = True

            '定価
            Case "TEIKA"
                '有効？
                If gbln有効(30) Then fnc有効Flag判定2 = True

            '値入Ｐ
            Case "IDKIN"
                '有効？
                If gbln有効(31) Then fnc有効Flag判定2 = True

            '売上消費税率
            Case "URITAX"
                '有効？
                If gbln有効(15) Then fnc有効Flag判定2 = True

            '仕入消費税率
            Case "SIRTAX"
                '有効？
                If gbln有効(16) Then fnc有効Flag判定2 = True

            'ＩＴ精算区分
            Case "ITAK"
                '有効？
                If gbln有効(17) Then fnc有効Flag判定2 = True

            '集計区分
            Case "SETKUB"
                '有効？
                If gbln有効(18) Then fnc有効Flag判定2 = True

            'ミックス区分
            Case "MIX"
                '有効？
                If gbln有効(22) Then fnc有効Flag判定2 = True

            '棚番
            Case "TANABAN"
                '有効？
                If gbln有効(23) Then fnc有効Flag判定2 = True

            '日付指定
            Case "SYUKYU"
                '有効？
                If gbln有効(25) Then fnc有効Flag判定2 = True

            '員数
            Case "DOSUU"
                '有効？
                If gbln有効(26) Then fnc有効Flag判定2 = True

            '単価
            Case "YOURYOU"
                '有効？
                If gbln有効(27) Then fnc有効Flag判定2 = True

            '入数
            Case "IRISUU"
                '有効？
                If gbln有効(28) Then fnc有効Flag判定2 = True

            '単位
            Case "TANI"
                '有効？
                If gbln有効(29) Then fnc有効Flag判定2 = True

            '担当者
            Case "TANTO"
                '有効？
                If gbln有効(24) Then fnc有効Flag判定2 = True

            'レポート
            Case "REPOT"
                '有効？
                If gbln有効(11) Then fnc有効Flag判定2 = True

            '仕入先コード１
            Case "SIIRE1", "SIIRENM1", "EOSCD1"
                '有効？
                If gbln有効(32) Then fnc有効Flag判定2 = True

            ' Supplier 1 carries more flagged amount columns than suppliers 2 and 3. UKINS1
            ' through DKIN1 take slots 33 to 36, and the totals TUKINS through TDKIN follow at 37
            ' to 40, which is why supplier 2 starts at 41. For example, a column named DKIN1
            ' returns the value of gbln有効(36).
            Case "UKINS1"
                '有効？
                If gbln有効(33) Then fnc有効Flag判定2 = True

            Case "UKIN1"
                '有効？
                If gbln有効(34) Then fnc有効Flag判定2 = True

            Case "DKINS1"
                '有効？
                If gbln有効(35) Then fnc有効Flag判定2 = True

            Case "DKIN1"
                '有効？
                If gbln有効(36) Then fnc有効Flag判定2 = True

            ' The T-prefixed total columns have no supplier number in their names and no
            ' counterparts in the supplier 2 or 3 blocks. Each depends only on its own slot, 37 to
            ' 40.
            Case "TUKINS"
                '有効？
                If gbln有効(37) Then fnc有効Flag判定2 = True

            Case "TUKIN"
                '有効？
                If gbln有効(38) Then fnc有効Flag判定2 = True

            Case "TDKINS"
                '有効？
                If gbln有効(39) Then fnc有効Flag判定2 = True

            Case "TDKIN"
                '有効？
                If gbln有効(40) Then fnc有効Flag判定2 = True

            '仕入先コード２
            Case "SIIRE2", "SIIRENM2", "EOSCD2"
                '有効？
                If gbln有効(41) Then fnc有効Flag判定2 = True

            ' Supplier 2 amount columns take slots 42 to 45, right after slot 41, which governs
            ' SIIRE2, SIIRENM2 and EOSCD2 together. For example, UKIN2 returns gbln有効(43).
            Case "UKINS2"
                '有効？
                If gbln有効(42) Then fnc有効Flag判定2 = True

            Case "UKIN2"
                '有効？
                If gbln有効(43) Then fnc有効Flag判定2 = True

            Case "DKINS2"
                '有効？
                If gbln有効(44) Then fnc有効Flag判定2 = True

            Case "DKIN2"
                '有効？
                If gbln有効(45) Then fnc有効Flag判定2 = True

            '仕入先コード３
            Case "SIIRE3", "SIIRENM3", "EOSCD3"
                '有効？
                If gbln有効(46) Then fnc有効Flag判定2 = True

            ' Supplier 3 repeats the supplier 2 layout five slots higher: shared flag 46, then
            ' amounts at 47 to 50. For example, DKINS3 returns gbln有効(49).
            Case "UKINS3"
                '有効？
                If gbln有効(47) Then fnc有効Flag判定2 = True

            Case "UKIN3"
                '有効？
                If gbln有効(48) Then fnc有効Flag判定2 = True

            Case "DKINS3"
                '有効？
                If gbln有効(49) Then fnc有効Flag判定2 = True

            Case "DKIN3"
                '有効？
                If gbln有効(50) Then fnc有効Flag判定2 = True

            '品番
            Case "HINBAN"
                '有効？
                If gbln有効(12) Then fnc有効Flag判定2 = True

            '色
            Case "COLOR"
                '有効？
                If gbln有効(13) Then fnc有効Flag判定2 = True

            '酒級
            Case "SSIZE"
                '有効？
                If gbln有効(14) Then fnc有効Flag判定2 = True

            '色ｺｰﾄﾞ
            Case "COLONO"
                '有効？
                If gbln有効(57) Then fnc有効Flag判定2 = True

            'サイズＮｏ
            Case "SIZENO"
                '有効？
                If gbln有効(58) Then fnc有効Flag判定2 = True

            '季節
            Case "KISETU"
                '有効？
                If gbln有効(59) Then fnc有効Flag判定2 = True

            '原価
            Case "GENKA"
                '有効？
                If gbln有効(60) Then fnc有効Flag判定2 = True

            'プレス区分
            Case "PRES"
                '有効？
                If gbln有効(61) Then fnc有効Flag判定2 = True

            '売上行番号
            Case "NKUBN1"
                '有効？
                If gbln有効(19) Then fnc有効Flag判定2 = True

            '発注行番号
            Case "NKUBN2"
                '有効？
                If gbln有効(20) Then fnc有効Flag判定2 = True

            'ＰＯＰ倍数
            Case "PBAISU"
                '有効？
                If gbln有効(21) Then fnc有効Flag判定2 = True

            '企画ＣＤ１
            Case "KIKAKCD1"
                '有効？
                If gbln有効(62) Then fnc有効Flag判定2 = True

            '企画ＣＤ２
            Case "KIKAKCD2"
                '有効？
                If gbln有効(63) Then fnc有効Flag判定2 = True

            '企画ＣＤ３
            Case "KIKAKCD3"
                '有効？
                If gbln有効(64) Then fnc有効Flag判定2 = True

            '企画ＣＤ４
            Case "KIKAKCD4"
                '有効？
                If gbln有効(65) Then fnc有効Flag判定2 = True

            '企画ＣＤ５
            Case "KIKAKCD5"
                '有効？
                If gbln有効(66) Then fnc有効Flag判定2 = True

            '企画ＣＤ６
            Case "KIKAKCD6"
                '有効？
                If gbln有効(67) Then fnc有効Flag判定2 = True

            'データ区分売上
            Case "KUKIN1"
                '有効？
                If gbln有効(51) Then fnc有効Flag判定2 = True

            'データ区分発注
            Case "KUKIN2"
                '有効？
                If gbln有効(52) Then fnc有効Flag判定2 = True

            'データ区分移動
            Case "KUKIN3"
                '有効？
                If gbln有効(53) Then fnc有効Flag判定2 = True

            '品区事業部
            Case "HINKUBN1"
                '有効？
                If gbln有効(69) Then fnc有効Flag判定2 = True

            '品区集計
            Case "HINKUBN2"
                '有効？
                If gbln有効(69) Then fnc有効Flag判定2 = True

            '更新日付
            Case "UDATE"
                '有効？
                If gbln有効(54) Then fnc有効Flag判定2 = True

            '初回出荷日
            Case "SSDATE"
                '有効？
                If gbln有効(55) Then fnc有効Flag判定2 = True

            '最終出荷日
            Case "ESDATE"
                '有効？
                If gbln有効(56) Then fnc有効Flag判定2 = True

            '店着「ナシ」
            Case "OPEN1"
                '有効？
                If gbln有効(73) Then fnc有効Flag判定2 = True

            '緊急区分
            Case "KINKYU"
                '有効？
                If gbln有効(74) Then fnc有効Flag判定2 = True

            '下代日付
            Case "KDATE"
                '有効？
                If gbln有効(75) Then fnc有効Flag判定2 = True

            'データ区分１
            Case "HUKIN1"
                '有効？
                If gbln有効(76) Then fnc有効Flag判定2 = True

            'データ区分１使用日
            Case "HUKIN1S"
                '有効？
                If gbln有効(77) Then fnc有効Flag判定2 = True

            'データ区分２
            Case "HUKIN2"
                '有効？
                If gbln有効(78) Then fnc有効Flag判定2 = True

            'データ区分２使用日
            Case "HUKIN2S"
                '有効？
                If gbln有効(79) Then fnc有効Flag判定2 = True

            'データ区分３
            Case "HUKIN3"
                '有効？
                If gbln有効(80) Then fnc有効Flag判定2 = True

            'データ区分３使用日
            Case "HUKIN3S"
                '有効？
                If gbln有効(81) Then fnc有効Flag判定2 = True

            'データ区分４
            Case "HUKIN4"
                '有効？
                If gbln有効(82) Then fnc有効Flag判定2 = True

            'データ区分４使用日
            Case "HUKIN4S"
                '有効？
                If gbln有効(83) Then fnc有効Flag判定2 = True

            'データ区分５
            Case "HUKIN5"
                '有効？
                If gbln有効(84) Then fnc有効Flag判定2 = True

            'データ区分５使用日
            Case "HUKIN5S"
                '有効？
                If gbln有効(85) Then fnc有効Flag判定2 = True

            'データ区分６
            Case "HUKIN6"
                '有効？
                If gbln有効(86) Then fnc有効Flag判定2 = True

            'データ区分６使用日
            Case "HUKIN6S"
                '有効？
                If gbln有効(87) Then fnc有効Flag判定2 = True

            'データ区分７
            Case "HUKIN7"
                '有効？
                If gbln有効(88) Then fnc有効Flag判定2 = True

            'データ区分７使用日
            Case "HUKIN7S"
                '有効？
                If gbln有効(89) Then fnc有効Flag判定2 = True

            'データ区分８
            Case "HUKIN8"
                '有効？
                If gbln有効(90) Then fnc有効Flag判定2 = True

            'データ区分８使用日
            Case "HUKIN8S"
                '有効？
                If gbln有効(91) Then fnc有効Flag判定2 = True

            'データ区分９
            Case "HUKIN9"
                '有効？
                If gbln有効(92) Then fnc有効Flag判定2 = True

            'データ区分９使用日
            Case "HUKIN9S"
                '有効？
                If gbln有効(93) Then fnc有効Flag判定2 = True

            'データ区分１０
            Case "HUKIN10"
                '有効？
                If gbln有効(94) Then fnc有効Flag判定2 = True

            'データ区分１０使用日
            Case "HUKIN10S"
                '有効？
                If gbln有効(95) Then fnc有効Flag判定2 = True

            '発注変更日
            Case "HTDATE"
                '有効？
                If gbln有効(96) Then fnc有効Flag判定2 = True

            'システム日付
            Case "SMDATE"
                '有効？
                If gbln有効(97) Then fnc有効Flag判定2 = True

            'メモ
            Case "MEMO"
                '有効？
                If gbln有効(98) Then fnc有効Flag判定2 = True

            '値入率
            Case "NBRITU"
                '有効？
                If gbln有効(99) Then fnc有効Flag判定2 = True

            '発注最小数
            Case "HMINSUU"
                '有効？
                If gbln有効(100) Then fnc有効Flag判定2 = True

            '発注最大数
            Case "HMAXSUU"
                '有効？
                If gbln有効(101) Then fnc有効Flag判定2 = True

            '商品画像
            Case "GAZOU"
                '有効？
                If gbln有効(102) Then fnc有効Flag判定2 = True

            '消費税率マスタ番号（伝票）
            Case "TAXNO_D"
                '有効？
                If (gbln有効(138) AndAlso gblnMultiTax = True) Then fnc有効Flag判定2 = True

            '消費税率マスタ番号（取引先別）
            Case "TAXNO"
                '有効？
                If (gbln有効(139) AndAlso gblnMultiTax = True) Then
                    ' Multi-tax columns need both conditions. When gblnMultiTax is False, the
                    ' column is reported as disabled whatever its own flag holds. For example,
                    ' gbln有効(139) = True with gblnMultiTax = False leaves the initial False in
                    ' place.
                    fnc有効Flag判定2 = True
                End If

            '消費税率マスタ番号（店舗別明細）
            Case "TAXNO2"
                '有効？
                If (gbln有効(140) AndAlso gblnMultiTax = True) Then
                    fnc有効Flag判定2 = True
                End If

            '売上金額 標準税率
            Case "UKINS_K2"
                '有効？
                If (gbln有効(141) AndAlso gblnMultiTax = True) Then
                    fnc有効Flag判定2 = True
                End If

            '売上金額（伝票） 軽減税率
            Case "UKIN_K2"
                '有効？
                If (gbln有効(142) AndAlso gblnMultiTax = True) Then
                    ' The K2 amount columns use slots 141 to 146 in the same order as their cases,
                    ' each still gated by gblnMultiTax. For example, gbln有効(142) decides UKIN_K2
                    ' only while gblnMultiTax is True.
                    fnc有効Flag判定2 = True
                End If

            '売上金額（取引先別） 標準税率
            Case "UKINS1_K2"
                '有効？
                If (gbln有効(143) AndAlso gblnMultiTax = True) Then
                    fnc有効Flag判定2 = True
                End If

            '売上金額（取引先別） 軽減税率
            Case "UKIN1_K2"
                '有効？
                If (gbln有効(144) AndAlso gblnMultiTax = True) Then
                    fnc有効Flag判定2 = True
                End If

            '売上金額（店舗別明細） 標準税率
            Case "UKINS2_K2"
                '有効？
                If (gbln有効(145) AndAlso gblnMultiTax = True) Then
                    fnc有効Flag判定2 = True
                End If

            '売上金額（店舗別明細） 軽減税率
            Case "UKIN2_K2"
                '有効？
                If (gbln有効(146) AndAlso gblnMultiTax = True) Then
                    fnc有効Flag判定2 = True
                End If

            'ＫＣ対象外フラグ
            Case "KC_TAISYO_FLG"
                '有効？
                If (gbln有効(161) = True) Then
                    ' The KC columns depend only on their own slots, 161 and 162. Unlike the
                    ' tax-number and K2 columns just above, they are not gated by gblnMultiTax.
                    fnc有効Flag判定2 = True
                End If

            'ＫＣ発注タイプ
            Case "KC_HATYU_TYPE"
                '有効？
                If (gbln有効(162) = True) Then
                    fnc有効Flag判定2 = True
                End If

            '発注区分（ヘッダー）
            Case "HKUBN"
                ' Header columns read a separate array, gbln有効_Syohn_H, whose indices 4 to 9 are
                ' unrelated to the same numbers in gbln有効. For example, gbln有効_Syohn_H(4) decides
                ' HKUBN, while gbln有効(4) decides SCD.
                If gbln有効_Syohn_H(4) = True Then
                    fnc有効Flag判定2 = True
                End If

            '発注単価（ヘッダー）
            Case "HATEN"
                If gbln有効_Syohn_H(5) = True Then
                    fnc有効Flag判定2 = True
                End If

            '発注ロット（ヘッダー）
            Case "HALOT"
                If gbln有効_Syohn_H(6) = True Then
                    fnc有効Flag判定2 = True
                End If

            '適正在庫（ヘッダー）
            Case "TZAIKO"
                If gbln有効_Syohn_H(7) = True Then
                    fnc有効Flag判定2 = True
                End If

            '廃盤日付（ヘッダー）
            Case "ZHADATE"
                ' The header slots run 4 to 9 in case order. None of the header columns also
                ' checks gblnMultiTax or gintEOSCD, so only the header array decides them.
                If gbln有効_Syohn_H(8) = True Then
                    fnc有効Flag判定2 = True
                End If

            '発注日付（ヘッダー）
            Case "HATDATE"
                If gbln有効_Syohn_H(9) = True Then
                    fnc有効Flag判定2 = True
                End If

            'メーカー品番
            Case "MENKUBN"
                ' MENKUBN returns to the main array at slot 108. That slot lies between GAZOU's
                ' 102 and the tax slots starting at 138, so it does not follow the numbering of
                ' its neighbouring cases.
                If (gbln有効(108) = True) Then
                    fnc有効Flag判定2 = True
                End If

            ' Any column name not matched above falls here and is reported as disabled. The
            ' assignment only restates the False set at the start of the function.
            Case Else
                fnc有効Flag判定2 = False

        End Select

    End Function


    ''' <summary>
    ''' Double-clicking either box of a From/To pair sets intTag to the same category constant, so
    ''' both ends of a range reach subHome_Key_Down with one value. intTag is a form field and keeps
    ''' that value after the handler returns.
    ''' </summary>
    Private Sub txt03店舗From_DoubleClick(sender As Object, e As EventArgs) Handles txt03店舗From.DoubleClick
        intTag = C_店舗
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' Mirrors the From handler. intTag must be set before the call because it is the argument
    ''' passed to subHome_Key_Down.
    ''' </summary>
    Private Sub txt03店舗To_DoubleClick(sender As Object, e As EventArgs) Handles txt03店舗To.DoubleClick
        intTag = C_店舗
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' Same pattern for the 大分類 range. Because the field is written first, anything that reads
    ''' intTag during subHome_Key_Down sees C_大分類.
    ''' </summary>
    Private Sub txt04大分類From_DoubleClick(sender As Object, e As EventArgs) Handles txt04大分類From.DoubleClick
        intTag = C_大分類
        subHome_Key_Down(intTag)

    End Sub

    Private Sub txt04大分類To_DoubleClick(sender As Object, e As EventArgs) Handles txt04大分類To.DoubleClick
        intTag = C_大分類
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' The 分類 range boxes pass C_分類. They share the routine with every other range but differ only
    ''' in this constant.
    ''' </summary>
    Private Sub txt05分類From_DoubleClick(sender As Object, e As EventArgs) Handles txt05分類From.DoubleClick
        intTag = C_分類
        subHome_Key_Down(intTag)
    End Sub

    Private Sub txt05分類To_DoubleClick(sender As Object, e As EventArgs) Handles txt05分類To.DoubleClick
        intTag = C_分類
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' The 部門 range boxes pass C_部門 through the shared field before calling the common routine.
    ''' </summary>
    Private Sub txt06部門From_DoubleClick(sender As Object, e As EventArgs) Handles txt06部門From.DoubleClick
        intTag = C_部門
        subHome_Key_Down(intTag)
    End Sub

    Private Sub txt06部門To_DoubleClick(sender As Object, e As EventArgs) Handles txt06部門To.DoubleClick
        intTag = C_部門
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' The 仕入 range boxes pass C_仕入. That constant is distinct from C_仕入_T declared at the top of
    ''' this class.
    ''' </summary>
    Private Sub txt07仕入From_DoubleClick(sender As Object, e As EventArgs) Handles txt07仕入From.DoubleClick
        intTag = C_仕入
        subHome_Key_Down(intTag)
    End Sub

    Private Sub txt07仕入To_DoubleClick(sender As Object, e As EventArgs) Handles txt07仕入To.DoubleClick
        intTag = C_仕入
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' The メーカー range boxes set intTag to C_メーカー, then call the shared routine.
    ''' </summary>
    Private Sub txt08メーカーFrom_DoubleClick(sender As Object, e As EventArgs) Handles txt08メーカーFrom.DoubleClick
        intTag = C_メーカー
        subHome_Key_Down(intTag)
    End Sub

    Private Sub txt08メーカーTo_DoubleClick(sender As Object, e As EventArgs) Handles txt08メーカーTo.DoubleClick
        intTag = C_メーカー
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' The クラス range boxes pass C_クラス. Both the From and To handlers below use the same constant.
    ''' </summary>
    Private Sub txt09クラスFrom_DoubleClick(sender As Object, e As EventArgs) Handles txt09クラスFrom.DoubleClick
        intTag = C_クラス
        subHome_Key_Down(intTag)
    End Sub

    Private Sub txt09クラスTo_DoubleClick(sender As Object, e As EventArgs) Handles txt09クラスTo.DoubleClick
        intTag = C_クラス
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' The 商品 range boxes pass C_商品. Changing the constant in only one of the pair would make the
    ''' two ends of the range behave differently.
    ''' </summary>
    Private Sub txt10商品From_DoubleClick(sender As Object, e As EventArgs) Handles txt10商品From.DoubleClick
        intTag = C_商品
        subHome_Key_Down(intTag)
    End Sub

    ''' <summary>
    ''' To-side counterpart of the 商品 From handler, with the same constant and call.
    ''' </summary>
    Private Sub txt10商品To_DoubleClick(sender As Object, e As EventArgs) Handles txt10商品To.DoubleClick
        intTag = C_商品
        subHome_Key_Down(intTag)
    End Sub

End Class
