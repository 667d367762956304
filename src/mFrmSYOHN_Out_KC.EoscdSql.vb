Option Strict Off
Option Explicit On

Imports GrapeCity.ActiveReports
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

    ' === 20050811 === 変数宣言


    'フィールド定義

    '検索入力された画面のテキストボックス検出
    '本画面では目に見えないテキストボックスのため
    '検索入力された画面のテキストボックスのTagプロパティ
    '（画面上配置番号振り）を読み込む。



    '   11:担当                                     1:1-99
    '   12:顧客                                     1:1-99999()
    '   15:レジ番号                                 1:1-999()
    '   23:移動先店舗                               1:1-999()


    Private Sub txt11担当From_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt11担当From.DoubleClick
        ' intTag is set before the call so subHome_Key_Down knows which field to look up. From and
        ' To share one tag, so both boxes open the same lookup.
        intTag = C_担当
        ' The same number goes into the intTag field and into the argument, so subHome_Key_Down
        ' gets one value whichever it reads. The sender is not passed on, so nothing in this call
        ' tells the From box from the To box.
        Call subHome_Key_Down(intTag)
    End Sub
    ''' <summary>
    ''' Mirrors the From handler with the same tag and the same call, so the two should be kept in
    ''' step when either is changed.
    ''' </summary>
    Private Sub txt11担当To_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt11担当To.DoubleClick
        intTag = C_担当
        Call subHome_Key_Down(intTag)
    End Sub
    ''' <summary>
    ''' The customer pair uses the same two steps: store the tag, then call the lookup with it.
    ''' </summary>
    Private Sub txt12顧客From_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt12顧客From.DoubleClick
        intTag = C_顧客
        Call subHome_Key_Down(intTag)
    End Sub
    Private Sub txt12顧客To_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt12顧客To.DoubleClick
        intTag = C_顧客
        Call subHome_Key_Down(intTag)
    End Sub
    ''' <summary>
    ''' The register number pair follows the same pattern, From and To sharing one tag.
    ''' </summary>
    Private Sub txt15レジ番号From_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt15レジ番号From.DoubleClick
        ' C_レジ番号 is 15, the same number listed for レジ番号 in the table above.
        intTag = C_レジ番号
        Call subHome_Key_Down(intTag)
    End Sub
    Private Sub txt15レジ番号To_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt15レジ番号To.DoubleClick
        intTag = C_レジ番号
        Call subHome_Key_Down(intTag)
    End Sub
    ''' <summary>
    ''' The destination store pair follows the same pattern, From and To sharing one tag.
    ''' </summary>
    Private Sub txt23移動先店舗From_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt23移動先店舗From.DoubleClick
        ' C_移動先店舗 is 23, matching the 移動先店舗 entry in the table above.
        intTag = C_移動先店舗
        Call subHome_Key_Down(intTag)
    End Sub
    Private Sub txt23移動先店舗To_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txt23移動先店舗To.DoubleClick
        intTag = C_移動先店舗
        Call subHome_Key_Down(intTag)
    End Sub


    ''' <summary>
    ''' Column definition has to run first. Rows.Find in SubEOSCD_Table_Get needs the primary key
    ''' set up in SubEOSCD_Table_Set.
    ''' </summary>
    Private Sub SubEOSCD_初期処理()

        'T/EOSCD情報（列定義）
        Call SubEOSCD_Table_Set()
        'T/EOSCD情報（データ取得）
        Call SubEOSCD_Table_Get()

    End Sub


    'T/SYOHN 用 T/EOSCD 情報列定義（メニュー選択時１度だけ実行）
    Private Sub SubEOSCD_Table_Set()


        'DataTableテーブルキー定義用
        Dim mColPK(1) As DataColumn


        'すでに定義済みの場合は何もしない
        If gdtbEOSCD.Columns.Count <> 0 Then Exit Sub


        'データテーブル宣言（列定義）
        mColPK(0) = gdtbEOSCD.Columns.Add("TENPO", GetType(Integer))
        ' SYOHN is loaded from the source JAN column, so lookups must pass the JAN as the product
        ' part of the key.
        mColPK(1) = gdtbEOSCD.Columns.Add("SYOHN", GetType(Long))
        ' Rows created by NewRow start at 0 instead of DBNull.
        gdtbEOSCD.Columns("TENPO").DefaultValue = 0
        gdtbEOSCD.Columns("SYOHN").DefaultValue = 0

        'データテーブル キー定義
        gdtbEOSCD.PrimaryKey = mColPK

        'T/EOSCD項目
        gdtbEOSCD.Columns.Add("SIIRE", GetType(Integer))
        ' SIIRE and EOSCD are added after PrimaryKey is set, so they are plain columns outside the
        ' key, and rows for different stores or products may hold the same supplier or code.
        gdtbEOSCD.Columns("SIIRE").DefaultValue = 0
        ' EOSCD is Long like SYOHN, while SIIRE is Integer. These match the types of the locals
        ' that SubEOSCD_Table_Get copies each value through.
        gdtbEOSCD.Columns.Add("EOSCD", GetType(Long))
        gdtbEOSCD.Columns("EOSCD").DefaultValue = 0

    End Sub

    'T/EOSCD データテーブルデータ取得（メニュー選択時１度だけ実行）
    Private Sub SubEOSCD_Table_Get()

        ' A new table on each call. Only rows copied into gdtbEOSCD outlive the method.
        Dim mdtb_EOSCD As New DataTable
        Dim mcls_EOSCD As clsEOSCD.mclsEOSCD
        ' Each source row passes through these four locals before it is written. Their types equal
        ' the gdtbEOSCD column types, so the writes below need no further narrowing.
        Dim mintSiire As Integer
        Dim mintI As Integer
        Dim mintTenpo As Integer
        Dim mlngJAN As Long
        Dim mlngEOSCD As Long

        ' Two-element key in the same order as PrimaryKey, TENPO then SYOHN, because Rows.Find
        ' matches the key values by position.
        Dim mobjKey(1) As Object
        Dim mdrwSrc As DataRow
        ' Holds the cached row that Find returns, or the new row built when Find returns Nothing.
        Dim mdrwEOSCD As DataRow

        '初期処理
        mcls_EOSCD = gobjEOSCD
        ' The company is set on gobjEOSCD before the query runs, so the fetch uses gintIni会社.
        mcls_EOSCD.mintKaisya = gintIni会社
        ' When fncSQL_DataTable_Index_Get returns False, the loop is skipped and nothing is added.
        ' gdtbEOSCD keeps any rows it already had, and no error is raised here.
        With mcls_EOSCD

            '---------------------------------------
            'データ取得
            '---------------------------------------
            If .fncSQL_DataTable_Index_Get(mdtb_EOSCD) = True Then
                'データテーブルへ格納
                For mintI = 0 To mdtb_EOSCD.Rows.Count - 1
                    'データ取得
                    mdrwSrc = mdtb_EOSCD.Rows(mintI)
                    ' With Option Strict Off these are implicit conversions. A DBNull in any of
                    ' the four columns makes the assignment throw.
                    mintTenpo = mdrwSrc("TENPO")
                    ' JAN is read as Long and goes into both the key and the SYOHN column, so the
                    ' cache is keyed by store and JAN.
                    mlngJAN = mdrwSrc("JAN")
                    ' Narrowed to Integer, so a supplier code beyond the Integer range fails on
                    ' this line before anything is added for the row.
                    mintSiire = mdrwSrc("SIIRE")
                    ' EOSCD is stored unchanged beside SIIRE and plays no part in the key.
                    mlngEOSCD = mdrwSrc("EOSCD")

                    'キーオブジェクト
                    mobjKey(0) = mintTenpo
                    ' The JAN takes the SYOHN slot of the key, so a cached row is matched by store
                    ' and JAN alone.
                    mobjKey(1) = mlngJAN

                    'データテーブルへ格納
                    mdrwEOSCD = gdtbEOSCD.Rows.Find(mobjKey)
                    ' When the source returns the same store and JAN twice, the first row is kept
                    ' and later ones are skipped. Rows already cached from an earlier call are
                    ' never overwritten.
                    If mdrwEOSCD Is Nothing Then
                        ' All four columns are set below, so rows made here never show the 0
                        ' defaults from SubEOSCD_Table_Set.
                        mdrwEOSCD = gdtbEOSCD.NewRow
                        mdrwEOSCD("TENPO") = mintTenpo
                        mdrwEOSCD("SYOHN") = mlngJAN
                        ' SIIRE is carried as a plain value that Find never matches on. Only one
                        ' supplier per store and JAN can therefore be cached, the first one
                        ' returned.
                        mdrwEOSCD("SIIRE") = mintSiire
                        mdrwEOSCD("EOSCD") = mlngEOSCD
                        ' Add runs after every field is set. The Find check above keeps it from
                        ' meeting a duplicate key, which Rows.Add would reject with an exception.
                        gdtbEOSCD.Rows.Add(mdrwEOSCD)
                    End If
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds the export SELECT in mstrSQL from the gbln有効 and gbln有効_Syohn_H selections. Only C_商品
    ''' is handled; any other intMaster leaves mstrSQL empty. mstrSQL_Order is set only inside that
    ''' case.
    ''' </summary>
    Private Sub subNewSQL_Set(ByVal intMaster As Integer)

        Dim mintI As Integer
        ' Holds one pass's fragment. It is Nothing, a single column, or, for a supplier slot,
        ' three columns joined with commas.
        Dim mstrSQL_Syohn As String
        ' Set by any column appended after the loop, including the S columns for invoice, K2 and
        ' Kc. It alone decides whether SYOHN_H SH is added to FROM and joined in WHERE.
        Dim mblnSyohn_H As Boolean

        ' Reset first so nothing from an earlier build carries over. For any intMaster other than
        ' C_商品, these empty values are the result.
        mstrSQL = ""
        mstrSQL_Main = ""
        mstrSQL_Where = ""

        'マスターの種類を振り分ける
        Select Case intMaster

            ' Only this case fills the strings. The loop, the trailing columns, FROM, WHERE and
            ' ORDER BY are all built inside it.
            Case C_商品

                'メイン
                mstrSQL_Main = mstrSQL_Main & "SELECT" & vbNewLine
                ' The prefix is six letters, a line break and seven spaces, and the length test
                ' further down relies on exactly this.
                mstrSQL_Main = mstrSQL_Main & Space(7)

                ' The counter sets the output order, not which flag is read, because each case
                ' picks its own flag. gbln有効 must hold at least 163 items, since the lines after
                ' the loop read up to index 162 and a shorter array throws there.
                For mintI = 3 To gbln有効.Length - 1
                    ' Cleared each pass so an unselected field adds nothing. In VB, "=" against
                    ' Nothing also matches "", so an empty string is skipped the same way.
                    mstrSQL_Syohn = Nothing
                    ' Counter values 3 to 100 each map to one case. Any other value falls through
                    ' to Case Else.
                    Select Case mintI
                        Case 3
                            If gbln有効(3) Then mstrSQL_Syohn = "NVL(S.CD,        0) AS CD "
                        Case 4
                            If gbln有効(4) Then
                                mstrSQL_Syohn = "NVL(S.SCD,       0) AS SCD "
                                ' When gintEOSCD is 1, adds a constant EOSCD column of 0 right
                                ' after SCD. It only appears when SCD is selected.
                                If gintEOSCD = 1 Then
                                    mstrSQL_Syohn = mstrSQL_Syohn & "   , 0 AS EOSCD "
                                End If
                            End If
                        Case 5
                            If gbln有効(5) Then mstrSQL_Syohn = "NVL(S.NM,      ' ') AS NM "
                        Case 6
                            If gbln有効(6) Then mstrSQL_Syohn = "NVL(S.KANA,    ' ') AS KANA "
                        Case 7
                            If gbln有効(7) Then mstrSQL_Syohn = "NVL(S.KIKAKU,  ' ') AS KIKAKU "
                        ' From here the case number and the flag index differ: case 8 emits CLASS
                        ' when flag 10 is set and case 9 emits BUMON for flag 8. The export order
                        ' is therefore CD, SCD, NM, KANA, KIKAKU, CLASS, BUMON, MAKER, not flag
                        ' order.
                        Case 8
                            If gbln有効(10) Then mstrSQL_Syohn = "NVL(S.CLASS,     0) AS CLASS "
                        Case 9
                            If gbln有効(8) Then mstrSQL_Syohn = "NVL(S.BUMON,     0) AS BUMON "
                        Case 10
                            If gbln有効(9) Then mstrSQL_Syohn = "NVL(S.MAKER,     0) AS MAKER "
                        Case 11
                            ' NVL turns a missing amount into 0.0, a missing code into 0 and
                            ' missing text into a single space, so no selected column comes back
                            ' null.
                            If gbln有効(30) Then mstrSQL_Syohn = "NVL(S.TEIKA,   0.0) AS TEIKA "
                        Case 12
                            If gbln有効(31) Then mstrSQL_Syohn = "NVL(S.IDKIN,   0.0) AS IDKIN "
                        Case 13
                            If gbln有効(15) Then mstrSQL_Syohn = "NVL(S.URITAX,    0) AS URITAX "
                        Case 14
                            If gbln有効(16) Then mstrSQL_Syohn = "NVL(S.SIRTAX,    0) AS SIRTAX "
                        Case 15
                            If gbln有効(17) Then mstrSQL_Syohn = "NVL(S.ITAK,      0) AS ITAK "
                        Case 16
                            If gbln有効(18) Then mstrSQL_Syohn = "NVL(S.SETKUB,    0) AS SETKUB "
                        Case 17
                            If gbln有効(22) Then mstrSQL_Syohn = "NVL(S.MIX,       0) AS MIX "
                        Case 18
                            If gbln有効(23) Then mstrSQL_Syohn = "NVL(S.TANABAN,   0) AS TANABAN "
                        Case 19
                            If gbln有効(25) Then mstrSQL_Syohn = "NVL(S.SYUKYU,    0) AS SYUKYU "
                        Case 20
                            If gbln有効(26) Then mstrSQL_Syohn = "NVL(S.DOSUU,   0.0) AS DOSUU "
                        Case 21
                            If gbln有効(27) Then mstrSQL_Syohn = "NVL(S.YOURYOU, 0.0) AS YOURYOU "
                        Case 22
                            If gbln有効(28) Then mstrSQL_Syohn = "NVL(S.IRISUU,  0.0) AS IRISUU "
                        Case 23
                            If gbln有効(29) Then mstrSQL_Syohn = "NVL(S.TANI,      0) AS TANI "
                        Case 24
                            If gbln有効(24) Then mstrSQL_Syohn = "NVL(S.TANTO,     0) AS TANTO "
                        Case 25
                            If gbln有効(11) Then mstrSQL_Syohn = "NVL(S.REPOT,     0) AS REPOT "
                        Case 26
                            ' Flag 32 adds three columns that read S1 and E1. The same flag adds
                            ' those aliases to FROM and their join lines to WHERE, so all three
                            ' places must change together.
                            If gbln有効(32) Then
                                mstrSQL_Syohn = "NVL(S.SIIRE,     0) AS SIIRE1 "
                                mstrSQL_Syohn = mstrSQL_Syohn & "   , NVL(S1.NM,     ' ') AS SIIRENM1 "
                                mstrSQL_Syohn = mstrSQL_Syohn & "   , NVL(E1.EOSCD,    0) AS EOSCD1 "
                            End If
                        Case 27
                            ' The flag index is the constant C_発注_T, so changing that constant's
                            ' value moves which choice gates UKINS1.
                            If gbln有効(C_発注_T) Then mstrSQL_Syohn = "NVL(S.UKINS,   0.0) AS UKINS1 "
                        Case 28
                            If gbln有効(C_売上_T) Then mstrSQL_Syohn = "NVL(S.UKIN,    0.0) AS UKIN1 "
                        Case 29
                            If gbln有効(35) Then mstrSQL_Syohn = "NVL(S.DKINS,   0.0) AS DKINS1 "
                        Case 30
                            If gbln有効(C_仕入_T) Then mstrSQL_Syohn = "NVL(S.DKIN,    0.0) AS DKIN1 "
                        Case 31
                            If gbln有効(37) Then mstrSQL_Syohn = "NVL(S.TUKINS,  0.0) AS TUKINS "
                        Case 32
                            If gbln有効(C_移動_T) Then mstrSQL_Syohn = "NVL(S.TUKIN,   0.0) AS TUKIN "
                        Case 33
                            If gbln有効(C_棚卸_T) Then mstrSQL_Syohn = "NVL(S.TDKINS,  0.0) AS TDKINS "
                        Case 34
                            If gbln有効(40) Then mstrSQL_Syohn = "NVL(S.TDKIN,   0.0) AS TDKIN "
                        Case 35
                            ' The second supplier slot reads S.SIIRE1 through the S2 and E2
                            ' aliases, which flag 41 also adds to FROM and WHERE.
                            If gbln有効(41) Then
                                mstrSQL_Syohn = "NVL(S.SIIRE1,    0) AS SIIRE2 "
                                mstrSQL_Syohn = mstrSQL_Syohn & "   , NVL(S2.NM,     ' ') AS SIIRENM2 "
                                mstrSQL_Syohn = mstrSQL_Syohn & "   , NVL(E2.EOSCD,    0) AS EOSCD2 "
                            End If
                        Case 36
                            If gbln有効(42) Then mstrSQL_Syohn = "NVL(S.UKINS1,  0.0) AS UKINS2 "
                        Case 37
                            If gbln有効(43) Then mstrSQL_Syohn = "NVL(S.UKIN1,   0.0) AS UKIN2 "
                        Case 38
                            If gbln有効(44) Then mstrSQL_Syohn = "NVL(S.DKINS1,  0.0) AS DKINS2 "
                        Case 39
                            If gbln有効(45) Then mstrSQL_Syohn = "NVL(S.DKIN1,   0.0) AS DKIN2 "
                        Case 40
                            ' The third slot reads S.SIIRE2 through S3 and E3, which are paired
                            ' with the flag 46 lines further down.
                            If gbln有効(46) Then
                                mstrSQL_Syohn = "NVL(S.SIIRE2,    0) AS SIIRE3 "
                                mstrSQL_Syohn = mstrSQL_Syohn & "   , NVL(S3.NM,     ' ') AS SIIRENM3 "
                                mstrSQL_Syohn = mstrSQL_Syohn & "   , NVL(E3.EOSCD,    0) AS EOSCD3 "
                            End If
                        Case 41
                            If gbln有効(47) Then mstrSQL_Syohn = "NVL(S.UKINS2,  0.0) AS UKINS3 "
                        Case 42
                            If gbln有効(48) Then mstrSQL_Syohn = "NVL(S.UKIN2,   0.0) AS UKIN3 "
                        Case 43
                            If gbln有効(49) Then mstrSQL_Syohn = "NVL(S.DKINS2,  0.0) AS DKINS3 "
                        Case 44
                            If gbln有効(50) Then mstrSQL_Syohn = "NVL(S.DKIN2,   0.0) AS DKIN3 "
                        Case 45
                            If gbln有効(12) Then mstrSQL_Syohn = "NVL(S.HINBAN,  ' ') AS HINBAN "
                        Case 46
                            If gbln有効(13) Then mstrSQL_Syohn = "NVL(S.COLOR,   ' ') AS COLOR "
                        Case 47
                            If gbln有効(14) Then mstrSQL_Syohn = "NVL(S.SSIZE,   ' ') AS SSIZE "
                        Case 48
                            If gbln有効(57) Then mstrSQL_Syohn = "NVL(S.COLONO,    0) AS COLONO "
                        Case 49
                            If gbln有効(58) Then mstrSQL_Syohn = "NVL(S.SIZENO,    0) AS SIZENO "
                        Case 50
                            If gbln有効(59) Then mstrSQL_Syohn = "NVL(S.KISETU,    0) AS KISETU "
                        Case 51
                            If gbln有効(60) Then mstrSQL_Syohn = "NVL(S.GENKA,     0) AS GENKA "
                        Case 52
                            If gbln有効(61) Then mstrSQL_Syohn = "NVL(S.PRES,      0) AS PRES "
                        Case 53
                            ' Cases 53 to 55 read flags 19 to 21, so these columns come out near
                            ' the end even though their flags are low.
                            If gbln有効(19) Then mstrSQL_Syohn = "NVL(S.NKUBN1,    0) AS NKUBN1 "
                        Case 54
                            If gbln有効(20) Then mstrSQL_Syohn = "NVL(S.NKUBN2,    0) AS NKUBN2 "
                        Case 55
                            If gbln有効(21) Then mstrSQL_Syohn = "NVL(S.PBAISU,    0) AS PBAISU "
                        Case 56
                            If gbln有効(62) Then mstrSQL_Syohn = "NVL(S.KIKAKCD1,  0) AS KIKAKCD1 "
                        Case 57
                            If gbln有効(63) Then mstrSQL_Syohn = "NVL(S.KIKAKCD2,  0) AS KIKAKCD2 "
                        Case 58
                            If gbln有効(64) Then mstrSQL_Syohn = "NVL(S.KIKAKCD3,  0) AS KIKAKCD3 "
                        Case 59
                            If gbln有効(65) Then mstrSQL_Syohn = "NVL(S.KIKAKCD4,  0) AS KIKAKCD4 "
                        Case 60
                            If gbln有効(66) Then mstrSQL_Syohn = "NVL(S.KIKAKCD5,  0) AS KIKAKCD5 "
                        Case 61
                            If gbln有効(67) Then mstrSQL_Syohn = "NVL(S.KIKAKCD6,  0) AS KIKAKCD6 "
                        Case 62
                            ' Cases 62 to 64 read flags 51 to 53. The case number gives the place
                            ' in the list and the flag gives the choice.
                            If gbln有効(51) Then mstrSQL_Syohn = "NVL(S.KUKIN1,  0.0) AS KUKIN1 "
                        Case 63
                            If gbln有効(52) Then mstrSQL_Syohn = "NVL(S.KUKIN2,  0.0) AS KUKIN2 "
                        Case 64
                            If gbln有効(53) Then mstrSQL_Syohn = "NVL(S.KUKIN3,  0.0) AS KUKIN3 "
                        Case 65
                            If gbln有効(69) Then mstrSQL_Syohn = "NVL(S.HINKUBN1,  0) AS HINKUBN1 "
                        ' HINKUBN2 is gated by the same flag index, 69, as HINKUBN1, so the two
                        ' are always chosen together.
                        Case 66
                            If gbln有効(69) Then mstrSQL_Syohn = "NVL(S.HINKUBN2,  0) AS HINKUBN2 "
                        Case 67
                            If gbln有効(54) Then mstrSQL_Syohn = "NVL(S.UDATE,     0) AS UDATE "
                        Case 68
                            If gbln有効(55) Then mstrSQL_Syohn = "NVL(S.SSDATE,    0) AS SSDATE "
                        Case 69
                            If gbln有効(56) Then mstrSQL_Syohn = "NVL(S.ESDATE,    0) AS ESDATE "
                        Case 70
                            ' Cases 70 to 99 read the flag three above the counter (70 reads 73,
                            ' 99 reads 102), and case 100 reads 108. A new column here needs both
                            ' a new case and its own flag index.
                            If gbln有効(73) Then mstrSQL_Syohn = "NVL(S.OPEN1,    0) AS OPEN1 "
                        Case 71
                            If gbln有効(74) Then mstrSQL_Syohn = "NVL(S.KINKYU,   0) AS KINKYU "
                        Case 72
                            If gbln有効(75) Then mstrSQL_Syohn = "NVL(S.KDATE,   0) AS KDATE "
                        Case 73
                            If gbln有効(76) Then mstrSQL_Syohn = "NVL(S.HUKIN1,   0) AS HUKIN1 "
                        Case 74
                            If gbln有効(77) Then mstrSQL_Syohn = "NVL(S.HUKIN1S,   0) AS HUKIN1S "
                        Case 75
                            If gbln有効(78) Then mstrSQL_Syohn = "NVL(S.HUKIN2,   0) AS HUKIN2 "
                        Case 76
                            If gbln有効(79) Then mstrSQL_Syohn = "NVL(S.HUKIN2S,   0) AS HUKIN2S "
                        Case 77
                            If gbln有効(80) Then mstrSQL_Syohn = "NVL(S.HUKIN3,   0) AS HUKIN3 "
                        Case 78
                            If gbln有効(81) Then mstrSQL_Syohn = "NVL(S.HUKIN3S,   0) AS HUKIN3S "
                        Case 79
                            If gbln有効(82) Then mstrSQL_Syohn = "NVL(S.HUKIN4,   0) AS HUKIN4 "
                        Case 80
                            If gbln有効(83) Then mstrSQL_Syohn = "NVL(S.HUKIN4S,   0) AS HUKIN4S "
                        Case 81
                            If gbln有効(84) Then mstrSQL_Syohn = "NVL(S.HUKIN5,   0) AS HUKIN5 "
                        Case 82
                            If gbln有効(85) Then mstrSQL_Syohn = "NVL(S.HUKIN5S,   0) AS HUKIN5S "
                        Case 83
                            If gbln有効(86) Then mstrSQL_Syohn = "NVL(S.HUKIN6,   0) AS HUKIN6 "
                        Case 84
                            If gbln有効(87) Then mstrSQL_Syohn = "NVL(S.HUKIN6S,   0) AS HUKIN6S "
                        Case 85
                            If gbln有効(88) Then mstrSQL_Syohn = "NVL(S.HUKIN7,   0) AS HUKIN7 "
                        Case 86
                            If gbln有効(89) Then mstrSQL_Syohn = "NVL(S.HUKIN7S,   0) AS HUKIN7S "
                        Case 87
                            If gbln有効(90) Then mstrSQL_Syohn = "NVL(S.HUKIN8,   0) AS HUKIN8 "
                        Case 88
                            If gbln有効(91) Then mstrSQL_Syohn = "NVL(S.HUKIN8S,   0) AS HUKIN8S "
                        Case 89
                            If gbln有効(92) Then mstrSQL_Syohn = "NVL(S.HUKIN9,   0) AS HUKIN9 "
                        Case 90
                            If gbln有効(93) Then mstrSQL_Syohn = "NVL(S.HUKIN9S,   0) AS HUKIN9S "
                        Case 91
                            If gbln有効(94) Then mstrSQL_Syohn = "NVL(S.HUKIN10,   0) AS HUKIN10 "
                        Case 92
                            If gbln有効(95) Then mstrSQL_Syohn = "NVL(S.HUKIN10S,   0) AS HUKIN10S "
                        Case 93
                            If gbln有効(96) Then mstrSQL_Syohn = "NVL(S.HTDATE,   0) AS HTDATE "
                        Case 94
                            If gbln有効(97) Then mstrSQL_Syohn = "NVL(S.SMDATE,   0) AS SMDATE "
                        Case 95
                            If gbln有効(98) Then mstrSQL_Syohn = "NVL(S.MEMO,   ' ') AS MEMO "
                        Case 96
                            If gbln有効(99) Then mstrSQL_Syohn = "NVL(S.NBRITU,   0) AS NBRITU "
                        Case 97
                            If gbln有効(100) Then mstrSQL_Syohn = "NVL(S.HMINSUU,   0) AS HMINSUU "
                        Case 98
                            If gbln有効(101) Then mstrSQL_Syohn = "NVL(S.HMAXSUU,   0) AS HMAXSUU "
                        Case 99
                            If gbln有効(102) Then mstrSQL_Syohn = "NVL(S.GAZOU,   ' ') AS GAZOU "
                        Case 100
                            ' MENKUBN can be chosen only when gintTaxFree is 1. Otherwise flag 108
                            ' is ignored.
                            If gintTaxFree = 1 Then
                                If gbln有効(108) Then mstrSQL_Syohn = "NVL(S.MENKUBN,   0) AS MENKUBN "
                            End If
                        ' Counter values above 100 match no case, so mstrSQL_Syohn stays Nothing
                        ' and the test below adds nothing.
                        Case Else
                    End Select
                    'データがある場合
                    If Not mstrSQL_Syohn = Nothing Then
                        ' 15 is the length of the "SELECT" + vbNewLine + Space(7) prefix (6 + 2 +
                        ' 7). A longer string means a column is already present, so the next one
                        ' needs a leading comma.
                        If mstrSQL_Main.Length > 15 Then
                            ' Example: once CD is added the string is longer than 15, so SCD is
                            ' appended as "   , NVL(S.SCD, ...". Every fragment ends with
                            ' vbNewLine, giving one column per line.
                            mstrSQL_Main = mstrSQL_Main & "   , " & mstrSQL_Syohn & vbNewLine
                        Else
                            mstrSQL_Main = mstrSQL_Main & mstrSQL_Syohn & vbNewLine
                        End If
                    End If
                Next

                'DBのカラム追加後、画面から選択可能にしました
                mblnSyohn_H = False
                ' " ," is added only if the loop added a column, so a first column coming from the
                ' lines below gets no leading comma. Each of those lines ends with ",", leaving
                ' one comma between columns.
                If mstrSQL_Main.Length > 15 Then mstrSQL_Main = mstrSQL_Main & " ,"
                ' Each SYOHN_H column ends with "," and sets mblnSyohn_H, which adds SH to FROM
                ' and its join.
                If gbln有効_Syohn_H(4) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(SH.HKUBN,   0) AS HKUBN ," : mblnSyohn_H = True
                If gbln有効_Syohn_H(5) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(SH.HATEN,   0) AS HATEN ," : mblnSyohn_H = True
                If gbln有効_Syohn_H(6) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(SH.HALOT,   0) AS HALOT ," : mblnSyohn_H = True
                If gbln有効_Syohn_H(7) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(SH.TZAIKO,   0) AS TZAIKO ," : mblnSyohn_H = True
                If gbln有効_Syohn_H(8) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(SH.ZHADATE,   0) AS ZHADATE ," : mblnSyohn_H = True
                If gbln有効_Syohn_H(9) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(SH.HATDATE,   0) AS HATDATE ," : mblnSyohn_H = True


                'インボイス仕様対応  TAXNO/TAXNO2/TAXNO_D
                If gbln有効(139) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.TAXNO,   0) AS TAXNO ," : mblnSyohn_H = True
                ' Like the line above, these read S columns but set mblnSyohn_H, so choosing any
                ' of them also brings in SYOHN_H SH and its outer join. They are emitted in line
                ' order, TAXNO (139), TAXNO2 (140), TAXNO_D (138), not in flag order.
                If gbln有効(140) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.TAXNO2,   0) AS TAXNO2 ," : mblnSyohn_H = True
                If gbln有効(138) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.TAXNO_D,   0) AS TAXNO_D ," : mblnSyohn_H = True

                '複数税率対応（K2追加）
                If gbln有効(141) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.UKINS_K2,   0) AS UKINS_K2 ," : mblnSyohn_H = True
                ' The K2 columns come out in flag order 141 to 146, after the invoice columns and
                ' before the Kc ones.
                If gbln有効(142) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.UKIN_K2,   0) AS UKIN_K2 ," : mblnSyohn_H = True
                If gbln有効(143) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.UKINS1_K2,   0) AS UKINS1_K2 ," : mblnSyohn_H = True
                If gbln有効(144) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.UKIN1_K2,   0) AS UKIN1_K2 ," : mblnSyohn_H = True
                If gbln有効(145) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.UKINS2_K2,   0) AS UKINS2_K2 ," : mblnSyohn_H = True
                If gbln有効(146) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.UKIN2_K2,   0) AS UKIN2_K2 ," : mblnSyohn_H = True
                'Kcメニュー
                If gbln有効(161) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.KC_TAISYO_FLG,   0) AS KC_TAISYO_FLG ," : mblnSyohn_H = True
                If gbln有効(162) Then mstrSQL_Main = mstrSQL_Main & vbNewLine & " NVL(S.KC_HATYU_TYPE,   0) AS KC_HATYU_TYPE ," : mblnSyohn_H = True

                ' TrimEnd with "," strips every trailing comma and nothing else. " ... AS
                ' KC_HATYU_TYPE ," becomes " ... AS KC_HATYU_TYPE ", and a lone " ," left when no
                ' later column was chosen becomes " ".
                mstrSQL_Main = mstrSQL_Main.TrimEnd(",")

                ' FROM starts with two spaces, which separate it from the last column whatever
                ' TrimEnd left at the end.
                mstrSQL_Main = mstrSQL_Main & "  FROM SYOHN S " & vbNewLine
                ' Each supplier slot adds its SIIRE and EOSCD aliases under the same flag that
                ' added its columns, so a selected slot always has both aliases in FROM.
                If gbln有効(32) Then mstrSQL_Main = mstrSQL_Main & "      ,SIIRE S1, EOSCD E1" & vbNewLine
                If gbln有効(41) Then mstrSQL_Main = mstrSQL_Main & "      ,SIIRE S2, EOSCD E2" & vbNewLine
                If gbln有効(46) Then mstrSQL_Main = mstrSQL_Main & "      ,SIIRE S3, EOSCD E3" & vbNewLine
                ' SYOHN_H comes last in FROM and is added only when mblnSyohn_H was set above.
                If mblnSyohn_H Then mstrSQL_Main = mstrSQL_Main & "      ,SYOHN_H SH" & vbNewLine

                mstrSQL_Main = mstrSQL_Main & "  WHERE " & vbNewLine
                ' Always true, so every following condition can start with AND whichever joins are
                ' added.
                mstrSQL_Main = mstrSQL_Main & "       1 = 1" & vbNewLine
                ' The (+) marks are Oracle outer joins, so a product with no matching supplier or
                ' ordering code still appears. NVL then turns the missing name into ' ' and the
                ' missing code into 0. E1 matches on store, supplier and product code.
                If gbln有効(32) Then
                    ' KAISYA is matched on every joined alias, so a supplier or ordering code row
                    ' is taken only from the product's own company.
                    mstrSQL_Main = mstrSQL_Main & "   AND S1.KAISYA(+) = S.KAISYA" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND S1.CD(+) = S.SIIRE" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E1.KAISYA(+) = S.KAISYA" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E1.TENPO(+) = S.TENPO" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E1.SIIRE(+) = S.SIIRE" & vbNewLine
                    ' E1.JAN is matched against S.CD, the product code, the same pairing gdtbEOSCD
                    ' uses when it stores JAN under SYOHN.
                    mstrSQL_Main = mstrSQL_Main & "   AND E1.JAN(+) = S.CD" & vbNewLine
                End If
                If gbln有効(41) Then
                    mstrSQL_Main = mstrSQL_Main & "   AND S2.KAISYA(+) = S.KAISYA" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND S2.CD(+) = S.SIIRE1" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E2.KAISYA(+) = S.KAISYA" & vbNewLine
                    ' Each slot matches ordering codes on its own supplier column, here S.SIIRE1,
                    ' with the same store and product code as the first slot.
                    mstrSQL_Main = mstrSQL_Main & "   AND E2.TENPO(+) = S.TENPO" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E2.SIIRE(+) = S.SIIRE1" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E2.JAN(+) = S.CD" & vbNewLine
                End If
                If gbln有効(46) Then
                    mstrSQL_Main = mstrSQL_Main & "   AND S3.KAISYA(+) = S.KAISYA" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND S3.CD(+) = S.SIIRE2" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E3.KAISYA(+) = S.KAISYA" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E3.TENPO(+) = S.TENPO" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E3.SIIRE(+) = S.SIIRE2" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND E3.JAN(+) = S.CD" & vbNewLine
                End If
                ' Unlike the supplier slots, SH has no supplier condition. It is matched only on
                ' company, store and product code.
                If mblnSyohn_H Then
                    mstrSQL_Main = mstrSQL_Main & "   AND SH.KAISYA(+) = S.KAISYA" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND SH.TENPO(+) = S.TENPO" & vbNewLine
                    mstrSQL_Main = mstrSQL_Main & "   AND SH.CD(+) = S.CD" & vbNewLine
                End If
                ' Only rows with DELDATE 0 are exported, so deleted products never appear.
                mstrSQL_Main = mstrSQL_Main & "   AND S.DELDATE = 0 " & vbNewLine

                'オーダー
                mstrSQL_Order = "  ORDER BY 1 "

                ' mstrSQL is the main text plus ORDER BY 1, which sorts by the first selected
                ' column: CD when flag 3 is on, otherwise whichever column comes first in the
                ' list.
                mstrSQL = mstrSQL_Main & mstrSQL_Order

        End Select

    End Sub


End Class
