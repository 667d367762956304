' Validates the From/To range text boxes on this form as each loses focus, and fills each box's
' name label from a master lookup where one exists. Every handler first clears mblnERR_On and
' stores ActiveControl in mconCONTROL. Where a handler checks mintHomeFlag and it is 1, the
' handler copies mstrCd and mstrNm into the box and resets the flag instead of validating.
' Otherwise mblnChk_Cancel or the box's NnsErrValue skips the work, an empty box is refilled from
' gudt項目Data's mlngInitFrom or mlngInitTo, and a code is resolved through a DataTable's Rows.Find
' or through gobjSyohn or gobjKmf. Each To handler then compares its value with the paired From
' box using Val and shows a message through CntFP when From is larger, and each handler ends by
' clearing mblnChk_Cancel.
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region "定数・変数等定義"


#End Region

#Region "参照しているprivate変数等を宣言"
    '@@os変更箇所@@
#End Region

    ''' <summary>
    ''' Resolves the class To code against gdtbClass, shows the name, and then checks the range
    ''' against txt09クラスFrom.
    ''' </summary>
    Private Sub txt09クラスTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt09クラスTo.LostFocus
        Dim objWhere(0) As Object
        ' Cleared on entry so the flag reflects only this focus change; only the empty-box default
        ' or a failed order check sets it back to True.
        mblnERR_On = False
        ' Stored before any branch, so mconCONTROL is set even on the mintHomeFlag path and the
        ' skip paths.
        mconCONTROL = Me.ActiveControl
        ' With mintHomeFlag at 1 the code and name already held in mstrCd and mstrNm are taken
        ' without a lookup, and the flag is reset to 0 so the next LostFocus validates normally.
        If mintHomeFlag = 1 Then
            Me.txt09クラスTo.Text = mstrCd
            Me.lbl09クラスNmTo.Text = mstrNm
            mintHomeFlag = 0
        Else

            ' A pending cancel or a box already flagged by NnsErrValue jumps to LposEnd, so no
            ' default fill and no name lookup happen.
            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt09クラスTo.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt09クラスTo.Text = "" Then
                ' The Long default becomes the box text by assignment; focus stays here,
                ' mblnERR_On is raised, and the order check below then compares this default
                ' against From.
                Me.txt09クラスTo.Text = gudt項目Data(C_クラス).mlngInitTo
                Me.txt09クラスTo.Focus()
                mblnERR_On = True
            Else
                ' Only the first four characters are converted, so "00123" gives Mid "0012" and
                ' the key 12. The one-element array fits a single-column primary key, which
                ' Rows.Find needs, and Find returns Nothing when no row has that key.
                objWhere(0) = CInt(Mid(Me.txt09クラスTo.Text, 1, 4))
                Dim dtrow As DataRow = gdtbClass.Rows.Find(objWhere)
                ' An unknown code blanks the label; the "9999" test leaves the same blank result.
                If dtrow Is Nothing Then
                    lbl09クラスNmTo.Text = ""
                    If txt09クラスTo.Text = "9999" Then
                        lbl09クラスNmTo.Text = ""
                    End If
                Else
                    lbl09クラスNmTo.Text = dtrow.Item("NM").ToString()
                End If
            End If
        End If
