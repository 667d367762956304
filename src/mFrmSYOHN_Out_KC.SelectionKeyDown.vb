' Turns the From/To text boxes of this form into SQL filter clauses for the product master and, on
' Enter or Tab, copies a From value into its matching To box. subEdit_Selection resets the search
' mode and search strings, appends one AND line per filter onto the shared mstrSQL_Where, and then
' calls sub検索条件設定. Per-item flags in gudt項目Data steer both halves: mintToTxtFlag chooses between
' an equality test and a range test, and mintCopyFlag enables the copy. A copied field has equal
' From and To values, so it is later written as a single equality rather than a BETWEEN.
Imports GrapeCity.ActiveReports                'ActiveReportsの機能を有効にする
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Extensibility.Document
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports GrapeCity.ActiveReports.Export.Pdf
Imports System.Drawing.Printing

Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region "選択項目Edit処理"

    ''' <summary>
    ''' Builds clauses only when mintInMaster is C_商品. For any other master no clause is added, but
    ''' the search mode and strings are still reset and sub検索条件設定 still runs. Clauses are appended
    ''' to the existing mstrSQL_Where, which is not cleared here, so calling this twice without
    ''' resetting it elsewhere repeats every condition.
    ''' </summary>
    Private Sub subEdit_Selection()

        mintSearchMode = 0
        mstrSearch1 = ""
        mstrSearch2 = ""

        ' From here on, a runtime error skips to the next statement instead of stopping the
        ' method. The date block depends on this: when CDate cannot parse the text, the whole
        ' assignment to 今回set日 is skipped and the variable stays Nothing.
        On Error Resume Next

        Select Case mintInMaster
            ' Each block below adds one line that starts with AND, uses the table alias S and ends
            ' in vbCrLf. A block can therefore be added or removed on its own, as long as it keeps
            ' its leading AND.
            Case C_商品
                '-------------------------------------------------------------------------------
                '検索条件追加
                '-------------------------------------------------------------------------------
                '会社コード追加
                mstrSQL_Where = mstrSQL_Where & "    AND S.KAISYA = " & gintIni会社 & vbCrLf
                '店舗
                If gudt項目Data(C_店舗).mintToTxtFlag = 1 Then
                    ' Val turns the text into a number and gives 0 for empty or non-numeric text,
                    ' so two blank boxes compare equal and produce TENPO = 0. Traced cases: From 5
                    ' and To 5 give = 5; From 3 and To 10 give BETWEEN 3 AND 10; From 0 and To
                    ' 99999 add nothing.
                    If Val(txt03店舗From.Text) = Val(txt03店舗To.Text) Then
                        '同じ数値が入った場合は=
                        mstrSQL_Where = mstrSQL_Where & "    AND S.TENPO = " & Val(txt03店舗From.Text) & vbCrLf
                    Else
                        '異なる数値が入った場合はBETWEEN
                        If Val(txt03店舗From.Text) = 0 And Val(txt03店舗To.Text) = 99999 Then
                            '指定なしと判断するのでスルー
                        Else
                            ' Both values pass through Val, so only the leading numeric part of
                            ' the text reaches the SQL; for example, 12abc becomes 12.
                            mstrSQL_Where = mstrSQL_Where & "    AND S.TENPO BETWEEN " & Val(txt03店舗From.Text) & " AND " & Val(txt03店舗To.Text) & vbCrLf
                        End If
                    End If
                Else
                    ' Without a To box only the From value is used, and there is no skip case
                    ' here, so an empty box still filters on TENPO = 0.
                    mstrSQL_Where = mstrSQL_Where & "    AND S.TENPO = " & Val(txt03店舗From.Text) & vbCrLf
                End If
                '部門
                If gudt項目Data(C_部門).mintToTxtFlag = 1 Then
                    ' Same equality, BETWEEN and skip pattern as the store filter, but the
                    ' no-restriction upper bound for BUMON is 9999. A range of 0 to 99999 here
                    ' would still be written as a BETWEEN.
                    If Val(txt06部門From.Text) = Val(txt06部門To.Text) Then
                        '同じ数値が入った場合は=
                        mstrSQL_Where = mstrSQL_Where & "    AND S.BUMON = " & Val(txt06部門From.Text) & vbCrLf
                    Else
                        '異なる数値が入った場合はBETWEEN
                        If Val(txt06部門From.Text) = 0 And Val(txt06部門To.Text) = 9999 Then
                            '指定なしと判断するのでスルー
                        Else
                            mstrSQL_Where = mstrSQL_Where & "    AND S.BUMON BETWEEN " & Val(txt06部門From.Text) & " AND " & Val(txt06部門To.Text) & vbCrLf
                        End If
                    End If
                Else
                    ' Single mode behaves as it does for the store: only From is read, and an
                    ' empty box becomes BUMON = 0.
                    mstrSQL_Where = mstrSQL_Where & "    AND S.BUMON = " & Val(txt06部門From.Text) & vbCrLf
                End If
                'メーカー
                If gudt項目Data(C_メーカー).mintToTxtFlag = 1 Then
                    ' The no-restriction pair for MAKER is 0 and 999999999; any other pair of
                    ' differing values becomes a BETWEEN clause.
                    If Val(txt08メーカーFrom.Text) = Val(txt08メーカーTo.Text) Then
                        '同じ数値が入った場合は=
                        mstrSQL_Where = mstrSQL_Where & "    AND S.MAKER = " & Val(txt08メーカーFrom.Text) & vbCrLf
                    Else
                        '異なる数値が入った場合はBETWEEN
                        If Val(txt08メーカーFrom.Text) = 0 And Val(txt08メーカーTo.Text) = 999999999 Then
                            '指定なしと判断するのでスルー
                        Else
                            mstrSQL_Where = mstrSQL_Where & "    AND S.MAKER BETWEEN " & Val(txt08メーカーFrom.Text) & " AND " & Val(txt08メーカーTo.Text) & vbCrLf
                        End If
                    End If
                Else
                    mstrSQL_Where = mstrSQL_Where & "    AND S.MAKER = " & Val(txt08メーカーFrom.Text) & vbCrLf
                End If
                'クラス
                If gudt項目Data(C_クラス).mintToTxtFlag = 1 Then
                    ' CLASS uses the same 0 to 9999 no-restriction pair as BUMON.
                    If Val(txt09クラスFrom.Text) = Val(txt09クラスTo.Text) Then
                        '同じ数値が入った場合は=
                        mstrSQL_Where = mstrSQL_Where & "    AND S.CLASS = " & Val(txt09クラスFrom.Text) & vbCrLf
                    Else
                        '異なる数値が入った場合はBETWEEN
                        If Val(txt09クラスFrom.Text) = 0 And Val(txt09クラスTo.Text) = 9999 Then
                            '指定なしと判断するのでスルー
                        Else
                            mstrSQL_Where = mstrSQL_Where & "    AND S.CLASS BETWEEN " & Val(txt09クラスFrom.Text) & " AND " & Val(txt09クラスTo.Text) & vbCrLf
                        End If
                    End If
                Else
                    mstrSQL_Where = mstrSQL_Where & "    AND S.CLASS = " & Val(txt09クラスFrom.Text) & vbCrLf
                End If
                '日付
                Dim 今回set日 As String
                ' The date filter is always written: it has no equality collapse and no skip pair.
                ' It is built across several statements, so the keyword, the From value, the AND
                ' and the To value must be appended in this order to form a valid clause.
                If gudt項目Data(C_日付).mintToTxtFlag = 1 Then
                    mstrSQL_Where = mstrSQL_Where & "    AND S.SETDATE BETWEEN "
                Else
                    ' In single mode only the From date is compared, and no AND or second value
                    ' follows.
                    mstrSQL_Where = mstrSQL_Where & "    AND S.SETDATE = "
                End If
                今回set日 = Nothing
                今回set日 = Format(CDate(txt01日付From.Text), "yyyyMMdd")
                ' This is Nothing only when the Format(CDate(...)) line raised and was skipped
                ' under On Error Resume Next. The From side then falls back to 00000000, so the
                ' clause stays complete.
                If 今回set日 = Nothing Then
                    mstrSQL_Where = mstrSQL_Where & "00000000"
                Else
                    ' The value is the eight-digit yyyyMMdd text, appended without quotes, so
                    ' SETDATE is compared with a number literal.
                    mstrSQL_Where = mstrSQL_Where & 今回set日
                End If
                If gudt項目Data(C_日付).mintToTxtFlag = 1 Then
                    mstrSQL_Where = mstrSQL_Where & " AND "
                    今回set日 = Nothing
                    今回set日 = Format(CDate(txt01日付To.Text.Trim), "yyyyMMdd")
                    ' An unparsable To date leaves 今回set日 as Nothing and appends 99999999 as the
                    ' upper bound, which leaves the range open at its upper end.
                    If 今回set日 = Nothing Then
                        mstrSQL_Where = mstrSQL_Where & "99999999" & vbCrLf
                    Else
                        mstrSQL_Where = mstrSQL_Where & 今回set日 & vbCrLf
                    End If
                Else
                    ' In single-date mode the line still needs its vbCrLf, so the next clause
                    ' begins on its own line.
                    mstrSQL_Where = mstrSQL_Where & vbCrLf
                End If
                '棚番号
                If gudt項目Data(C_棚番号).mintToTxtFlag = 1 Then
                    ' TANABAN follows the numeric pattern, with 0 and 99999999 as its
                    ' no-restriction pair.
                    If Val(txt16棚番号From.Text) = Val(txt16棚番号To.Text) Then
                        '同じ数値が入った場合は=
                        mstrSQL_Where = mstrSQL_Where & "    AND S.TANABAN = " & Val(txt16棚番号From.Text) & vbCrLf
                    Else
                        '異なる数値が入った場合はBETWEEN
                        If Val(txt16棚番号From.Text) = 0 And Val(txt16棚番号To.Text) = 99999999 Then
                            '指定なしと判断するのでスルー
                        Else
                            mstrSQL_Where = mstrSQL_Where & "    AND S.TANABAN BETWEEN " & Val(txt16棚番号From.Text) & " AND " & Val(txt16棚番号To.Text) & vbCrLf
                        End If
                    End If
                Else
                    mstrSQL_Where = mstrSQL_Where & "    AND S.TANABAN = " & Val(txt16棚番号From.Text) & vbCrLf
                End If
                'ダミー１
                If gudt項目Data(C_ダミー1).mintFlag = 1 Then
                    ' When the radio-button item is enabled, rbn1_1 chooses a prefix match and the
                    ' other choice a contains match.
                    If gudtラジオボタン項目Data(1).mintFlag = 1 Then
                        If rbn1_1.Checked Then
                            ' Leading and trailing spaces are trimmed and single quotes are
                            ' doubled, so the text stays inside the SQL string literal: input ab'c
                            ' becomes LIKE 'ab''c%'.
                            mstrSQL_Where = mstrSQL_Where & "    AND S.NM LIKE '" & Replace(Trim(txt28ダミー1From.Text), "'", "''") & "%'" & vbCrLf
                        Else
                            ' Contains match: the text is wrapped in % on both sides, so ab gives
                            ' LIKE '%ab%'.
                            mstrSQL_Where = mstrSQL_Where & "    AND S.NM LIKE '%" & Replace(Trim(txt28ダミー1From.Text), "'", "''") & "%'" & vbCrLf
                        End If
                    Else
                        ' With the radio item disabled, the prefix form is used whatever rbn1_1
                        ' shows.
                        mstrSQL_Where = mstrSQL_Where & "    AND S.NM LIKE '" & Replace(Trim(txt28ダミー1From.Text), "'", "''") & "%'" & vbCrLf
                    End If
                End If

        End Select

        ' Called after the Select Case for every master, so any clauses built above are already in
        ' mstrSQL_Where when it runs.
        sub検索条件設定()

    End Sub
