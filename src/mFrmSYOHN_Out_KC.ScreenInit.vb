' Fills the search form's From and To criteria boxes with starting values before the user edits
' them. Most range boxes copy the per-item mlngInitFrom and mlngInitTo defaults from gudt項目Data,
' while the date, year-month and time boxes derive from gintSTART_Date and gintSTART_Time. The
' store boxes follow their own chain of settings, and the From side also writes the shared
' gintTenpo and gstrTenpoNm values. The routine then blanks the name labels, sets which function
' keys are enabled and applies them, and resets the cancel flag, focus, radio choice and result
' grid. Last, it hides and zeroes the store criteria when mintSyohnTenpoLock is 1.
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Step order matters here: the store-lock block runs last, so it overrides any store values
    ''' set earlier with "0" on both sides.
    ''' </summary>
    Private Sub sub画面初期化()

        '(検索 FROM)
        txt01日付From.Text = Format(gudt項目Data(C_日付).mlngInitFrom, "0000/00/00") '日付
        ' The first four digits of the start time, padded to six, become hours and minutes, e.g.
        ' 93015 gives "0930", which formats as "09:30". Time From and To always start equal.
        txt02時間From.Text = Format(CInt(Mid(Format(gintSTART_Time, "000000"), 1, 4)), "00:00") '時刻
        ' A store passed in through mintInTenpo wins. Otherwise gintIni処理店舗 is used, unless it is
        ' 0 or 99999, in which case the item default fills the box and the shared store is
        ' cleared. For example, mintInTenpo 0 and gintIni処理店舗 12 give a box showing 12, gintTenpo
        ' 12 and a name lookup.
        If mintInTenpo = 0 Then '店舗未指定時
            If gintIni処理店舗 = 99999 Or gintIni処理店舗 = 0 Then '初期処理時店舗ゼロ、MAX99999時
                txt03店舗From.Text = gudt項目Data(C_店舗).mlngInitFrom
                gintTenpo = 0
                lbl03店舗NmFrom.Text = Nothing
                gstrTenpoNm = Nothing
            Else '初期処理時店舗に出力
                Dim R As DataRow = Nothing

                txt03店舗From.Text = gintIni処理店舗
                gintTenpo = gintIni処理店舗
                ' Rows.Find searches gdtbTenpo by its primary key, so the table needs one defined.
                ' When no row matches, the label and gstrTenpoNm are both left empty and no error
                ' is raised.
                R = gdtbTenpo.Rows.Find(gintTenpo)
                If R Is Nothing Then
                    lbl03店舗NmFrom.Text = Nothing
                    gstrTenpoNm = Nothing
                Else
                    lbl03店舗NmFrom.Text = R("NM").ToString
                    gstrTenpoNm = R("NM").ToString
                End If
            End If
        Else '店舗選択画面より呼ばれた時
            Dim R As DataRow = Nothing

            ' The format "#0" always shows at least one digit, so a store number of 7 shows as
            ' "7".
            txt03店舗From.Text = Format(mintInTenpo, "#0")
            gintTenpo = mintInTenpo
            R = gdtbTenpo.Rows.Find(mintInTenpo)
            If R Is Nothing Then
                lbl03店舗NmFrom.Text = Nothing
                gstrTenpoNm = Nothing
            Else
                lbl03店舗NmFrom.Text = R("NM").ToString
                gstrTenpoNm = R("NM").ToString
            End If
        End If

        ' The numeric defaults become text through implicit conversion, so no padding is added: a
        ' default of 5 shows as "5".
        txt04大分類From.Text = gudt項目Data(C_大分類).mlngInitFrom '大分類
        txt05分類From.Text = gudt項目Data(C_分類).mlngInitFrom '分類
        txt06部門From.Text = gudt項目Data(C_部門).mlngInitFrom '部門
        txt07仕入From.Text = gudt項目Data(C_仕入).mlngInitFrom '仕入
        txt08メーカーFrom.Text = gudt項目Data(C_メーカー).mlngInitFrom 'メーカー
        txt09クラスFrom.Text = gudt項目Data(C_クラス).mlngInitFrom 'クラス
        txt10商品From.Text = gudt項目Data(C_商品).mlngInitFrom '商品
        txt11担当From.Text = gudt項目Data(C_担当).mlngInitFrom '担当
        txt12顧客From.Text = gudt項目Data(C_顧客).mlngInitFrom '顧客
        txt13客層From.Text = gudt項目Data(C_客層).mlngInitFrom '客層
        txt14酒級From.Text = gudt項目Data(C_酒級).mlngInitFrom '酒級
        txt15レジ番号From.Text = gudt項目Data(C_レジ番号).mlngInitFrom 'レジ番号
        txt16棚番号From.Text = gudt項目Data(C_棚番号).mlngInitFrom '棚番号
        txt17端末番号From.Text = gudt項目Data(C_端末番号).mlngInitFrom '端末番号

        txt18区分From.Text = gudt項目Data(C_区分).mlngInitFrom '区分
        txt19振替区分From.Text = gudt項目Data(C_振替区分).mlngInitFrom '振替区分

        txt20伝票番号From.Text = gudt項目Data(C_伝票番号).mlngInitFrom '伝票番号
        txt21特売From.Text = gudt項目Data(C_特売).mlngInitFrom '特売
        txt22委託From.Text = gudt項目Data(C_委託).mlngInitFrom '委託
        txt23移動先店舗From.Text = gudt項目Data(C_移動先店舗).mlngInitFrom '移動先店舗
        ' Mid takes the first six characters of gintSTART_Date's digits, the year and month of an
        ' eight-digit yyyymmdd value. That number is then formatted as "0000/00". The three date
        ' boxes below use the full eight digits with "0000/00/00".
        txt24年月From.Text = Format(CInt(Mid(gintSTART_Date, 1, 6)), "0000/00") '年月
        txt25伝票日付From.Text = Format(gintSTART_Date, "0000/00/00") '伝票日付
        txt26入荷日付From.Text = Format(gintSTART_Date, "0000/00/00") '入荷日付
        txt27発注日付From.Text = Format(gintSTART_Date, "0000/00/00") '発注日付
        ' The From dummy-one box starts empty, while its To partner takes the item default.
        txt28ダミー1From.Text = Nothing 'ダミー１
        txt29ダミー2From.Text = gudt項目Data(C_ダミー2).mlngInitFrom 'ダミー２
        txt30ダミー3From.Text = gudt項目Data(C_ダミー3).mlngInitFrom 'ダミー３

        '(検索 TO)
        txt01日付To.Text = Format(gudt項目Data(C_日付).mlngInitTo, "0000/00/00") '日付
        txt02時間To.Text = Format(CInt(Mid(Format(gintSTART_Time, "000000"), 1, 4)), "00:00") '時刻
        ' On the To side, only 99999 falls back to the item default; any other gintIni店舗 value, 0
        ' included, is shown as is. This side looks up no name and leaves gintTenpo untouched.
        If gintIni店舗 = 99999 Then
            txt03店舗To.Text = gudt項目Data(C_店舗).mlngInitTo
        Else
            txt03店舗To.Text = gintIni店舗
        End If

        txt04大分類To.Text = gudt項目Data(C_大分類).mlngInitTo '大分類
        txt05分類To.Text = gudt項目Data(C_分類).mlngInitTo '分類
        txt06部門To.Text = gudt項目Data(C_部門).mlngInitTo '部門
        txt07仕入To.Text = gudt項目Data(C_仕入).mlngInitTo '仕入
        txt08メーカーTo.Text = gudt項目Data(C_メーカー).mlngInitTo 'メーカー
        txt09クラスTo.Text = gudt項目Data(C_クラス).mlngInitTo 'クラス
        txt10商品To.Text = gudt項目Data(C_商品).mlngInitTo '商品
        txt11担当To.Text = gudt項目Data(C_担当).mlngInitTo '担当
        txt12顧客To.Text = gudt項目Data(C_顧客).mlngInitTo '顧客
        txt13客層To.Text = gudt項目Data(C_客層).mlngInitTo '客層
        txt14酒級To.Text = gudt項目Data(C_酒級).mlngInitTo '酒級
        txt15レジ番号To.Text = gudt項目Data(C_レジ番号).mlngInitTo 'レジ番号
        txt16棚番号To.Text = gudt項目Data(C_棚番号).mlngInitTo '棚番号
        txt17端末番号To.Text = gudt項目Data(C_端末番号).mlngInitTo '端末番号
        txt18区分To.Text = gudt項目Data(C_区分).mlngInitTo '区分
        txt19振替区分To.Text = gudt項目Data(C_振替区分).mlngInitTo '振替区分

        txt20伝票番号To.Text = gudt項目Data(C_伝票番号).mlngInitTo '伝票番号
        txt21特売To.Text = gudt項目Data(C_特売).mlngInitTo '特売
        txt22委託To.Text = gudt項目Data(C_委託).mlngInitTo '委託
        txt23移動先店舗To.Text = gudt項目Data(C_移動先店舗).mlngInitTo '移動先店舗
        txt24年月To.Text = Format(CInt(Mid(gintSTART_Date, 1, 6)), "0000/00") '年月
        txt25伝票日付To.Text = Format(gintSTART_Date, "0000/00/00") '伝票日付
        txt26入荷日付To.Text = Format(gintSTART_Date, "0000/00/00") '入荷日付
        txt27発注日付To.Text = Format(gintSTART_Date, "0000/00/00") '発注日付
        txt28ダミー1To.Text = gudt項目Data(C_ダミー1).mlngInitTo 'ダミー１
        txt29ダミー2To.Text = gudt項目Data(C_ダミー2).mlngInitTo 'ダミー２
        txt30ダミー3To.Text = gudt項目Data(C_ダミー3).mlngInitTo 'ダミー３


        ' Every name label starts blank except the From store label, which keeps the name found
        ' above.
        lbl01日付NmFrom.Text = Nothing
        lbl01日付NmTo.Text = Nothing
        lbl02時間NmFrom.Text = Nothing
        lbl02時間NmTo.Text = Nothing
        lbl03店舗NmTo.Text = Nothing
        lbl04大分類NmFrom.Text = Nothing
        lbl04大分類NmTo.Text = Nothing
        lbl05分類NmFrom.Text = Nothing
        lbl05分類NmTo.Text = Nothing
        lbl06部門NmFrom.Text = Nothing
        lbl06部門NmTo.Text = Nothing
        lbl07仕入NmFrom.Text = Nothing
        lbl07仕入NmTo.Text = Nothing
        lbl08メーカーNmFrom.Text = Nothing
        lbl08メーカーNmTo.Text = Nothing
        lbl09クラスNmFrom.Text = Nothing
        lbl09クラスNmTo.Text = Nothing
        lbl10商品NmFrom.Text = Nothing
        lbl10商品NmTo.Text = Nothing
        lbl11担当NmFrom.Text = Nothing
        lbl11担当NmTo.Text = Nothing
        lbl12顧客NmFrom.Text = Nothing
        lbl12顧客NmTo.Text = Nothing
        lbl13客層NmFrom.Text = Nothing
        lbl13客層NmTo.Text = Nothing
        lbl14酒級NmFrom.Text = Nothing
        lbl14酒級NmTo.Text = Nothing
        lbl15レジ番号NmFrom.Text = Nothing
        lbl15レジ番号NmTo.Text = Nothing
        lbl16棚番号NmFrom.Text = Nothing
        lbl16棚番号NmTo.Text = Nothing
        lbl17端末番号NmFrom.Text = Nothing
        lbl17端末番号NmTo.Text = Nothing
        lbl18区分NmFrom.Text = Nothing
        lbl18区分NmTo.Text = Nothing
        lbl19振替区分NmFrom.Text = Nothing
        lbl19振替区分NmTo.Text = Nothing
        lbl20伝票番号NmFrom.Text = Nothing
        lbl20伝票番号NmTo.Text = Nothing
        lbl21特売NmFrom.Text = Nothing
        lbl21特売NmTo.Text = Nothing
        lbl22委託NmFrom.Text = Nothing
        lbl22委託NmTo.Text = Nothing
        lbl23移動先店舗NmFrom.Text = Nothing
        lbl23移動先店舗NmTo.Text = Nothing
        lbl24年月NmFrom.Text = Nothing
        lbl24年月NmTo.Text = Nothing
        lbl25伝票日付NmFrom.Text = Nothing
        lbl25伝票日付NmTo.Text = Nothing
        lbl26入荷日付NmFrom.Text = Nothing
        lbl26入荷日付NmTo.Text = Nothing
        lbl27発注日付NmFrom.Text = Nothing
        lbl27発注日付NmTo.Text = Nothing
        lbl28ダミー1NmFrom.Text = Nothing
        lbl28ダミー1NmTo.Text = Nothing
        lbl29ダミー2NmFrom.Text = Nothing
        lbl29ダミー2NmTo.Text = Nothing
        lbl30ダミー3NmFrom.Text = Nothing
        lbl30ダミー3NmTo.Text = Nothing


        ' The Fkey flags only record state, and subFkey_Function applies them, so every flag must
        ' be set before that call. Print, immediate print, PDF and CSV start disabled.
        Fkey(F終了) = True

        Fkey(F中止) = True
        Fkey(F印刷) = False
        Fkey(F即印刷) = False
        Fkey(FＰＤＦ) = False
        Fkey(FＣＳＶ) = False
        Fkey(F担当) = True
        Fkey(F設定) = True

        Call subFkey_Function()

        mblnChk_Cancel = False
        mTxtBox.Focus()
        rbn1_1.Checked = True

        dgvBody.Visible = False

        ' subメモ設定 receives the Tag of the same control that was just given focus.
        Call subメモ設定(mTxtBox.Tag)

        '店舗オプションがない場合、店舗ＣＤは０を設定
        If mintSyohnTenpoLock = 1 Then
            lbl03店舗.Visible = False
            txt03店舗From.Visible = False
            cbo03店舗_F.Visible = False
            lbl03店舗NmFrom.Visible = False
            lbl03店舗から.Visible = False
            txt03店舗To.Visible = False
            cbo03店舗_T.Visible = False
            lbl03店舗NmTo.Visible = False

            txt03店舗From.Text = "0"
            txt03店舗To.Text = "0"

            ' SelectNextControl moves forward from the hidden store To box to the next tab-stop
            ' control, including nested ones and wrapping at the end. This keeps focus off the
            ' hidden store fields.
            Me.SelectNextControl(txt03店舗To, True, True, True, True)
        End If

    End Sub

End Class