' The order check sits after LposEnd, so it still runs when the cancel flag or NnsErrValue skipped
' the lookup. The codes are compared as numbers, so "9" and "10" are in order.
LposEnd:
        'Fromより小さい値は入力さないようにする
        If Val(Me.txt09クラスFrom.Text) > Val(Me.txt09クラスTo.Text) Then
            '入力誤り。コードは**=**以下を入力して下さい
            If gobjCommDB.FncGET_MSG(16, 16) Then
                ' The message text is taken only when FncGET_MSG returns True; otherwise
                ' mcntFPstrMsg keeps whatever it held before the display call.
                CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
            End If

            Call CntFP.cntsubFP_Disp(5)
            Me.txt09クラスTo.Focus()
            mblnERR_On = True
        Else
            ' A valid order clears the message and redisplays, so an earlier range error text goes
            ' away once the range is put right.
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If


        ' Cleared on every path, so a cancel skips the checks of one LostFocus only.
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Shows the product name for the From code by reading it through gobjSyohn, keyed by company,
    ''' store and product code; no order check runs here, because txt10商品To does it.
    ''' </summary>
    Private Sub txt10商品From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt10商品From.LostFocus
        Dim blnRet As Boolean
        Dim intTenpo As Integer
        Dim lngCd As Long

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mintHomeFlag = 1 Then
            Me.txt10商品From.Text = mstrCd
            Me.lbl10商品NmFrom.Text = mstrNm
            mintHomeFlag = 0
        Else

            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt10商品From.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt10商品From.Text = "" Then
                ' The empty-field default for the product From field comes from gudt項目Data at
                ' index C_商品.
                Me.txt10商品From.Text = gudt項目Data(C_商品).mlngInitFrom
                Me.txt10商品From.Focus()
                mblnERR_On = True
            Else
                ' A lookup happens only when the product item's mintFlag is 1; otherwise the label
                ' keeps its previous text.
                If gudt項目Data(C_商品).mintFlag = 1 Then
                    If gudt項目Data(C_商品).mintToTxtFlag = 1 Then  'とテキスト有効
                        ' With the To text box active, the name is fetched only when both store
                        ' boxes hold the same text, because the key takes a single store; when
                        ' they differ the label is left as it was.
                        If Me.txt03店舗From.Text = Me.txt03店舗To.Text Then
                            'マスター在りチェック。なければ クリア。
                            intTenpo = CInt(Mid(txt03店舗From.Text, 1, 5))
                            ' The store is the first five characters and the product the first
                            ' thirteen, and thirteen digits fit in a Long; "0000000000123" gives
                            ' 123, and "123" gives 123 because Mid returns the whole shorter
                            ' string.
                            lngCd = CLng(Mid(txt10商品From.Text, 1, 13))

                            ' A fresh one-element array replaces what gobjSyohn held, so fnc商品_get
                            ' sees only this key, and the With block keeps the same element in
                            ' scope for reading .mstrNM after the call.
                            gobjSyohn.mudtSYOHN = New clsSYOHN_KC.mclsSYOHN_KC.Data(0) {}
                            With gobjSyohn.mudtSYOHN(0)
                                .mintKAISYA = gintIni会社
                                .mintTENPO = intTenpo
                                .mlngCD = lngCd

                                'データあり
                                blnRet = gobjSyohn.fnc商品_get()
                                ' True means the record was read and its name is in .mstrNM;
                                ' otherwise the label is blanked, and the "0" test gives the same
                                ' blank result.
                                If blnRet = True Then
                                    Me.lbl10商品NmFrom.Text = .mstrNM
                                Else
                                    Me.lbl10商品NmFrom.Text = ""
                                    If Me.txt10商品From.Text = "0" Then
                                        Me.lbl10商品NmFrom.Text = ""
                                    End If
                                End If
                            End With
                        End If
                    Else
                        ' Without the To text box, the From store alone keys the lookup and the
                        ' two store boxes are not compared.
                        intTenpo = CInt(Mid(txt03店舗From.Text, 1, 5))
                        lngCd = CLng(Mid(txt10商品From.Text, 1, 13))

                        gobjSyohn.mudtSYOHN = New clsSYOHN_KC.mclsSYOHN_KC.Data(0) {}
                        With gobjSyohn.mudtSYOHN(0)
                            .mintKAISYA = gintIni会社
                            .mintTENPO = intTenpo
                            .mlngCD = lngCd

                            'データあり
                            blnRet = gobjSyohn.fnc商品_get()
                            If blnRet = True Then
                                Me.lbl10商品NmFrom.Text = .mstrNM
                            Else
                                Me.lbl10商品NmFrom.Text = ""
                                If Me.txt10商品From.Text = "0" Then
                                    Me.lbl10商品NmFrom.Text = ""
                                End If
                            End If
                        End With
                    End If
                End If
            End If
        End If
