' Checks and completes the From/To search boxes, from register number to arrival date, as each
' text box loses focus. Every handler clears the shared error flag mblnERR_On, records
' Me.ActiveControl in mconCONTROL, and ends by resetting mblnChk_Cancel. A cancel or an
' NnsErrValue error on the box therefore skips validation for that one LostFocus only. An empty
' box is filled from gudt項目Data or from gintSTART_Date, refocused and flagged as an error; the
' register To box and both destination-store boxes also look a name up in gdtbRegmf or gdtbTenpo,
' or take a preset code and name through mintHomeFlag, mstrCd and mstrNm. Only the To handlers
' compare From against To: when From is larger they put a message from gobjCommDB into CntFP and
' send focus back to the To box.
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region "コントロールイベント定義(LostFocus)(Enter)"

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt15レジ番号To_LostFocus
    '   Description : txt15レジ番号To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt15レジ番号To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt15レジ番号To.LostFocus
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        Dim row As DataRow
        ' Composite key for gdtbRegmf.Rows.Find. Element 0 is the store code and element 1 the
        ' register code, and Find matches them against the table's primary key columns in that
        ' order, so the two must not be swapped.
        Dim Key(1) As Object
        Dim intTenpoCD As Integer
        Dim intRegCD As Integer

        ' Cleared first so the flag reflects only what this call finds. The empty-box default and
        ' the reversed-range branch set it back to True.
        mblnERR_On = False
        ' Stores whichever control is active while this handler runs, in the same field that every
        ' LostFocus handler here overwrites.
        mconCONTROL = Me.ActiveControl

        ' When mintHomeFlag is 1, the code and name already held in mstrCd and mstrNm are copied
        ' in without the empty check or the table lookup. The flag goes back to 0 so the next
        ' LostFocus validates normally.
        If mintHomeFlag = 1 Then
            txt15レジ番号To.Text = mstrCd
            lbl15レジ番号NmTo.Text = mstrNm
            ' Resetting here makes the preset a one-shot: a second LostFocus on any of the boxes
            ' that read mintHomeFlag takes the normal path.
            mintHomeFlag = 0
        ElseIf Not (mblnChk_Cancel = True Or Me.txt15レジ番号To.NnsErrValue = True) Then

            With txt15レジ番号To

                '未入力時の初期表示(最小・最大値)
                If Me.txt15レジ番号To.Text = "" Then
                    ' An empty box receives the To-side default for the register item. Focus keeps
                    ' the user on the box, and the range check further down still runs in this
                    ' same call against the value just filled in.
                    txt15レジ番号To.Text = gudt項目Data(C_レジ番号).mlngInitTo
                    txt15レジ番号To.Focus()
                    mblnERR_On = True

                Else

                    ' The name lookup runs only when the store item's mintFlag is 1. With any
                    ' other value the label keeps whatever text it already had.
                    If gudt項目Data(C_店舗).mintFlag = 1 Then
                        ' With mintToTxtFlag at 1 the store part of the key is used only when the
                        ' store From and To boxes hold the same text. When they differ no single
                        ' store key exists, so the label is cleared instead of looked up.
                        If gudt項目Data(C_店舗).mintToTxtFlag = 1 Then
                            'レジマスタ取得用データとList出力
                            If txt03店舗From.Text = txt03店舗To.Text Then
                                ' Mid takes up to the first five characters of the store code and
                                ' up to four of the register code before CInt converts them. For
                                ' example, store "00123" and register "0012" give the key (123,
                                ' 12). A non-numeric text makes CInt throw.
                                intTenpoCD = CInt(Mid(txt03店舗From.Text, 1, 5))
                                intRegCD = CInt(Mid(txt15レジ番号To.Text, 1, 4))
                                Key(0) = intTenpoCD
                                Key(1) = intRegCD
                                ' Rows.Find returns Nothing when no row has this key pair. The
                                ' name label then stays empty.
                                row = gdtbRegmf.Rows.Find(Key)
                                If row Is Nothing = True Then
                                    lbl15レジ番号NmTo.Text = ""
                                    If txt15レジ番号To.Text = "9999" Then
                                        lbl15レジ番号NmTo.Text = ""
                                    End If
                                Else
                                    ' The NM column of the matched row supplies the register name
                                    ' shown beside the box.
                                    lbl15レジ番号NmTo.Text = row("NM").ToString
                                End If
                            Else
                                lbl15レジ番号NmTo.Text = ""
                            End If
                        Else
                            'レジマスタ取得用データとList出力
                            intTenpoCD = CInt(Mid(txt03店舗From.Text, 1, 5))
                            intRegCD = CInt(Mid(txt15レジ番号To.Text, 1, 4))
                            Key(0) = intTenpoCD
                            Key(1) = intRegCD
                            ' Same lookup as in the single-store case. Here the store part of the
                            ' key always comes from the From box, whatever the store To box holds.
                            row = gdtbRegmf.Rows.Find(Key)
                            If row Is Nothing = True Then
                                lbl15レジ番号NmTo.Text = ""
                                If txt15レジ番号To.Text = "9999" Then
                                    lbl15レジ番号NmTo.Text = ""
                                End If
                            Else
                                ' A found row replaces the label with its NM text. Rows that are
                                ' not found leave it empty, as in the branch above.
                                lbl15レジ番号NmTo.Text = row("NM").ToString
                            End If
                        End If
                    End If
                End If

            End With
        End If

        ' This range check sits outside the If/ElseIf above. It therefore also runs after the
        ' mintHomeFlag branch, and when mblnChk_Cancel or NnsErrValue is set. The other To
        ' handlers check only inside their If. The codes are compared as numbers, so "5" < "10".
        If Val(txt15レジ番号From.Text) > Val(txt15レジ番号To.Text) Then
            ' On a reversed range the message text is copied into CntFP only when FncGET_MSG
            ' returns True. cntsubFP_Disp is called either way, so a False result redisplays
            ' whatever message text was already there. For example, From "20" and To "3" give 20 >
            ' 3 and land here.
            With gobjCommDB
                If .FncGET_MSG(16, 16) Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                Call CntFP.cntsubFP_Disp(5)
                ' Focus returns to the To box, so the user corrects the upper bound rather than
                ' the lower one. mblnERR_On marks the failure for the rest of the form.
                txt15レジ番号To.Focus()
                mblnERR_On = True
            End With

        Else
            ' A valid range clears any message left by an earlier failed check before the display
            ' routine runs again.
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If

        ' Reset on every path, so a cancel suppresses validation for this single LostFocus only.
        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt16棚番号From_LostFocus
    '   Description : txt16棚番号From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt16棚番号From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt16棚番号From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        ' Records the active control just as the register handler does. All the handlers share
        ' this field, and the latest LostFocus wins.
        mconCONTROL = Me.ActiveControl

        ' A From handler only fills a default. The shelf comparison waits until txt16棚番号To loses
        ' focus, so a From larger than To is not reported when leaving this box.
        If Not (mblnChk_Cancel = True Or Me.txt16棚番号From.NnsErrValue = True) Then

            With txt16棚番号From

                '未入力時の初期表示(最小・最大値)
                If Me.txt16棚番号From.Text = "" Then
                    ' mlngInitFrom is the From-side default for the shelf item in gudt項目Data. The
                    ' box is refocused and the error flag raised so the filled value is seen
                    ' before moving on.
                    txt16棚番号From.Text = gudt項目Data(C_棚番号).mlngInitFrom
                    txt16棚番号From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        ' Cleared here as in every handler, so a pending cancel does not carry over to the next
        ' box.
        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt16棚番号To_LostFocus
    '   Description : txt16棚番号To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt16棚番号To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt16棚番号To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        ' Same shared bookkeeping as the other handlers: the error flag is cleared and the active
        ' control recorded before any check.
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt16棚番号To.NnsErrValue = True) Then

            With txt16棚番号To

                '未入力時の初期表示(最小・最大値)
                If Me.txt16棚番号To.Text = "" Then
                    ' The default is written before the comparison below, so the comparison sees
                    ' it. For example, From "50" with an empty To compares 50 against the default;
                    ' if the default is lower, both the default and the range message apply in one
                    ' call.
                    txt16棚番号To.Text = gudt項目Data(C_棚番号).mlngInitTo
                    txt16棚番号To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Here the range check sits inside the If, so it is skipped when mblnChk_Cancel or
            ' NnsErrValue is set. The shelf numbers are compared as numbers.
            If Val(txt16棚番号From.Text) > Val(txt16棚番号To.Text) Then
                ' Message handling is the same as for registers. The text comes from gobjCommDB
                ' only when FncGET_MSG succeeds, and the display routine runs regardless.
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    ' Focus goes back to the shelf To box, which ties this error to the upper
                    ' bound.
                    txt16棚番号To.Focus()
                    mblnERR_On = True
                End With

            Else
                ' Success path: the message buffer is emptied so a stale range error disappears
                ' once the values are in order.
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt17端末番号From_LostFocus
    '   Description : txt17端末番号From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt17端末番号From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt17端末番号From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        ' Clears the error flag and records the active control before the terminal From box is
        ' examined.
        mconCONTROL = Me.ActiveControl

        ' As with the other From boxes, only the empty case is handled here. The terminal
        ' comparison happens in the To handler.
        If Not (mblnChk_Cancel = True Or Me.txt17端末番号From.NnsErrValue = True) Then

            With txt17端末番号From

                '未入力時の初期表示(最小・最大値)
                If Me.txt17端末番号From.Text = "" Then
                    ' Fills the From-side terminal default from gudt項目Data and keeps focus on the
                    ' box with the error flag set.
                    txt17端末番号From.Text = gudt項目Data(C_端末番号).mlngInitFrom
                    txt17端末番号From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt17端末番号To_LostFocus
    '   Description : txt17端末番号To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt17端末番号To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt17端末番号To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        ' Standard start of a To handler: the error flag is cleared and the active control
        ' recorded.
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt17端末番号To.NnsErrValue = True) Then

            With txt17端末番号To

                '未入力時の初期表示(最小・最大値)
                If Me.txt17端末番号To.Text = "" Then
                    ' The To-side terminal default is placed before the range check, so an empty
                    ' To is never compared as an empty string.
                    txt17端末番号To.Text = gudt項目Data(C_端末番号).mlngInitTo
                    txt17端末番号To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Compared as numbers like the other checks, so "1" < "010".
            If Val(txt17端末番号From.Text) > Val(txt17端末番号To.Text) Then
                ' Val turns both texts into numbers before comparing them. For example, From "8"
                ' and To "12" gives 8 > 12, which is false, so the range is accepted.
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    ' Focus returns to the terminal To box while the error flag stays raised.
                    txt17端末番号To.Focus()
                    mblnERR_On = True
                End With

            Else
                ' A valid terminal range clears and redisplays the message area.
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt18区分From_LostFocus
    '   Description : txt18区分From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt18区分From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt18区分From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' Validation is skipped entirely when the cancel flag or the box's own NnsErrValue is set;
        ' only the flag reset at the end still runs.
        If Not (mblnChk_Cancel = True Or Me.txt18区分From.NnsErrValue = True) Then

            With txt18区分From

                '未入力時の初期表示(最小・最大値)
                If Me.txt18区分From.Text = "" Then
                    ' Fills the From-side default for this category item and refocuses the box.
                    txt18区分From.Text = gudt項目Data(C_区分).mlngInitFrom
                    txt18区分From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub
    '---------------------------------------------------------------------------------------
    '   Procedure   : txt18区分To_LostFocus
    '   Description : txt18区分To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt18区分To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt18区分To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' The To handler for this category both defaults an empty box and checks the range, but
        ' only when neither the cancel flag nor NnsErrValue is set.
        If Not (mblnChk_Cancel = True Or Me.txt18区分To.NnsErrValue = True) Then

            With txt18区分To

                '未入力時の初期表示(最小・最大値)
                If Me.txt18区分To.Text = "" Then
                    ' The To-side category default comes from gudt項目Data before the comparison
                    ' uses the box text.
                    txt18区分To.Text = gudt項目Data(C_区分).mlngInitTo
                    txt18区分To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Compared as numbers, so "9" < "10".
            If Val(txt18区分From.Text) > Val(txt18区分To.Text) Then
                ' A reversed category range takes the same message path as the other To boxes.
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    txt18区分To.Focus()
                    mblnERR_On = True
                End With

            Else
                ' The message is cleared only on the accepted path; a reversed range leaves it in
                ' place.
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt19振替区分From_LostFocus
    '   Description : txt19振替区分From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt19振替区分From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt19振替区分From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' This From handler only supplies a default; it makes no From/To comparison.
        If Not (mblnChk_Cancel = True Or Me.txt19振替区分From.NnsErrValue = True) Then

            With txt19振替区分From

                '未入力時の初期表示(最小・最大値)
                If Me.txt19振替区分From.Text = "" Then
                    ' The From-side default for the transfer category is written in, and focus and
                    ' the error flag keep the user on it.
                    txt19振替区分From.Text = gudt項目Data(C_振替区分).mlngInitFrom
                    txt19振替区分From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub
    '---------------------------------------------------------------------------------------
    '   Procedure   : txt19振替区分To_LostFocus
    '   Description : txt19振替区分To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt19振替区分To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt19振替区分To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt19振替区分To.NnsErrValue = True) Then

            With txt19振替区分To

                '未入力時の初期表示(最小・最大値)
                If Me.txt19振替区分To.Text = "" Then
                    ' The To-side default for the transfer category is filled in before the range
                    ' check below reads it.
                    txt19振替区分To.Text = gudt項目Data(C_振替区分).mlngInitTo
                    txt19振替区分To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Same rule: compared as numbers, whatever the width of the codes.
            If Val(txt19振替区分From.Text) > Val(txt19振替区分To.Text) Then
                ' A reversed transfer-category range fetches the message, displays it and returns
                ' focus to the To box.
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    txt19振替区分To.Focus()
                    mblnERR_On = True
                End With

            Else
                CntFP.mcntFPstrMsg = ""
                ' An accepted range redisplays an empty message.
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt20伝票番号From_LostFocus
    '   Description : txt20伝票番号From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt20伝票番号From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt20伝票番号From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' The slip-number From box gets only the empty-box default here.
        If Not (mblnChk_Cancel = True Or Me.txt20伝票番号From.NnsErrValue = True) Then

            With txt20伝票番号From

                '未入力時の初期表示(最小・最大値)
                If Me.txt20伝票番号From.Text = "" Then
                    ' Uses the From-side slip-number default from gudt項目Data and raises the error
                    ' flag.
                    txt20伝票番号From.Text = gudt項目Data(C_伝票番号).mlngInitFrom
                    txt20伝票番号From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub
    '---------------------------------------------------------------------------------------
    '   Procedure   : txt20伝票番号To_LostFocus
    '   Description : txt20伝票番号To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt20伝票番号To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt20伝票番号To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt20伝票番号To.NnsErrValue = True) Then

            With txt20伝票番号To

                '未入力時の初期表示(最小・最大値)
                If Me.txt20伝票番号To.Text = "" Then
                    ' The To-side slip-number default is written first, so the check below never
                    ' compares against an empty box.
                    txt20伝票番号To.Text = gudt項目Data(C_伝票番号).mlngInitTo
                    txt20伝票番号To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Slip numbers compare as numbers, so "99" < "100".
            If Val(txt20伝票番号From.Text) > Val(txt20伝票番号To.Text) Then
                ' Message fetch and display follow the same pattern as every To handler in this
                ' region.
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    ' Focus returns to the slip-number To box.
                    txt20伝票番号To.Focus()
                    mblnERR_On = True
                End With

            Else
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt21特売From_LostFocus
    '   Description : txt21特売From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt21特売From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt21特売From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' Skipped when the cancel flag or NnsErrValue is set; otherwise only the empty case is
        ' handled.
        If Not (mblnChk_Cancel = True Or Me.txt21特売From.NnsErrValue = True) Then

            With txt21特売From

                '未入力時の初期表示(最小・最大値)
                If Me.txt21特売From.Text = "" Then
                    ' Fills the From-side default for this item.
                    txt21特売From.Text = gudt項目Data(C_特売).mlngInitFrom
                    txt21特売From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub
    '---------------------------------------------------------------------------------------
    '   Procedure   : txt21特売To_LostFocus
    '   Description : txt21特売To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt21特売To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt21特売To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt21特売To.NnsErrValue = True) Then

            With txt21特売To

                '未入力時の初期表示(最小・最大値)
                If Me.txt21特売To.Text = "" Then
                    ' The To-side default for this item is filled in before the comparison.
                    txt21特売To.Text = gudt項目Data(C_特売).mlngInitTo
                    txt21特売To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Val reads leading digits and stops at the first other character, so "12X" counts as
            ' 12 and an empty From counts as 0, which never exceeds To.
            If Val(txt21特売From.Text) > Val(txt21特売To.Text) Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    ' Focus returns to this To box and the error flag stays raised.
                    txt21特売To.Focus()
                    mblnERR_On = True
                End With

            Else
                ' Success path clears the shared message.
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt22委託From_LostFocus
    '   Description : txt22委託From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt22委託From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt22委託From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' Only the empty-box default applies in this From handler.
        If Not (mblnChk_Cancel = True Or Me.txt22委託From.NnsErrValue = True) Then

            With txt22委託From

                '未入力時の初期表示(最小・最大値)
                If Me.txt22委託From.Text = "" Then
                    ' The From-side default for this item comes from gudt項目Data.
                    txt22委託From.Text = gudt項目Data(C_委託).mlngInitFrom
                    txt22委託From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub
    '---------------------------------------------------------------------------------------
    '   Procedure   : txt22委託To_LostFocus
    '   Description : txt22委託To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt22委託To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt22委託To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt22委託To.NnsErrValue = True) Then

            With txt22委託To

                '未入力時の初期表示(最小・最大値)
                If Me.txt22委託To.Text = "" Then
                    ' The To-side default for this item is set before the check below.
                    txt22委託To.Text = gudt項目Data(C_委託).mlngInitTo
                    txt22委託To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Numeric comparison as in the other Val checks. For example, From "30" and To "4"
            ' gives 30 > 4, so the message is shown.
            If Val(txt22委託From.Text) > Val(txt22委託To.Text) Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    ' Focus goes back to this To box.
                    txt22委託To.Focus()
                    mblnERR_On = True
                End With

            Else
                ' The message area is cleared when From does not exceed To.
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt23移動先店舗From_LostFocus
    '   Description : txt23移動先店舗From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt23移動先店舗From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt23移動先店舗From.LostFocus
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        Dim row As DataRow
        Dim Key(0) As Object
        Dim intTen As Integer

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' A preset code and name from mstrCd and mstrNm bypass the empty check and the store
        ' lookup. The flag is cleared so later LostFocus events validate normally.
        If mintHomeFlag = 1 Then
            txt23移動先店舗From.Text = mstrCd
            lbl23移動先店舗NmFrom.Text = mstrNm
            mintHomeFlag = 0

        ElseIf Not (mblnChk_Cancel = True Or Me.txt23移動先店舗From.NnsErrValue = True) Then

            With txt23移動先店舗From

                '未入力時の初期表示(最小・最大値)
                If Me.txt23移動先店舗From.Text = "" Then
                    ' An empty box gets the From-side destination-store default and stays focused
                    ' with the error flag set.
                    txt23移動先店舗From.Text = gudt項目Data(C_移動先店舗).mlngInitFrom
                    txt23移動先店舗From.Focus()
                    mblnERR_On = True

                Else

                    'テーブル検索用キーの設定
                    intTen = Mid(txt23移動先店舗From.Text, 1, 5)
                    ' On the line above, intTen received the first five characters after an
                    ' implicit String-to-Integer conversion, so "00123" becomes 123 and a
                    ' non-numeric code throws at that assignment.
                    Key(0) = intTen

                    'テーブル検索
                    row = gdtbTenpo.Rows.Find(Key)

                    ' Find with a one-element key matches gdtbTenpo's single primary key column
                    ' and returns Nothing when no store has that code. The label then stays empty.
                    If row Is Nothing = True Then

                        lbl23移動先店舗NmFrom.Text = ""
                        If txt23移動先店舗From.Text = "0" Then
                            lbl23移動先店舗NmFrom.Text = ""
                        End If

                    Else
                        ' The NM column of the found store row becomes the displayed
                        ' destination-store name.
                        lbl23移動先店舗NmFrom.Text = row("NM").ToString

                    End If

                End If

            End With
        End If

        ' Reset as in every handler; this From handler makes no From/To comparison.
        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt23移動先店舗To_LostFocus
    '   Description : txt23移動先店舗To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt23移動先店舗To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt23移動先店舗To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        Dim row As DataRow
        Dim Key(0) As Object
        Dim intTen As Integer

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        ' Same one-shot preset as the From box: mstrCd and mstrNm are copied in and mintHomeFlag
        ' returns to 0.
        If mintHomeFlag = 1 Then
            txt23移動先店舗To.Text = mstrCd
            lbl23移動先店舗NmTo.Text = mstrNm
            mintHomeFlag = 0

        ElseIf Not (mblnChk_Cancel = True Or Me.txt23移動先店舗To.NnsErrValue = True) Then

            With txt23移動先店舗To

                '未入力時の初期表示(最小・最大値)
                If Me.txt23移動先店舗To.Text = "" Then
                    ' The To-side destination-store default is used when the box is empty.
                    txt23移動先店舗To.Text = gudt項目Data(C_移動先店舗).mlngInitTo
                    txt23移動先店舗To.Focus()
                    mblnERR_On = True

                Else
                    'テーブル検索用キーの設定
                    intTen = Mid(txt23移動先店舗To.Text, 1, 5)
                    ' The key holds the integer form of up to the first five characters. For
                    ' example, "00045" gives 45.
                    Key(0) = intTen

                    'テーブル検索
                    row = gdtbTenpo.Rows.Find(Key)

                    ' An unknown store code leaves the destination-store name label empty.
                    If row Is Nothing = True Then

                        lbl23移動先店舗NmTo.Text = ""
                        If txt23移動先店舗To.Text = "99999" Then
                            lbl23移動先店舗NmTo.Text = ""
                        End If

                    Else
                        ' A found row supplies the destination-store name from its NM column.
                        lbl23移動先店舗NmTo.Text = row("NM").ToString

                    End If

                End If

            End With
        End If

        ' As with the register check, this runs outside the If/ElseIf. So it also follows the
        ' mintHomeFlag branch and a set cancel or error flag. The store codes are compared as
        ' numbers, so "100" < "0999".
        If Val(txt23移動先店舗From.Text) > Val(txt23移動先店舗To.Text) Then
            ' Because this check sits outside the If/ElseIf, it also compares the preset code
            ' copied in above.
            With gobjCommDB
                If .FncGET_MSG(16, 16) Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                Call CntFP.cntsubFP_Disp(5)
                ' Focus returns to the destination-store To box on a reversed range.
                txt23移動先店舗To.Focus()
                mblnERR_On = True
            End With

        Else
            ' A valid destination-store range clears the message area.
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If

        ' Reset after both the lookup and the range check.
        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt24年月From_LostFocus
    '   Description : txt24年月From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt24年月From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt24年月From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' The year-month From box is only defaulted here; the comparison happens when the To box
        ' loses focus.
        If Not (mblnChk_Cancel = True Or Me.txt24年月From.NnsErrValue = True) Then

            With txt24年月From

                '未入力時の初期表示(最小・最大値)
                If Me.txt24年月From.Text = "" Then
                    ' Mid takes the first six characters of gintSTART_Date, CInt makes a number of
                    ' them, and the "0000/00" pattern pads to six digits with a slash after the
                    ' fourth. For example, digits 123456 give "1234/56".
                    txt24年月From.Text = Format(CInt(Mid(gintSTART_Date, 1, 6)), "0000/00")
                    txt24年月From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub
    '---------------------------------------------------------------------------------------
    '   Procedure   : txt24年月To_LostFocus
    '   Description : txt24年月To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt24年月To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt24年月To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt24年月To.NnsErrValue = True) Then

            With txt24年月To

                '未入力時の初期表示(最小・最大値)
                If Me.txt24年月To.Text = "" Then
                    ' To gets the same start-based default as From, so two defaulted boxes form an
                    ' equal range that passes the comparison.
                    txt24年月To.Text = Format(CInt(Mid(gintSTART_Date, 1, 6)), "0000/00")
                    txt24年月To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Unlike the numeric checks, this compares the two texts as strings, character by
            ' character. The result matches the order of the values only while both keep the same
            ' fixed-width "0000/00" layout. An empty From sorts before any To and passes.
            If txt24年月From.Text > txt24年月To.Text Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    ' Focus returns to the year-month To box.
                    txt24年月To.Focus()
                    mblnERR_On = True
                End With

            Else
                ' Success path clears the message.
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt25伝票日付From_LostFocus
    '   Description : txt25伝票日付From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt25伝票日付From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt25伝票日付From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' Only the empty-box default applies to the slip-date From box.
        If Not (mblnChk_Cancel = True Or Me.txt25伝票日付From.NnsErrValue = True) Then

            With txt25伝票日付From

                '未入力時の初期表示(最小・最大値)
                If Me.txt25伝票日付From.Text = "" Then
                    ' Format with "0000/00/00" lays the start value out as digits with slashes
                    ' after the fourth and sixth. For example, 12345678 gives "1234/56/78".
                    txt25伝票日付From.Text = Format(gintSTART_Date, "0000/00/00")
                    txt25伝票日付From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt25伝票日付To_LostFocus
    '   Description : txt25伝票日付To コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt25伝票日付To_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt25伝票日付To.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        If Not (mblnChk_Cancel = True Or Me.txt25伝票日付To.NnsErrValue = True) Then

            With txt25伝票日付To

                '未入力時の初期表示(最小・最大値)
                If Me.txt25伝票日付To.Text = "" Then
                    ' Same start-based default as the From box, so two defaulted slip-date boxes
                    ' compare equal.
                    txt25伝票日付To.Text = Format(gintSTART_Date, "0000/00/00")
                    txt25伝票日付To.Focus()
                    mblnERR_On = True

                End If

            End With

            ' Dates are compared as text, as for year-month. This keeps date order only while both
            ' boxes hold the same eight-digit slash layout.
            If txt25伝票日付From.Text > txt25伝票日付To.Text Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Call CntFP.cntsubFP_Disp(5)
                    ' Focus goes back to the slip-date To box with the error flag raised.
                    txt25伝票日付To.Focus()
                    mblnERR_On = True
                End With

            Else
                ' A valid slip-date range clears the message area.
                CntFP.mcntFPstrMsg = ""
                Call CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '---------------------------------------------------------------------------------------
    '   Procedure   : txt26入荷日付From_LostFocus
    '   Description : txt26入荷日付From コントロールの LostFocus イベントデリゲート
    '   Parameters  : sender : イベント発生元のオブジェクト
    '               : e      : イベントのパラメータを格納している EventArgs オブジェクト
    '---------------------------------------------------------------------------------------
    Private Sub txt26入荷日付From_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txt26入荷日付From.LostFocus
        '共通処理.START
        '------------------------
        'データ取得処理
        '------------------------
        '共通処理.END

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        ' The arrival-date From box is handled like the other From boxes: only the empty case is
        ' filled, with no From/To comparison.
        If Not (mblnChk_Cancel = True Or Me.txt26入荷日付From.NnsErrValue = True) Then

            With txt26入荷日付From

                '未入力時の初期表示(最小・最大値)
                If Me.txt26入荷日付From.Text = "" Then
                    ' Takes the same start-based default as the slip-date boxes, formatted with
                    ' "0000/00/00".
                    txt26入荷日付From.Text = Format(gintSTART_Date, "0000/00/00")
                    txt26入荷日付From.Focus()
                    mblnERR_On = True

                End If

            End With
        End If

        ' Final reset of the cancel flag, as at the end of every handler in this region.
        mblnChk_Cancel = False

    End Sub

#End Region

End Class