#End Region

#Region "(イベント)txt01日付From_KeyDown"

    ''' <summary>
    ''' Copies the From date into the To box only when this item's copy flag is 1 and the key is
    ''' Enter or Tab. Unlike the numeric handlers, it copies any non-empty text without converting
    ''' it.
    ''' </summary>
    Private Sub txt01日付From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt01日付From.KeyDown

        If gudt項目Data(C_日付).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt01日付From.Text = "" Then
                txt01日付To.Text = txt01日付From.Text
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt02時間From_KeyDown"

    ''' <summary>
    ''' Like the date handler, this copies any non-empty From text without converting it.
    ''' </summary>
    Private Sub txt02時間From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt02時間From.KeyDown

        If gudt項目Data(C_時間).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt02時間From.Text = "" Then
                txt02時間To.Text = txt02時間From.Text
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt03店舗From_KeyDown"

    ''' <summary>
    ''' If CInt(...) converts the number to Boolean, so the copy happens only for a non-zero value:
    ''' 12 is copied to the To box, but 0 is not. Most handlers below repeat this pattern for their
    ''' own item and box pair.
    ''' </summary>
    Private Sub txt03店舗From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt03店舗From.KeyDown

        If gudt項目Data(C_店舗).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt03店舗From.Text = "" Then
                If CInt(txt03店舗From.Text) Then
                    txt03店舗To.Text = txt03店舗From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt04大分類From_KeyDown"

    Private Sub txt04大分類From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt04大分類From.KeyDown

        If gudt項目Data(C_大分類).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt04大分類From.Text = "" Then
                If CInt(txt04大分類From.Text) Then
                    txt04大分類To.Text = txt04大分類From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt05分類From_KeyDown"

    Private Sub txt05分類From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt05分類From.KeyDown

        If gudt項目Data(C_分類).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt05分類From.Text = "" Then
                If CInt(txt05分類From.Text) Then
                    txt05分類To.Text = txt05分類From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt06部門From_KeyDown"

    ''' <summary>
    ''' After the copy, From and To match, so subEdit_Selection writes BUMON = value instead of a
    ''' BETWEEN.
    ''' </summary>
    Private Sub txt06部門From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt06部門From.KeyDown

        If gudt項目Data(C_部門).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt06部門From.Text = "" Then
                If CInt(txt06部門From.Text) Then
                    txt06部門To.Text = txt06部門From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt07仕入From_KeyDown"

    Private Sub txt07仕入From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt07仕入From.KeyDown

        If gudt項目Data(C_仕入).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt07仕入From.Text = "" Then
                If CInt(txt07仕入From.Text) Then
                    txt07仕入To.Text = txt07仕入From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt08メーカーFrom_KeyDown"

    Private Sub txt08メーカーFrom_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt08メーカーFrom.KeyDown

        If gudt項目Data(C_メーカー).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt08メーカーFrom.Text = "" Then
                If CInt(txt08メーカーFrom.Text) Then
                    txt08メーカーTo.Text = txt08メーカーFrom.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt09クラスFrom_KeyDown"

    Private Sub txt09クラスFrom_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt09クラスFrom.KeyDown

        If gudt項目Data(C_クラス).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt09クラスFrom.Text = "" Then
                If CInt(txt09クラスFrom.Text) Then
                    txt09クラスTo.Text = txt09クラスFrom.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt10商品From_KeyDown"

    ''' <summary>
    ''' Uses CLng instead of CInt, so a code such as 3000000000, which is beyond the Integer range,
    ''' still converts. The non-zero rule is the same.
    ''' </summary>
    Private Sub txt10商品From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt10商品From.KeyDown

        If gudt項目Data(C_商品).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt10商品From.Text = "" Then
                If CLng(txt10商品From.Text) Then
                    txt10商品To.Text = txt10商品From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt11担当From_KeyDown"

    ''' <summary>
    ''' Like the product handler, this handler and the 顧客 and 客層 handlers convert with CLng.
    ''' </summary>
    Private Sub txt11担当From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt11担当From.KeyDown

        If gudt項目Data(C_担当).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt11担当From.Text = "" Then
                If CLng(txt11担当From.Text) Then
                    txt11担当To.Text = txt11担当From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt12顧客From_KeyDown"

    Private Sub txt12顧客From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt12顧客From.KeyDown

        If gudt項目Data(C_顧客).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt12顧客From.Text = "" Then
                If CLng(txt12顧客From.Text) Then
                    txt12顧客To.Text = txt12顧客From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt13客層From_KeyDown"

    Private Sub txt13客層From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt13客層From.KeyDown

        If gudt項目Data(C_客層).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt13客層From.Text = "" Then
                If CLng(txt13客層From.Text) Then
                    txt13客層To.Text = txt13客層From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt14酒級From_KeyDown"

    ''' <summary>
    ''' This handler and the remaining numeric handlers convert with CInt again.
    ''' </summary>
    Private Sub txt14酒級From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt14酒級From.KeyDown

        If gudt項目Data(C_酒級).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt14酒級From.Text = "" Then
                If CInt(txt14酒級From.Text) Then
                    txt14酒級To.Text = txt14酒級From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt15レジ番号From_KeyDown"

    Private Sub txt15レジ番号From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt15レジ番号From.KeyDown

        If gudt項目Data(C_レジ番号).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt15レジ番号From.Text = "" Then
                If CInt(txt15レジ番号From.Text) Then
                    txt15レジ番号To.Text = txt15レジ番号From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt16棚番号From_KeyDown"

    ''' <summary>
    ''' The copy has the same effect as for BUMON: with equal boxes, subEdit_Selection writes
    ''' TANABAN = value rather than a BETWEEN.
    ''' </summary>
    Private Sub txt16棚番号From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt16棚番号From.KeyDown

        If gudt項目Data(C_棚番号).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt16棚番号From.Text = "" Then
                If CInt(txt16棚番号From.Text) Then
                    txt16棚番号To.Text = txt16棚番号From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt17端末番号From_KeyDown"

    Private Sub txt17端末番号From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt17端末番号From.KeyDown

        If gudt項目Data(C_端末番号).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt17端末番号From.Text = "" Then
                If CInt(txt17端末番号From.Text) Then
                    txt17端末番号To.Text = txt17端末番号From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt18区分From_KeyDown"

    Private Sub txt18区分From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt18区分From.KeyDown

        If gudt項目Data(C_区分).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt18区分From.Text = "" Then
                If CInt(txt18区分From.Text) Then
                    txt18区分To.Text = txt18区分From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt19振替区分From_KeyDown"

    Private Sub txt19振替区分From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt19振替区分From.KeyDown

        If gudt項目Data(C_振替区分).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt19振替区分From.Text = "" Then
                If CInt(txt19振替区分From.Text) Then
                    txt19振替区分To.Text = txt19振替区分From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt20伝票番号From_KeyDown"

    Private Sub txt20伝票番号From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt20伝票番号From.KeyDown

        If gudt項目Data(C_伝票番号).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt20伝票番号From.Text = "" Then
                If CInt(txt20伝票番号From.Text) Then
                    txt20伝票番号To.Text = txt20伝票番号From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt21特売From_KeyDown"

    Private Sub txt21特売From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt21特売From.KeyDown

        If gudt項目Data(C_特売).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt21特売From.Text = "" Then
                If CInt(txt21特売From.Text) Then
                    txt21特売To.Text = txt21特売From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt22委託From_KeyDown"

    Private Sub txt22委託From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt22委託From.KeyDown

        If gudt項目Data(C_委託).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt22委託From.Text = "" Then
                If CInt(txt22委託From.Text) Then
                    txt22委託To.Text = txt22委託From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt23移動先店舗From_KeyDown"

    Private Sub txt23移動先店舗From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt23移動先店舗From.KeyDown

        If gudt項目Data(C_移動先店舗).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt23移動先店舗From.Text = "" Then
                If CInt(txt23移動先店舗From.Text) Then
                    txt23移動先店舗To.Text = txt23移動先店舗From.Text
                End If
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt24年月From_KeyDown"

    ''' <summary>
    ''' The copy block follows the same non-zero CInt rule as the other numeric handlers.
    ''' </summary>
    Private Sub txt24年月From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt24年月From.KeyDown

        If gudt項目Data(C_年月).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt24年月From.Text = "" Then
                If CInt(txt24年月From.Text) Then
                    txt24年月To.Text = txt24年月From.Text
                End If
            End If
        End If

        If gudt項目Data(C_年月).mintToTxtFlag = 0 Then
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab Then
            End If
        End If

    End Sub

#End Region

#Region "(イベント)txt24年月To_KeyDown"

    Private Sub txt24年月To_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt24年月To.KeyDown

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab Then
        End If

    End Sub

#End Region

#Region "(イベント)txt25伝票日付From_KeyDown"

    ''' <summary>
    ''' Although this is a date field, the copy test uses CInt, so only text that converts to a
    ''' non-zero integer is copied to the To box.
    ''' </summary>
    Private Sub txt25伝票日付From_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt25伝票日付From.KeyDown

        If gudt項目Data(C_伝票日付).mintCopyFlag = 1 AndAlso (eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
            If Not txt25伝票日付From.Text = "" Then
                If CInt(txt25伝票日付From.Text) Then
                    txt25伝票日付To.Text = txt25伝票日付From.Text
                End If
            End If
        End If

    End Sub

#End Region

End Class