LposEnd:
        ' The From handler ends without a range check.
        mblnChk_Cancel = False
    End Sub
    ''' <summary>
    ''' Does the same lookup as the From handler, keyed by the To store box, and then runs the
    ''' numeric order check against txt10商品From.
    ''' </summary>
    Private Sub txt10商品To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt10商品To.LostFocus
        Dim blnRet As Boolean
        Dim intTenpo As Integer
        Dim lngCd As Long

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mintHomeFlag = 1 Then
            Me.txt10商品To.Text = mstrCd
            Me.lbl10商品NmTo.Text = mstrNm
            mintHomeFlag = 0
        Else

            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt10商品To.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt10商品To.Text = "" Then
                Me.txt10商品To.Text = gudt項目Data(C_商品).mlngInitTo
                Me.txt10商品To.Focus()
                mblnERR_On = True
            Else
                If gudt項目Data(C_商品).mintFlag = 1 Then
                    If gudt項目Data(C_商品).mintToTxtFlag = 1 Then  'とテキスト有効
                        If Me.txt03店舗From.Text = Me.txt03店舗To.Text Then
                            'マスター在りチェック。なければ クリア。
                            intTenpo = CInt(Mid(txt03店舗To.Text, 1, 5))
                            lngCd = CLng(Mid(txt10商品To.Text, 1, 13))

                            gobjSyohn.mudtSYOHN = New clsSYOHN_KC.mclsSYOHN_KC.Data(0) {}
                            With gobjSyohn.mudtSYOHN(0)
                                .mintKAISYA = gintIni会社
                                .mintTENPO = intTenpo
                                .mlngCD = lngCd

                                'データあり
                                blnRet = gobjSyohn.fnc商品_get()
                                If blnRet = True Then
                                    Me.lbl10商品NmTo.Text = .mstrNM
                                Else
                                    Me.lbl10商品NmTo.Text = ""
                                    If Me.txt10商品To.Text = "9999999999999" Then
                                        Me.lbl10商品NmTo.Text = ""
                                    End If
                                End If
                            End With
                        End If
                    Else
                        ' Here the To store keys the lookup, while the From handler's matching
                        ' branch uses txt03店舗From.
                        intTenpo = CInt(Mid(txt03店舗To.Text, 1, 5))
                        lngCd = CLng(Mid(txt10商品To.Text, 1, 13))

                        gobjSyohn.mudtSYOHN = New clsSYOHN_KC.mclsSYOHN_KC.Data(0) {}
                        With gobjSyohn.mudtSYOHN(0)
                            .mintKAISYA = gintIni会社
                            .mintTENPO = intTenpo
                            .mlngCD = lngCd

                            'データあり
                            blnRet = gobjSyohn.fnc商品_get()
                            If blnRet = True Then
                                Me.lbl10商品NmTo.Text = .mstrNM
                            Else
                                Me.lbl10商品NmTo.Text = ""
                                If Me.txt10商品To.Text = "9999999999999" Then
                                    Me.lbl10商品NmTo.Text = ""
                                End If
                            End If
                        End With
                    End If
                End If
            End If
        End If
' Val reads leading digits and treats an empty box as 0: From "500" and To "4999" gives 500 >
' 4999, false, so no error is shown.
LposEnd:

        'Fromより小さい値は入力さないようにする
        If Val(Me.txt10商品From.Text) > Val(Me.txt10商品To.Text) Then
            '入力誤り。コードは**=**以下を入力して下さい
            If gobjCommDB.FncGET_MSG(16, 16) Then
                CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
            End If

            Call CntFP.cntsubFP_Disp(5)
            ' Focus goes back to the To box, so the upper bound is what gets corrected.
            Me.txt10商品To.Focus()
            mblnERR_On = True
        Else
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If


        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Resolves the staff From code against gdtbTanto and shows its NM column; this handler has no
    ''' order check.
    ''' </summary>
    Private Sub txt11担当From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt11担当From.LostFocus
        Dim objWhere(0) As Object
        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mintHomeFlag = 1 Then
            Me.txt11担当From.Text = mstrCd
            Me.lbl11担当NmFrom.Text = mstrNm
            mintHomeFlag = 0
        Else

            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt11担当From.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt11担当From.Text = "" Then
                Me.txt11担当From.Text = gudt項目Data(C_担当).mlngInitFrom
                Me.txt11担当From.Focus()
                mblnERR_On = True
            Else
                ' The key is the first five characters, so "00042" looks up 42 in the
                ' single-column key of gdtbTanto.
                objWhere(0) = CInt(Mid(Me.txt11担当From.Text, 1, 5))
                Dim dtrow As DataRow = gdtbTanto.Rows.Find(objWhere)
                If dtrow Is Nothing Then
                    lbl11担当NmFrom.Text = ""
                    If txt11担当From.Text = "0" Then
                        lbl11担当NmFrom.Text = ""
                    End If
                Else
                    lbl11担当NmFrom.Text = dtrow.Item("NM").ToString()
                End If
            End If
        End If
