' Copies the search conditions typed on this form into the shared array gPara基本, one entry per
' condition index, for later use as range filters. Each condition is handled only when its
' gudt項目Data entry has mintFlag = 1, and its mintToTxtFlag picks between a range and a single
' value. In range mode blnWhereFlag is True and both the From and To boxes are read. In single
' mode blnWhereFlag is False and the From box fills both bounds. Afterwards the store From box is
' parsed into gintTenpo, and the label gstrlbl11 is built for the ダミー1 condition.
Option Strict Off
Option Explicit On

Partial Public Class mFrmSYOHN_Out_KC
	Inherits System.Windows.Forms.Form
	
	'データ検索条件設定
	Private Sub sub検索条件設定()


        '日付
        If gudt項目Data(C_日付).mintFlag = 1 Then
            ' mintToTxtFlag = 1 means a From/To pair. Any other value is treated as a single
            ' value. A condition whose mintFlag is not 1 is skipped entirely, so its gPara基本 entry
            ' keeps whatever an earlier call stored.
            If gudt項目Data(C_日付).mintToTxtFlag = 1 Then
                gPara基本(C_日付).blnWhereFlag = True
                ' Every slash is removed before CLng, so the remaining digits are read as one
                ' integer. CLng throws on a blank box or on any other non-numeric character. The
                ' text must therefore be checked before this routine runs.
                gPara基本(C_日付).lngFrom = CLng(Replace(txt01日付From.Text, "/", ""))
                ' No comparison of From and To is made here, so a reversed range is stored exactly
                ' as typed.
                gPara基本(C_日付).lngTo = CLng(Replace(txt01日付To.Text, "/", ""))
            Else
                ' In single mode the To box is never read. Text left in it has no effect.
                gPara基本(C_日付).blnWhereFlag = False
                gPara基本(C_日付).lngFrom = CLng(Replace(txt01日付From.Text, "/", ""))
                ' lngTo is taken from the From box, so lngFrom always equals lngTo for a single
                ' value. Code reading gPara基本 can then treat it as a one-value range whatever
                ' blnWhereFlag says.
                gPara基本(C_日付).lngTo = CLng(Replace(txt01日付From.Text, "/", ""))
            End If
        End If

        '時間
        If gudt項目Data(C_時間).mintFlag = 1 Then
            ' The time condition follows the same flag rules as the date, but it strips colons
            ' instead of slashes.
            If gudt項目Data(C_時間).mintToTxtFlag = 1 Then
                gPara基本(C_時間).blnWhereFlag = True
                ' Stripping the colon and converting drops leading zeros: "09:30" becomes "0930"
                ' and then 930. Equal-width times therefore compare correctly as numbers.
                gPara基本(C_時間).lngFrom = CLng(Replace(txt02時間From.Text, ":", ""))
                gPara基本(C_時間).lngTo = CLng(Replace(txt02時間To.Text, ":", ""))
            Else
                gPara基本(C_時間).blnWhereFlag = False
                gPara基本(C_時間).lngFrom = CLng(Replace(txt02時間From.Text, ":", ""))
                ' Both bounds come from the From box, as in the date single mode.
                gPara基本(C_時間).lngTo = CLng(Replace(txt02時間From.Text, ":", ""))
            End If
        End If

        '店舗
        If gudt項目Data(C_店舗).mintFlag = 1 Then
            ' From here on, each code condition converts the raw box text with no separator
            ' removed.
            If gudt項目Data(C_店舗).mintToTxtFlag = 1 Then
                gPara基本(C_店舗).blnWhereFlag = True
                ' CLng accepts decimal text and rounds it to an even integer on a tie. For
                ' example, "12.5" gives 12 and "13.5" gives 14. Blank text throws.
                gPara基本(C_店舗).lngFrom = CLng(txt03店舗From.Text)
                gPara基本(C_店舗).lngTo = CLng(txt03店舗To.Text)
            Else
                gPara基本(C_店舗).blnWhereFlag = False
                gPara基本(C_店舗).lngFrom = CLng(txt03店舗From.Text)
                ' The store From box is read again below for gintTenpo, with a different
                ' conversion.
                gPara基本(C_店舗).lngTo = CLng(txt03店舗From.Text)
            End If
        End If

        '大分類
        If gudt項目Data(C_大分類).mintFlag = 1 Then
            ' Major category, category and department each use their own text box pair, numbered
            ' 04 to 06, but the same flag logic.
            If gudt項目Data(C_大分類).mintToTxtFlag = 1 Then
                gPara基本(C_大分類).blnWhereFlag = True
                gPara基本(C_大分類).lngFrom = CLng(txt04大分類From.Text)
                gPara基本(C_大分類).lngTo = CLng(txt04大分類To.Text)
            Else
                gPara基本(C_大分類).blnWhereFlag = False
                gPara基本(C_大分類).lngFrom = CLng(txt04大分類From.Text)
                ' The single value is copied into both bounds.
                gPara基本(C_大分類).lngTo = CLng(txt04大分類From.Text)
            End If

        End If

        '分類
        If gudt項目Data(C_分類).mintFlag = 1 Then
            ' The category range is read from the txt05 boxes only. The major category boxes do
            ' not narrow it.
            If gudt項目Data(C_分類).mintToTxtFlag = 1 Then
                gPara基本(C_分類).blnWhereFlag = True
                gPara基本(C_分類).lngFrom = CLng(txt05分類From.Text)
                gPara基本(C_分類).lngTo = CLng(txt05分類To.Text)
            Else
                gPara基本(C_分類).blnWhereFlag = False
                gPara基本(C_分類).lngFrom = CLng(txt05分類From.Text)
                gPara基本(C_分類).lngTo = CLng(txt05分類From.Text)
            End If

        End If

        '部門
        If gudt項目Data(C_部門).mintFlag = 1 Then
            ' Department follows the shared pattern.
            If gudt項目Data(C_部門).mintToTxtFlag = 1 Then
                gPara基本(C_部門).blnWhereFlag = True
                gPara基本(C_部門).lngFrom = CLng(txt06部門From.Text)
                gPara基本(C_部門).lngTo = CLng(txt06部門To.Text)
            Else
                gPara基本(C_部門).blnWhereFlag = False
                gPara基本(C_部門).lngFrom = CLng(txt06部門From.Text)
                gPara基本(C_部門).lngTo = CLng(txt06部門From.Text)
            End If

        End If

        '仕入先
        If gudt項目Data(C_仕入).mintFlag = 1 Then
            ' The supplier index constant is C_仕入, paired with the txt07仕入 boxes.
            If gudt項目Data(C_仕入).mintToTxtFlag = 1 Then
                gPara基本(C_仕入).blnWhereFlag = True
                gPara基本(C_仕入).lngFrom = CLng(txt07仕入From.Text)
                gPara基本(C_仕入).lngTo = CLng(txt07仕入To.Text)
            Else
                gPara基本(C_仕入).blnWhereFlag = False
                gPara基本(C_仕入).lngFrom = CLng(txt07仕入From.Text)
                gPara基本(C_仕入).lngTo = CLng(txt07仕入From.Text)
            End If

        End If

        'メーカー
        If gudt項目Data(C_メーカー).mintFlag = 1 Then
            ' Maker uses index C_メーカー and the txt08 boxes.
            If gudt項目Data(C_メーカー).mintToTxtFlag = 1 Then
                gPara基本(C_メーカー).blnWhereFlag = True
                gPara基本(C_メーカー).lngFrom = CLng(txt08メーカーFrom.Text)
                gPara基本(C_メーカー).lngTo = CLng(txt08メーカーTo.Text)
            Else
                gPara基本(C_メーカー).blnWhereFlag = False
                gPara基本(C_メーカー).lngFrom = CLng(txt08メーカーFrom.Text)
                gPara基本(C_メーカー).lngTo = CLng(txt08メーカーFrom.Text)
            End If

        End If

        'クラス
        If gudt項目Data(C_クラス).mintFlag = 1 Then
            ' Class uses index C_クラス and the txt09 boxes.
            If gudt項目Data(C_クラス).mintToTxtFlag = 1 Then
                gPara基本(C_クラス).blnWhereFlag = True
                gPara基本(C_クラス).lngFrom = CLng(txt09クラスFrom.Text)
                gPara基本(C_クラス).lngTo = CLng(txt09クラスTo.Text)
            Else
                gPara基本(C_クラス).blnWhereFlag = False
                gPara基本(C_クラス).lngFrom = CLng(txt09クラスFrom.Text)
                gPara基本(C_クラス).lngTo = CLng(txt09クラスFrom.Text)
            End If

        End If


        '商品
        If gudt項目Data(C_商品).mintFlag = 1 Then
            ' gudt項目Data, gPara基本 and the text boxes must all use the same index so the flags and
            ' the stored range stay paired.
            If gudt項目Data(C_商品).mintToTxtFlag = 1 Then
                gPara基本(C_商品).blnWhereFlag = True
                gPara基本(C_商品).lngFrom = CLng(txt10商品From.Text)
                gPara基本(C_商品).lngTo = CLng(txt10商品To.Text)
            Else
                gPara基本(C_商品).blnWhereFlag = False
                gPara基本(C_商品).lngFrom = CLng(txt10商品From.Text)
                gPara基本(C_商品).lngTo = CLng(txt10商品From.Text)
            End If
        End If


        '担当
        If gudt項目Data(C_担当).mintFlag = 1 Then
            ' Staff, customer and customer-segment blocks below repeat the same two-way flag
            ' choice.
            If gudt項目Data(C_担当).mintToTxtFlag = 1 Then
                gPara基本(C_担当).blnWhereFlag = True
                gPara基本(C_担当).lngFrom = CLng(txt11担当From.Text)
                gPara基本(C_担当).lngTo = CLng(txt11担当To.Text)
            Else
                gPara基本(C_担当).blnWhereFlag = False
                gPara基本(C_担当).lngFrom = CLng(txt11担当From.Text)
                gPara基本(C_担当).lngTo = CLng(txt11担当From.Text)
            End If
        End If


        '顧客
        If gudt項目Data(C_顧客).mintFlag = 1 Then
            ' Customer codes become Long values. Long holds at most 9,223,372,036,854,775,807, so
            ' text with more digits makes CLng throw an OverflowException.
            If gudt項目Data(C_顧客).mintToTxtFlag = 1 Then
                gPara基本(C_顧客).blnWhereFlag = True
                gPara基本(C_顧客).lngFrom = CLng(txt12顧客From.Text)
                gPara基本(C_顧客).lngTo = CLng(txt12顧客To.Text)
            Else
                gPara基本(C_顧客).blnWhereFlag = False
                gPara基本(C_顧客).lngFrom = CLng(txt12顧客From.Text)
                gPara基本(C_顧客).lngTo = CLng(txt12顧客From.Text)
            End If
        End If
        '客層
        If gudt項目Data(C_客層).mintFlag = 1 Then
            ' Customer segment follows the shared pattern.
            If gudt項目Data(C_客層).mintToTxtFlag = 1 Then
                gPara基本(C_客層).blnWhereFlag = True
                gPara基本(C_客層).lngFrom = CLng(txt13客層From.Text)
                gPara基本(C_客層).lngTo = CLng(txt13客層To.Text)
            Else
                gPara基本(C_客層).blnWhereFlag = False
                gPara基本(C_客層).lngFrom = CLng(txt13客層From.Text)
                gPara基本(C_客層).lngTo = CLng(txt13客層From.Text)
            End If
        End If

        '酒級
        If gudt項目Data(C_酒級).mintFlag = 1 Then
            ' The liquor-grade block uses the txt14 boxes with index C_酒級.
            If gudt項目Data(C_酒級).mintToTxtFlag = 1 Then
                gPara基本(C_酒級).blnWhereFlag = True
                gPara基本(C_酒級).lngFrom = CLng(txt14酒級From.Text)
                gPara基本(C_酒級).lngTo = CLng(txt14酒級To.Text)
            Else
                gPara基本(C_酒級).blnWhereFlag = False
                gPara基本(C_酒級).lngFrom = CLng(txt14酒級From.Text)
                gPara基本(C_酒級).lngTo = CLng(txt14酒級From.Text)
            End If
        End If

        'レジ番号
        If gudt項目Data(C_レジ番号).mintFlag = 1 Then
            ' Register, shelf and terminal numbers are plain codes with no separator stripping.
            If gudt項目Data(C_レジ番号).mintToTxtFlag = 1 Then
                gPara基本(C_レジ番号).blnWhereFlag = True
                gPara基本(C_レジ番号).lngFrom = CLng(txt15レジ番号From.Text)
                gPara基本(C_レジ番号).lngTo = CLng(txt15レジ番号To.Text)
            Else
                gPara基本(C_レジ番号).blnWhereFlag = False
                gPara基本(C_レジ番号).lngFrom = CLng(txt15レジ番号From.Text)
                gPara基本(C_レジ番号).lngTo = CLng(txt15レジ番号From.Text)
            End If
        End If

        '棚番号
        If gudt項目Data(C_棚番号).mintFlag = 1 Then
            ' Shelf number follows the shared pattern.
            If gudt項目Data(C_棚番号).mintToTxtFlag = 1 Then
                gPara基本(C_棚番号).blnWhereFlag = True
                gPara基本(C_棚番号).lngFrom = CLng(txt16棚番号From.Text)
                gPara基本(C_棚番号).lngTo = CLng(txt16棚番号To.Text)
            Else
                gPara基本(C_棚番号).blnWhereFlag = False
                gPara基本(C_棚番号).lngFrom = CLng(txt16棚番号From.Text)
                gPara基本(C_棚番号).lngTo = CLng(txt16棚番号From.Text)
            End If
        End If

        '端末番号
        If gudt項目Data(C_端末番号).mintFlag = 1 Then
            ' Terminal number follows the shared pattern.
            If gudt項目Data(C_端末番号).mintToTxtFlag = 1 Then
                gPara基本(C_端末番号).blnWhereFlag = True
                gPara基本(C_端末番号).lngFrom = CLng(txt17端末番号From.Text)
                gPara基本(C_端末番号).lngTo = CLng(txt17端末番号To.Text)
            Else
                gPara基本(C_端末番号).blnWhereFlag = False
                gPara基本(C_端末番号).lngFrom = CLng(txt17端末番号From.Text)
                gPara基本(C_端末番号).lngTo = CLng(txt17端末番号From.Text)
            End If
        End If

        '区分
        If gudt項目Data(C_区分).mintFlag = 1 Then
            ' The classification and transfer classification blocks are independent. Setting one
            ' does not change the other.
            If gudt項目Data(C_区分).mintToTxtFlag = 1 Then
                gPara基本(C_区分).blnWhereFlag = True
                gPara基本(C_区分).lngFrom = CLng(txt18区分From.Text)
                gPara基本(C_区分).lngTo = CLng(txt18区分To.Text)
            Else
                gPara基本(C_区分).blnWhereFlag = False
                gPara基本(C_区分).lngFrom = CLng(txt18区分From.Text)
                gPara基本(C_区分).lngTo = CLng(txt18区分From.Text)
            End If
        End If

        '振替区分
        If gudt項目Data(C_振替区分).mintFlag = 1 Then
            ' Transfer classification reads the txt19 boxes.
            If gudt項目Data(C_振替区分).mintToTxtFlag = 1 Then
                gPara基本(C_振替区分).blnWhereFlag = True
                gPara基本(C_振替区分).lngFrom = CLng(txt19振替区分From.Text)
                gPara基本(C_振替区分).lngTo = CLng(txt19振替区分To.Text)
            Else
                gPara基本(C_振替区分).blnWhereFlag = False
                gPara基本(C_振替区分).lngFrom = CLng(txt19振替区分From.Text)
                gPara基本(C_振替区分).lngTo = CLng(txt19振替区分From.Text)
            End If
        End If

        '伝票番号
        If gudt項目Data(C_伝票番号).mintFlag = 1 Then
            ' Slip numbers are limited by the Long range just as customer codes are.
            If gudt項目Data(C_伝票番号).mintToTxtFlag = 1 Then
                gPara基本(C_伝票番号).blnWhereFlag = True
                gPara基本(C_伝票番号).lngFrom = CLng(txt20伝票番号From.Text)
                gPara基本(C_伝票番号).lngTo = CLng(txt20伝票番号To.Text)
            Else
                gPara基本(C_伝票番号).blnWhereFlag = False
                gPara基本(C_伝票番号).lngFrom = CLng(txt20伝票番号From.Text)
                gPara基本(C_伝票番号).lngTo = CLng(txt20伝票番号From.Text)
            End If
        End If

        '特売
        If gudt項目Data(C_特売).mintFlag = 1 Then
            ' The special-sale and consignment flags are stored as numeric ranges like the other
            ' codes.
            If gudt項目Data(C_特売).mintToTxtFlag = 1 Then
                gPara基本(C_特売).blnWhereFlag = True
                gPara基本(C_特売).lngFrom = CLng(txt21特売From.Text)
                gPara基本(C_特売).lngTo = CLng(txt21特売To.Text)
            Else
                gPara基本(C_特売).blnWhereFlag = False
                gPara基本(C_特売).lngFrom = CLng(txt21特売From.Text)
                gPara基本(C_特売).lngTo = CLng(txt21特売From.Text)
            End If
        End If

        '委託
        If gudt項目Data(C_委託).mintFlag = 1 Then
            ' Consignment follows the shared pattern.
            If gudt項目Data(C_委託).mintToTxtFlag = 1 Then
                gPara基本(C_委託).blnWhereFlag = True
                gPara基本(C_委託).lngFrom = CLng(txt22委託From.Text)
                gPara基本(C_委託).lngTo = CLng(txt22委託To.Text)
            Else
                gPara基本(C_委託).blnWhereFlag = False
                gPara基本(C_委託).lngFrom = CLng(txt22委託From.Text)
                gPara基本(C_委託).lngTo = CLng(txt22委託From.Text)
            End If
        End If


        '移動先店舗
        If gudt項目Data(C_移動先店舗).mintFlag = 1 Then
            ' The destination store has its own txt23 boxes. It does not affect gintTenpo, which
            ' comes from the source store box only.
            If gudt項目Data(C_移動先店舗).mintToTxtFlag = 1 Then
                gPara基本(C_移動先店舗).blnWhereFlag = True
                gPara基本(C_移動先店舗).lngFrom = CLng(txt23移動先店舗From.Text)
                gPara基本(C_移動先店舗).lngTo = CLng(txt23移動先店舗To.Text)
            Else
                gPara基本(C_移動先店舗).blnWhereFlag = False
                gPara基本(C_移動先店舗).lngFrom = CLng(txt23移動先店舗From.Text)
                gPara基本(C_移動先店舗).lngTo = CLng(txt23移動先店舗From.Text)
            End If
        End If

        '年月
        If gudt項目Data(C_年月).mintFlag = 1 Then
            ' Year-month strips slashes like the date conditions. The stored number has fewer
            ' digits than a full date, so it should only be compared with values in the same form.
            If gudt項目Data(C_年月).mintToTxtFlag = 1 Then
                gPara基本(C_年月).blnWhereFlag = True
                gPara基本(C_年月).lngFrom = CLng(Replace(txt24年月From.Text, "/", ""))
                gPara基本(C_年月).lngTo = CLng(Replace(txt24年月To.Text, "/", ""))
            Else
                gPara基本(C_年月).blnWhereFlag = False
                gPara基本(C_年月).lngFrom = CLng(Replace(txt24年月From.Text, "/", ""))
                gPara基本(C_年月).lngTo = CLng(Replace(txt24年月From.Text, "/", ""))
            End If
        End If

        '伝票日付
        If gudt項目Data(C_伝票日付).mintFlag = 1 Then
            ' Slip date follows the date pattern.
            If gudt項目Data(C_伝票日付).mintToTxtFlag = 1 Then
                gPara基本(C_伝票日付).blnWhereFlag = True
                gPara基本(C_伝票日付).lngFrom = CLng(Replace(txt25伝票日付From.Text, "/", ""))
                gPara基本(C_伝票日付).lngTo = CLng(Replace(txt25伝票日付To.Text, "/", ""))
            Else
                gPara基本(C_伝票日付).blnWhereFlag = False
                gPara基本(C_伝票日付).lngFrom = CLng(Replace(txt25伝票日付From.Text, "/", ""))
                gPara基本(C_伝票日付).lngTo = CLng(Replace(txt25伝票日付From.Text, "/", ""))
            End If
        End If

        '入荷日付
        If gudt項目Data(C_入荷日付).mintFlag = 1 Then
            ' Arrival date follows the date pattern.
            If gudt項目Data(C_入荷日付).mintToTxtFlag = 1 Then
                gPara基本(C_入荷日付).blnWhereFlag = True
                gPara基本(C_入荷日付).lngFrom = CLng(Replace(txt26入荷日付From.Text, "/", ""))
                gPara基本(C_入荷日付).lngTo = CLng(Replace(txt26入荷日付To.Text, "/", ""))
            Else
                gPara基本(C_入荷日付).blnWhereFlag = False
                gPara基本(C_入荷日付).lngFrom = CLng(Replace(txt26入荷日付From.Text, "/", ""))
                gPara基本(C_入荷日付).lngTo = CLng(Replace(txt26入荷日付From.Text, "/", ""))
            End If
        End If

        '発注日付
        If gudt項目Data(C_発注日付).mintFlag = 1 Then
            ' Order date is the last gPara基本 condition. Every block before it runs whether or not
            ' earlier conditions were enabled.
            If gudt項目Data(C_発注日付).mintToTxtFlag = 1 Then
                gPara基本(C_発注日付).blnWhereFlag = True
                gPara基本(C_発注日付).lngFrom = CLng(Replace(txt27発注日付From.Text, "/", ""))
                gPara基本(C_発注日付).lngTo = CLng(Replace(txt27発注日付To.Text, "/", ""))
            Else
                gPara基本(C_発注日付).blnWhereFlag = False
                gPara基本(C_発注日付).lngFrom = CLng(Replace(txt27発注日付From.Text, "/", ""))
                ' This single-mode assignment also takes lngTo from the From box.
                gPara基本(C_発注日付).lngTo = CLng(Replace(txt27発注日付From.Text, "/", ""))

            End If
        End If


        '店舗変数にセット
        gintTenpo = CInt(Val(txt03店舗From.Text))

        'ダミー1
        gstrlbl11 = ""
        ' gstrlbl11 has been cleared just above, so it stays empty when ダミー1 is off or its box is
        ' blank. gintTenpo is set whether or not the store condition is enabled. It uses Val, so a
        ' blank box gives 0 and "12a" gives 12 instead of throwing.
        If gudt項目Data(C_ダミー1).mintFlag = 1 Then
            ' A blank or space-only box ends the routine here. Because this is the last block
            ' nothing is skipped now, but any step added after it would be bypassed in that case.
            If Trim(txt28ダミー1From.Text) = vbNullString Then
                Exit Sub
            End If
            ' The ダミー1 text is never written to gPara基本. It only goes into the label, trimmed,
            ' with the radio button choosing the prefix. For example, "  AB " with rbn1_1 checked
            ' gives "前方一致：( AB )".
            If rbn1_1.Checked = True Then
                gstrlbl11 = "前方一致：( " & Trim(txt28ダミー1From.Text) & " )"
            Else
                gstrlbl11 = "部分一致：( " & Trim(txt28ダミー1From.Text) & " )"
            End If
        End If

    End Sub
	
End Class
