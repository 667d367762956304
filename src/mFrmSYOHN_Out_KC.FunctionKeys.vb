' Validates From/To search-range text boxes as they lose focus, routes function-key presses from
' the CntFP panel, and fills the From/To combo-box pairs from the master DataTables. Every
' LostFocus handler here first clears mblnERR_On and records Me.ActiveControl in mconCONTROL, then
' skips its checks when mblnChk_Cancel or the box's NnsErrValue is set, and finally clears
' mblnChk_Cancel. Messages are fetched by number through gobjCommDB.FncGET_MSG and shown through
' CntFP with mode 5. The PDF path runs subPDFFile_Out before the report form opens, and the report
' form opens only when that function returns 0. The class-combo handlers share intSaveClassLeft
' and intSaveClassSize to widen a combo while its list is open and to restore it afterwards.
Imports FrmSYOHN_Out_KC.ModSYOHN_Out_Main
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region "グローバル宣言"

    '//コントロール用宣言

#End Region

#Region "コンボボックスサイズ設定"

#End Region

#Region "マスター取得処理"

#End Region

#Region "テキストボックスLostFocus処理"
    ''' <summary>
    ''' 入荷日付（Toテキストボックス）のフォーカスが外れたときの動作
    ''' </summary>
    Private Sub txt26入荷日付To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt26入荷日付To.LostFocus

        ' Cleared on entry so the flag describes only this pass; the branches below set it again
        ' when they refocus the box.
        mblnERR_On = False
        mconCONTROL = Me.ActiveControl  '入荷日付に対応


        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt26入荷日付To.NnsErrValue = True) Then
        Else
            If (txt26入荷日付To.Text = "") Then
                ' An empty To box gets the formatted start value, and the range check below then
                ' runs against that filled-in text. The mask puts slashes into eight digits, so
                ' 12345678 shows as "1234/56/78".
                txt26入荷日付To.Text = Format(gintSTART_Date, "0000/00/00")
                ' Focus returns to this box and mblnERR_On marks the pass as failed, even though
                ' the box now holds a default value.
                txt26入荷日付To.Focus()
                mblnERR_On = True

            End If

            ' This is an ordinary string comparison. When both boxes use the same zero-padded
            ' "0000/00/00" layout, character order follows numeric order, so "1234/56/78" >
            ' "1234/56/77" is True.
            If (txt26入荷日付From.Text > txt26入荷日付To.Text) Then
                With gobjCommDB
                    ' If message 16 cannot be fetched, mcntFPstrMsg keeps its previous text, and
                    ' that text is redisplayed on the next line.
                    If .FncGET_MSG(16, 16) Then
                        Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Me.CntFP.cntsubFP_Disp(5)
                    txt26入荷日付To.Focus()
                    mblnERR_On = True

                End With
            Else
                '正常な場合、エラーメッセージはクリア
                Me.CntFP.mcntFPstrMsg = ""
                ' A valid range writes an empty message, which removes an earlier range error from
                ' the panel.
                Me.CntFP.cntsubFP_Disp(5)
            End If
        End If

        ' The cancel flag covers one LostFocus only. Clearing it here means the next box that
        ' loses focus is validated again.
        mblnChk_Cancel = False

    End Sub


    ''' <summary>
    ''' 発注日付（Fromテキストボックス）のフォーカスが外れたときの動作
    ''' </summary>
    Private Sub txt27発注日付From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt27発注日付From.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl  '発注日付に対応

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt27発注日付From.NnsErrValue = True) Then
        Else
            If (txt27発注日付From.Text = "") Then
                ' The From side fills in a blank with the same start value as the To side. It
                ' checks no range, because the To handler compares the pair.
                txt27発注日付From.Text = Format(gintSTART_Date, "0000/00/00")
                txt27発注日付From.Focus()
                mblnERR_On = True

            End If
        End If

        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' 発注日付（Toテキストボックス）のフォーカスが外れたときの動作
    ''' </summary>
    Private Sub txt27発注日付To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt27発注日付To.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt27発注日付To.NnsErrValue = True) Then
        Else
            If (txt27発注日付To.Text = "") Then
                txt27発注日付To.Text = Format(gintSTART_Date, "0000/00/00")
                txt27発注日付To.Focus()
                mblnERR_On = True

            End If

            ' Same string-order check as the arrival-date pair, using the order-date boxes.
            If (txt27発注日付From.Text > txt27発注日付To.Text) Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Me.CntFP.cntsubFP_Disp(5)
                    txt27発注日付To.Focus()
                    mblnERR_On = True

                End With
            Else
                '正常な場合、エラーメッセージはクリア
                Me.CntFP.mcntFPstrMsg = ""
                Me.CntFP.cntsubFP_Disp(5)
            End If
        End If
        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' This handler only resets the two flags and records the active control. Its non-cancelled
    ''' branch is empty.
    ''' </summary>
    Private Sub txt28ダミー1From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt28ダミー1From.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl  'ダミー1に対応

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt28ダミー1From.NnsErrValue = True) Then
        Else

        End If
        mblnChk_Cancel = False

    End Sub

    Private Sub txt28ダミー1To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt28ダミー1To.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt28ダミー1To.NnsErrValue = True) Then
        Else
            ' Unlike the ダミー2 and ダミー3 pairs, which use Val, these two texts are compared as
            ' strings.
            If (txt28ダミー1From.Text > txt28ダミー1To.Text) Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Me.CntFP.cntsubFP_Disp(5)
                    txt28ダミー1To.Focus()
                    mblnERR_On = True

                End With
            Else
                '正常な場合、エラーメッセージはクリア
                Me.CntFP.mcntFPstrMsg = ""
                Me.CntFP.cntsubFP_Disp(5)
            End If
        End If
        mblnChk_Cancel = False

    End Sub


    ''' <summary>
    ''' ダミー2テキストボックス(From)のフォーカスが外れたときの動作
    ''' </summary>
    Private Sub txt29ダミー2From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt29ダミー2From.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl  'ダミー2に対応

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt29ダミー2From.NnsErrValue = True) Then
        Else
            If (txt29ダミー2From.Text = "") Then
                ' A blank box gets the configured initial From value for this item; the numeric
                ' field is converted to text on assignment.
                txt29ダミー2From.Text = gudt項目Data(C_ダミー2).mlngInitFrom
                txt29ダミー2From.Focus()
                mblnERR_On = True

            End If
        End If

        mblnChk_Cancel = False

    End Sub

    'ダミー2テキストボックス(To)のフォーカスが外れたときの動作
    Private Sub txt29ダミー2To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt29ダミー2To.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt29ダミー2To.NnsErrValue = True) Then
        Else
            If (txt29ダミー2To.Text = "") Then
                ' The To default comes from the same item's mlngInitTo, so an empty To box is
                ' normally filled with the upper end of the configured range.
                txt29ダミー2To.Text = gudt項目Data(C_ダミー2).mlngInitTo
                txt29ダミー2To.Focus()
                mblnERR_On = True

            End If

            ' Both sides are compared as numbers, like the other code boxes.
            If (Val(txt29ダミー2From.Text) > Val(txt29ダミー2To.Text)) Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Me.CntFP.cntsubFP_Disp(5)
                    txt29ダミー2To.Focus()
                    mblnERR_On = True

                End With
            Else
                '正常な場合、エラーメッセージはクリア
                Me.CntFP.mcntFPstrMsg = ""
                Me.CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' ダミー3テキストボックス(From)のフォーカスが外れたときの動作
    ''' </summary>
    Private Sub txt30ダミー3From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt30ダミー3From.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl  'ダミー3に対応

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt30ダミー3From.NnsErrValue = True) Then
        Else
            If (txt30ダミー3From.Text = "") Then
                txt30ダミー3From.Text = gudt項目Data(C_ダミー3).mlngInitFrom
                txt30ダミー3From.Focus()
                mblnERR_On = True

            End If
        End If

        mblnChk_Cancel = False

    End Sub

    'ダミー3テキストボックス(To)のフォーカスが外れたときの動作
    Private Sub txt30ダミー3To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt30ダミー3To.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        '処理中止またはエラーなら何もしない
        If (mblnChk_Cancel = True) Or (txt30ダミー3To.NnsErrValue = True) Then
        Else
            If (txt30ダミー3To.Text = "") Then
                txt30ダミー3To.Text = gudt項目Data(C_ダミー3).mlngInitTo
                txt30ダミー3To.Focus()
                mblnERR_On = True

            End If

            ' Val reads the leading number and returns 0 for empty text. From "9" and To "10" give
            ' 9 > 10 = False, so no error appears. Compared as strings, "9" > "10" would be True.
            If (Val(txt30ダミー3From.Text) > Val(txt30ダミー3To.Text)) Then
                With gobjCommDB
                    If .FncGET_MSG(16, 16) Then
                        Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    Me.CntFP.cntsubFP_Disp(5)
                    txt30ダミー3To.Focus()
                    mblnERR_On = True

                End With
            Else
                '正常な場合、エラーメッセージはクリア
                Me.CntFP.mcntFPstrMsg = ""
                Me.CntFP.cntsubFP_Disp(5)
            End If
        End If

        mblnChk_Cancel = False


    End Sub
#End Region

#Region "印刷・出力処理"

    '***********************************************
    'PDF書出し処理
    '***********************************************
    Private Function subPDFFile_Out() As Integer

        With gobjCommDB
            ' Full-width spaces are removed from the header title, so the dialog title and the
            ' default file name both use the compacted title.
            .mstrCSV_Write_Title = Replace(gHeaderTitle, "　", "") & "ＰＤＦ書出し"
            .mstrCSV_Write_Path = gstrIniPDF_PATH
            ' The default file name joins the compacted title, an underscore, the program id and
            ' ".PDF".
            .mstrCSV_Write_Name = Replace(gHeaderTitle, "　", "") & "_" & gstrPGMID & ".PDF"
            .mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
            .mstrCSV_Write_Filter_Chk = ".PDF"

            'ＣＳＶ書き出し時の、一時保存ファイル名を取得する
            .pfcCSV_Write_Main()

            Dim intFlg As Integer = .mintCSV_Write_Status

            ' Status 0 saved, 1 cancelled by the user, 9 an error, as subＣＳＶ書出処理 reads them;
            ' anything else shows message 20. The caller only goes on to print on 0.
            If intFlg = 0 Then
                '正常終了
                With gobjCommDB
                    If (.FncGET_MSG(29, 29)) Then Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                End With
                Me.CntFP.cntsubFP_Disp(5)

            ElseIf intFlg = 9 Then
                '印刷中にエラーが発生
                With gobjCommDB
                    If (.FncGET_MSG(21, 21)) Then Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    Me.CntFP.cntsubFP_Disp(5)
                End With

            ElseIf intFlg = 1 Then
                'ユーザーキャンセル
                With gobjCommDB
                    If (.FncGET_MSG(22, 22)) Then Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    Me.CntFP.cntsubFP_Disp(5)
                End With

            Else
                '印刷出来るデータがない
                With gobjCommDB
                    If (.FncGET_MSG(20, 20)) Then Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    Me.CntFP.cntsubFP_Disp(5)
                End With

            End If

            ' The raw status is returned after its message has been shown; message selection does
            ' not change it.
            Return intFlg
        End With

    End Function
#End Region

#Region "CntFPでファンクションが押された時の処理"
    'CntFP_cntFkey_Down Sub
    '機能ボタンが押された時実行
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        'Fkey_Down関数
        'e=イベントタイプ

        Dim frmRptPrint As New mFrmRptPrint

        ' Publishes this form's function panel through the global gcntFP, so code outside this
        ' form can reach the same panel.
        gcntFP = Me.CntFP

        ' The first mcntFPintPbar entry is zeroed and the panel is redrawn with mode 6 before any
        ' key is handled.
        gcntFP.mcntFPintPbar(1) = 0
        gcntFP.cntsubFP_Disp(6)

        '終了〔F01〕
        If e = F終了 Then

            ' The shared connection is closed only when gblnDBOpen says it was opened, and then
            ' the form closes.
            If gblnDBOpen = True Then gobjCommDB.mcnnMate.Close()
            Me.Close()

            '初期化〔F03〕が押された時
        ElseIf e = F中止 Then
            Call sub画面初期化()

            '画面印刷〔F05〕
        ElseIf e = F印刷 Then
            ' The three report branches differ only in the gintPrintType value set before the
            ' modal ShowDialog: 1 and 2 here, and 3 for PDF.
            gintPrintType = 1
            frmRptPrint.ShowDialog()
            frmRptPrint.Dispose()
            frmRptPrint = Nothing

            '全ページ印刷〔F06〕
        ElseIf e = F即印刷 Then
            gintPrintType = 2
            frmRptPrint.ShowDialog()
            frmRptPrint.Dispose()
            frmRptPrint = Nothing
            'PDF出力〔F07〕
        ElseIf e = FＰＤＦ Then

            ' The report form opens for PDF only after a successful file choice (status 0). On
            ' cancel or error, only the message from subPDFFile_Out is shown.
            If subPDFFile_Out() = 0 Then       'PDF書出し処理
                gintPrintType = 3
                frmRptPrint.ShowDialog()
                frmRptPrint.Dispose()
                frmRptPrint = Nothing
            End If

            'CSV出力〔F08〕
        ElseIf e = FＣＳＶ Then
            Call subＣＳＶ書出処理()
            '実行処理
        ElseIf e = F検索 Then
            Call sub検索処理()
        ElseIf e = F選択 Then
            ' The selected output data is set first, and mblnOutFlag is raised afterwards.
            Call subOutData_Set()
            mblnOutFlag = True
        ElseIf e = F設定 Then
            Dim frm設定 As New FrmSYOHN_Out_KC_設定
            ' The settings form opens modeless with Show, so this handler returns while that form
            ' stays open.
            frm設定.Show()
        End If

        ' e is passed ByVal, so this assignment changes only the local copy.
        e = 0
    End Sub

#End Region

#Region "抽出条件コンボボックス編集処理"
    Private Sub subCbo09クラス_FT_Set()
        With Me.cbo09クラス_F
            ' Both combos are bound to the same DataTable; the To combo has its own
            ' BindingContext, so each keeps its own current row.
            .DataSource = gdtbClass
            .DisplayMember = "NM"
        End With

        With Me.cbo09クラス_T
            .BindingContext = New BindingContext
            .DataSource = gdtbClass
            .DisplayMember = "NM"
        End With

    End Sub

#End Region

#Region "コンボボックスにフォーカスが当たったときの動作"

    Private Sub cbo09クラス_F_DropDown(sender As Object, e As EventArgs) Handles cbo09クラス_F.DropDown
        With Me.cbo09クラス_F
            intSaveClassLeft = .Left
            intSaveClassSize = .Width
            ' Widens the combo to the left so its left edge lines up with the text box while its
            ' right edge stays put. For example, combo Left 200 Width 100 with text box Left 120
            ' gives Left 120 and Width 180, and the right edge stays at 300.
            .SetBounds(Me.txt09クラスFrom.Left, .Top _
            , (intSaveClassLeft - Me.txt09クラスFrom.Left) + .Size.Width, .Height)
            ' Ten rows are allowed to show before the list scrolls.
            .MaxDropDownItems = 10
        End With

    End Sub

#End Region

#Region "コンボボックスが閉じられたときの動作"

    Private Sub cbo09クラス_F_DropDownClosed(sender As Object, e As EventArgs) Handles cbo09クラス_F.DropDownClosed
        With Me.cbo09クラス_F
            ' Restores the position and width saved when the list opened. These saved fields are
            ' shared with the To combo, so only one of the two lists may be open between save and
            ' restore.
            .SetBounds(intSaveClassLeft, .Top, intSaveClassSize, .Height)
            .Refresh()
        End With

        ' Moves focus to the control that follows the From text box in tab order (forward, tab
        ' stops only, nested, wrapping).
        Me.SelectNextControl(Me.txt09クラスFrom, True, True, True, True)

    End Sub

#End Region

#Region "コンボボックスで項目が選択された時の処理"

    Private Sub cbo09クラス_F_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbo09クラス_F.SelectionChangeCommitted
        Dim rowsSelect As DataRow
        ' SelectedIndex is used directly as a row index into gdtbClass. This works because the
        ' combo is bound to that same table, so list position and row position match.
        rowsSelect = gdtbClass.Rows(Me.cbo09クラス_F.SelectedIndex)

        With Me.cbo09クラス_F
            ' The saved bounds are also restored here, so the combo returns to its normal size
            ' whether the selection commit or the list close happens first.
            .SetBounds(intSaveClassLeft, .Top, intSaveClassSize, .Height)
            .Refresh()
        End With

        ' The CD column is formatted without leading zeros, so 42 shows as "42" and 0 as "0". The
        ' name label is then filled from the same row.
        Me.txt09クラスFrom.Text = Format(CType(rowsSelect("CD"), Long), "####0")
        Me.lbl09クラスNmFrom.Text = rowsSelect("NM").ToString()
        Me.SelectNextControl(Me.txt09クラスFrom, True, True, True, True)

    End Sub

#End Region

#Region "コンボボックスにフォーカスが当たったときの動作"

    Private Sub cbo09クラス_T_DropDown(sender As Object, e As EventArgs) Handles cbo09クラス_T.DropDown
        With Me.cbo09クラス_T
            intSaveClassLeft = .Left
            intSaveClassSize = .Width
            ' Same leftward widening as the From combo, aligned to the To text box. It overwrites
            ' the shared saved bounds.
            .SetBounds(Me.txt09クラスTo.Left, .Top _
            , (intSaveClassLeft - Me.txt09クラスTo.Left) + .Size.Width, .Height)
            .MaxDropDownItems = 10
        End With

    End Sub

#End Region

#Region "コンボボックスが閉じられたときの動作"

    Private Sub cbo09クラス_T_DropDownClosed(sender As Object, e As EventArgs) Handles cbo09クラス_T.DropDownClosed
        With Me.cbo09クラス_T
            .SetBounds(intSaveClassLeft, .Top, intSaveClassSize, .Height)
            .Refresh()
        End With

        ' After the list closes, focus moves past the To text box.
        Me.SelectNextControl(Me.txt09クラスTo, True, True, True, True)

    End Sub

#End Region

#Region "コンボボックスで項目が選択されたときの処理"

    Private Sub cbo09クラス_T_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbo09クラス_T.SelectionChangeCommitted
        Dim rowsSelect As DataRow
        ' Indexes gdtbClass by the To combo's own position. The To combo has a separate
        ' BindingContext, so this position does not depend on the From combo.
        rowsSelect = gdtbClass.Rows(Me.cbo09クラス_T.SelectedIndex)

        With Me.cbo09クラス_T
            .SetBounds(intSaveClassLeft, .Top, intSaveClassSize, .Height)
            .Refresh()
        End With

        ' Same formatting as the From side, but the code is converted through Integer instead of
        ' Long.
        Me.txt09クラスTo.Text = Format(CType(rowsSelect("CD"), Integer), "####0")
        Me.lbl09クラスNmTo.Text = rowsSelect("NM").ToString()
        Me.SelectNextControl(Me.txt09クラスTo, True, True, True, True)

    End Sub

#End Region

#Region "コンボボックスにマスターデータを設定"

    ''' <summary>
    ''' Binds seven master tables to their From/To combo pairs. A pair is bound only when its item's
    ''' mintFlag is 1, and the other pairs are left unbound.
    ''' </summary>
    Public Sub subコンボボックスデータ設定()

        '店舗コンボボックスにデータを設定
        If gudt項目Data(C_店舗).mintFlag = 1 Then
            ' From and To share one table; the To combo's own BindingContext gives it its own
            ' current position, as with the class combos.
            Me.cbo03店舗_F.DataSource = gdtbTenpo
            Me.cbo03店舗_F.DisplayMember = "NM"
            Me.cbo03店舗_T.BindingContext = New BindingContext
            Me.cbo03店舗_T.DataSource = gdtbTenpo
            Me.cbo03店舗_T.DisplayMember = "NM"
        End If

        '大分類コンボボックスにデータを設定
        If gudt項目Data(C_大分類).mintFlag = 1 Then
            Me.cbo04大分類_F.DataSource = gdtbDbnri
            Me.cbo04大分類_F.DisplayMember = "NM"
            ' The new BindingContext is assigned before DataSource, so the binding is created in
            ' the To combo's own context and not in the form's shared one.
            Me.cbo04大分類_T.BindingContext = New BindingContext
            Me.cbo04大分類_T.DataSource = gdtbDbnri
            Me.cbo04大分類_T.DisplayMember = "NM"
        End If

        '分類コンボボックスにデータを設定
        If gudt項目Data(C_分類).mintFlag = 1 Then
            Me.cbo05分類_F.DataSource = gdtbBunri
            Me.cbo05分類_F.DisplayMember = "NM"
            Me.cbo05分類_T.BindingContext = New BindingContext
            Me.cbo05分類_T.DataSource = gdtbBunri
            Me.cbo05分類_T.DisplayMember = "NM"
        End If

        '部門コンボボックスにデータを設定
        If gudt項目Data(C_部門).mintFlag = 1 Then
            Me.cbo06部門_F.DataSource = gdtbBumon
            Me.cbo06部門_F.DisplayMember = "NM"
            Me.cbo06部門_T.BindingContext = New BindingContext
            Me.cbo06部門_T.DataSource = gdtbBumon
            Me.cbo06部門_T.DisplayMember = "NM"
        End If

        '仕入コンボボックスにデータを設定
        If gudt項目Data(C_仕入).mintFlag = 1 Then
            Me.cbo07仕入_F.DataSource = gdtbSiire
            Me.cbo07仕入_F.DisplayMember = "NM"
            Me.cbo07仕入_T.BindingContext = New BindingContext
            Me.cbo07仕入_T.DataSource = gdtbSiire
            Me.cbo07仕入_T.DisplayMember = "NM"
        End If

        'メーカーコンボボックスにデータを設定
        If gudt項目Data(C_メーカー).mintFlag = 1 Then
            Me.cbo08メーカー_F.DataSource = gdtbMaker
            Me.cbo08メーカー_F.DisplayMember = "NM"
            Me.cbo08メーカー_T.BindingContext = New BindingContext
            Me.cbo08メーカー_T.DataSource = gdtbMaker
            Me.cbo08メーカー_T.DisplayMember = "NM"
        End If

        'クラスコンボボックスにデータを設定
        If gudt項目Data(C_クラス).mintFlag = 1 Then
            ' This repeats what subCbo09クラス_FT_Set does for the class pair, but only when the
            ' class item's flag is 1.
            Me.cbo09クラス_F.DataSource = gdtbClass
            Me.cbo09クラス_F.DisplayMember = "NM"
            Me.cbo09クラス_T.BindingContext = New BindingContext
            Me.cbo09クラス_T.DataSource = gdtbClass
            Me.cbo09クラス_T.DisplayMember = "NM"
        End If

    End Sub
#End Region


End Class