LposEnd:
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Does the same lookup as txt11担当From, then checks that From does not exceed To.
    ''' </summary>
    Private Sub txt11担当To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt11担当To.LostFocus
        Dim objWhere(0) As Object
        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mintHomeFlag = 1 Then
            Me.txt11担当To.Text = mstrCd
            Me.lbl11担当NmTo.Text = mstrNm
            mintHomeFlag = 0
        Else

            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt11担当To.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt11担当To.Text = "" Then
                Me.txt11担当To.Text = gudt項目Data(C_担当).mlngInitTo
                Me.txt11担当To.Focus()
                mblnERR_On = True
            Else
                ' The key is the first five characters, as for From; an unknown code blanks the
                ' label, "99999" included.
                objWhere(0) = CInt(Mid(Me.txt11担当To.Text, 1, 5))
                Dim dtrow As DataRow = gdtbTanto.Rows.Find(objWhere)
                If dtrow Is Nothing Then
                    lbl11担当NmTo.Text = ""
                    If txt11担当To.Text = "99999" Then
                        lbl11担当NmTo.Text = ""
                    End If
                Else
                    lbl11担当NmTo.Text = dtrow.Item("NM").ToString()
                End If
            End If
        End If
' Example: From "200" and To "150" gives 200 > 150, so the message shows, focus returns to this
' box and mblnERR_On is True.
LposEnd:
        'Fromより小さい値は入力さないようにする
        If Val(Me.txt11担当From.Text) > Val(Me.txt11担当To.Text) Then
            '入力誤り。コードは**=**以下を入力して下さい
            If gobjCommDB.FncGET_MSG(16, 16) Then
                CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
            End If

            Call CntFP.cntsubFP_Disp(5)
            Me.txt11担当To.Focus()
            mblnERR_On = True
        Else
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If


        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Looks up the customer name through gobjKmf, keyed by company and customer code only, with no
    ''' store involved.
    ''' </summary>
    Private Sub txt12顧客From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt12顧客From.LostFocus
        Dim blnRet As Boolean
        Dim lngWkCCD As Long

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mintHomeFlag = 1 Then
            Me.txt12顧客From.Text = mstrCd
            Me.lbl12顧客NmFrom.Text = mstrNm
            mintHomeFlag = 0
        Else
            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt12顧客From.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt12顧客From.Text = "" Then
                Me.txt12顧客From.Text = gudt項目Data(C_顧客).mlngInitFrom
                Me.txt12顧客From.Focus()
                mblnERR_On = True
            Else
                ' The first thirteen characters become a Long, so "123" yields 123.
                lngWkCCD = CLng(Mid(Me.txt12顧客From.Text, 1, 13))

                'データチェック
                gobjKmf.mudtKMF = New clsKMF.mclsKMF.Data(0) {}
                ' The array was just replaced with one element, so fnc顧客_get reads only this key
                ' and any earlier contents are dropped.
                With gobjKmf.mudtKMF(0)
                    .mintKAISYA = gintIni会社
                    .mlngCCD = lngWkCCD

                    blnRet = gobjKmf.fnc顧客_get()
                    ' On True, .mstrNM holds the name that was read; otherwise the label is
                    ' cleared.
                    If blnRet = True Then
                        Me.lbl12顧客NmFrom.Text = .mstrNM
                    Else
                        Me.lbl12顧客NmFrom.Text = ""
                        If Me.txt12顧客From.Text = "0" Then
                            Me.lbl12顧客NmFrom.Text = ""
                        End If
                    End If
                End With
            End If
        End If
LposEnd:
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Does the same lookup as txt12顧客From, then runs the order check against the From box.
    ''' </summary>
    Private Sub txt12顧客To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt12顧客To.LostFocus
        Dim blnRet As Boolean
        Dim lngWkCCD As Long

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mintHomeFlag = 1 Then
            Me.txt12顧客To.Text = mstrCd
            Me.lbl12顧客NmTo.Text = mstrNm
            mintHomeFlag = 0
        Else
            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt12顧客To.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt12顧客To.Text = "" Then
                Me.txt12顧客To.Text = gudt項目Data(C_顧客).mlngInitTo
                Me.txt12顧客To.Focus()
                mblnERR_On = True
            Else
                lngWkCCD = CLng(Mid(Me.txt12顧客To.Text, 1, 13))

                'データチェック
                gobjKmf.mudtKMF = New clsKMF.mclsKMF.Data(0) {}
                With gobjKmf.mudtKMF(0)
                    .mintKAISYA = gintIni会社
                    .mlngCCD = lngWkCCD

                    blnRet = gobjKmf.fnc顧客_get()
                    If blnRet = True Then
                        Me.lbl12顧客NmTo.Text = .mstrNM
                    Else
                        Me.lbl12顧客NmTo.Text = ""
                        If Me.txt12顧客To.Text = "9999999999999" Then
                            Me.lbl12顧客NmTo.Text = ""
                        End If
                    End If
                End With
            End If
        End If
' Example: From "1000" and To "999" gives an error; a To box refilled above from mlngInitTo is
' compared as that default.
LposEnd:
        'Fromより小さい値は入力さないようにする
        If Val(Me.txt12顧客From.Text) > Val(Me.txt12顧客To.Text) Then
            '入力誤り。コードは**=**以下を入力して下さい
            If gobjCommDB.FncGET_MSG(16, 16) Then
                CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
            End If

            Call CntFP.cntsubFP_Disp(5)
            Me.txt12顧客To.Focus()
            mblnERR_On = True
        Else
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If


        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Only fills a default when the box is empty: there is no master lookup and no mintHomeFlag
    ''' branch, so this box is never filled from mstrCd.
    ''' </summary>
    Private Sub txt13客層From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt13客層From.LostFocus
        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mblnChk_Cancel Then
            GoTo LposEnd
        End If
        If txt13客層From.NnsErrValue Then
            GoTo LposEnd
        End If

        'フォーカスココまで-------------------
        If Me.txt13客層From.Text = "" Then
            Me.txt13客層From.Text = gudt項目Data(C_客層).mlngInitFrom
            Me.txt13客層From.Focus()
            mblnERR_On = True
        End If
LposEnd:
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Unlike the other To handlers, the order check here sits before LposEnd, so a pending cancel
    ''' or NnsErrValue skips it along with the default fill.
    ''' </summary>
    Private Sub txt13客層To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt13客層To.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mblnChk_Cancel Then
            GoTo LposEnd
        End If
        If txt13客層To.NnsErrValue Then
            GoTo LposEnd
        End If

        'フォーカスココまで-------------------
        If Me.txt13客層To.Text = "" Then
            ' After a default is filled, the comparison still runs on the new value, so a default
            ' below From raises the range error and focus stays on this box.
            Me.txt13客層To.Text = gudt項目Data(C_客層).mlngInitTo
            Me.txt13客層To.Focus()
            mblnERR_On = True
        End If
        'Fromより小さい値は入力さないようにする
        If Val(Me.txt13客層From.Text) > Val(Me.txt13客層To.Text) Then
            '入力誤り。コードは**=**以下を入力して下さい
            If gobjCommDB.FncGET_MSG(16, 16) Then
                CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
            End If

            Call CntFP.cntsubFP_Disp(5)
            Me.txt13客層To.Focus()
            mblnERR_On = True
        Else
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If


LposEnd:
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Follows the same pattern as txt13客層From: a default on an empty box and nothing else.
    ''' </summary>
    Private Sub txt14酒級From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt14酒級From.LostFocus
        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mblnChk_Cancel Then
            GoTo LposEnd
        End If
        If txt14酒級From.NnsErrValue Then
            GoTo LposEnd
        End If

        'フォーカスココまで-------------------
        If Me.txt14酒級From.Text = "" Then
            Me.txt14酒級From.Text = gudt項目Data(C_酒級).mlngInitFrom
            Me.txt14酒級From.Focus()
            mblnERR_On = True
        End If
LposEnd:
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Mirrors txt13客層To, so the order check is also skipped on a cancel or when NnsErrValue is
    ''' set.
    ''' </summary>
    Private Sub txt14酒級To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt14酒級To.LostFocus
        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mblnChk_Cancel Then
            GoTo LposEnd
        End If
        If txt14酒級To.NnsErrValue Then
            GoTo LposEnd
        End If

        'フォーカスココまで-------------------
        If Me.txt14酒級To.Text = "" Then
            Me.txt14酒級To.Text = gudt項目Data(C_酒級).mlngInitTo
            Me.txt14酒級To.Focus()
            mblnERR_On = True
        End If
        'Fromより小さい値は入力さないようにする
        If Val(Me.txt14酒級From.Text) > Val(Me.txt14酒級To.Text) Then
            '入力誤り。コードは**=**以下を入力して下さい
            If gobjCommDB.FncGET_MSG(16, 16) Then
                CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
            End If

            Call CntFP.cntsubFP_Disp(5)
            Me.txt14酒級To.Focus()
            mblnERR_On = True
        Else
            CntFP.mcntFPstrMsg = ""
            Call CntFP.cntsubFP_Disp(5)
        End If


LposEnd:
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Finds the register name in gdtbRegmf by a two-part key of store and register; whether a
    ''' lookup happens depends on the store item's flags, not on the register item's.
    ''' </summary>
    Private Sub txt15レジ番号From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15レジ番号From.LostFocus
        Dim intRegCD As Integer
        Dim intTenpoCD As Integer
        Dim objWhere(1) As Object
        mblnERR_On = False
        mconCONTROL = Me.ActiveControl
        If mintHomeFlag = 1 Then
            Me.txt15レジ番号From.Text = mstrCd
            Me.lbl15レジ番号NmFrom.Text = mstrNm
            mintHomeFlag = 0
        Else

            If mblnChk_Cancel Then
                GoTo LposEnd
            End If
            If txt15レジ番号From.NnsErrValue Then
                GoTo LposEnd
            End If

            'フォーカスココまで-------------------
            If Me.txt15レジ番号From.Text = "" Then
                Me.txt15レジ番号From.Text = gudt項目Data(C_レジ番号).mlngInitFrom
                Me.txt15レジ番号From.Focus()
                mblnERR_On = True
            Else
                ' When the store item's mintFlag is not 1, the label is left untouched.
                If gudt項目Data(C_店舗).mintFlag = 1 Then
                    If gudt項目Data(C_店舗).mintToTxtFlag = 1 Then  'とテキスト有効
                        If Me.txt03店舗From.Text = Me.txt03店舗To.Text Then
                            intTenpoCD = CInt(Mid(Me.txt03店舗From.Text, 1, 5))
                            intRegCD = CInt(Mid(Me.txt15レジ番号From.Text, 1, 4))
                            ' The key order follows gdtbRegmf's primary key columns, store first
                            ' and then register: store "00012" and register "0003" give Find on
                            ' {12, 3}.
                            objWhere(0) = intTenpoCD
                            objWhere(1) = intRegCD
                            Dim dtrow As DataRow = gdtbRegmf.Rows.Find(objWhere)
                            If dtrow Is Nothing Then
                                lbl15レジ番号NmFrom.Text = ""
                                If txt15レジ番号From.Text = "0" Then
                                    lbl15レジ番号NmFrom.Text = ""
                                End If
                            Else
                                lbl15レジ番号NmFrom.Text = dtrow.Item("NM").ToString()
                            End If

                        Else
                            ' When the store boxes differ, the label is cleared without a lookup,
                            ' while the product handlers leave their label unchanged in this case.
                            Me.lbl15レジ番号NmFrom.Text = ""
                        End If
                    Else
                        ' Without the To text box, the From store alone is combined with the
                        ' register code.
                        intTenpoCD = CInt(Mid(Me.txt03店舗From.Text, 1, 5))
                        intRegCD = CInt(Mid(Me.txt15レジ番号From.Text, 1, 4))
                        objWhere(0) = intTenpoCD
                        objWhere(1) = intRegCD
                        Dim dtrow2 As DataRow = gdtbRegmf.Rows.Find(objWhere)
                        If dtrow2 Is Nothing Then
                            lbl15レジ番号NmFrom.Text = ""
                            If txt15レジ番号From.Text = "0" Then
                                lbl15レジ番号NmFrom.Text = ""
                            End If
                        Else
                            lbl15レジ番号NmFrom.Text = dtrow2.Item("NM").ToString()
                        End If
                    End If
                End If
            End If
        End If
' No order check follows for this From box, only the reset of the cancel flag.
LposEnd:
        mblnChk_Cancel = False
    End Sub


End Class
