' Sets up and runs a goods-data extraction screen: on first display it puts the From/To range text
' boxes into cntTextBox, configures the function-key panel CntFP, snapshots the key enable flags
' into Fkey, builds the first SQL and runs it. The first display and sub検索処理 build the query the
' same way: subNewSQL_Set, subEdit_Selection, then mstrSQL_Main, mstrSQL_Where and mstrSQL_Order
' joined into mstrSQL, which fcGet_Exec runs through gobjSyohn and binds to dgvBody. fcGet_Exec
' also changes Fkey(F選択), and subFkey_Function pushes Fkey back to the panel, so Fkey must be
' filled before that restore is called. Key and focus handlers show per-field memo text, route
' F1–F24 to the panel and move focus.
Option Strict Off
Option Explicit On

Imports clsCommDB
Imports clsSYOHN_KC

Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

    '========================================================================================
    'Lib名           :  FrmSYOHN_Out_KC.vb
    '
    'クラス名        :  mFrmSYOHN_Out_KC
    '
    '処理概要         : 商品データ抽出フォーム
    '====================================================================================

    '■public変数

    '■private変数

    '格子列Index
    '抽出タイプ判別

    Private WithEvents txt01日付To As NnsTextBox.NnsTextBox
    Private WithEvents txt02時間From As NnsTextBox.NnsTextBox
    Private WithEvents txt02時間To As NnsTextBox.NnsTextBox

    Private Sub FrmSYOHN_Out_KC_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        '-- Fｋｅｙ可否設定 --

        cntTextBox(1) = txt01日付From
        ' From boxes take slots 1 to 31 and their To boxes slots 32 to 62, so a field's To box
        ' sits 31 slots after its From box; the loop below starts at 1, so slot 0 gets no
        ' handlers.
        cntTextBox(2) = txt02時間From
        cntTextBox(3) = txt03店舗From
        cntTextBox(4) = txt04大分類From
        cntTextBox(5) = txt05分類From
        cntTextBox(6) = txt06部門From
        cntTextBox(7) = txt07仕入From
        cntTextBox(8) = txt08メーカーFrom
        cntTextBox(9) = txt09クラスFrom
        cntTextBox(10) = txt10商品From
        cntTextBox(11) = txt11担当From

        cntTextBox(12) = txt12顧客From
        cntTextBox(13) = txt13客層From
        cntTextBox(14) = txt14酒級From
        cntTextBox(15) = txt15レジ番号From
        cntTextBox(16) = txt16棚番号From
        cntTextBox(17) = txt17端末番号From
        cntTextBox(18) = txt18区分From
        cntTextBox(19) = txt19振替区分From
        cntTextBox(20) = txt20伝票番号From
        cntTextBox(21) = txt21特売From
        cntTextBox(22) = txt22委託From
        cntTextBox(23) = txt23移動先店舗From
        cntTextBox(24) = txt24年月From
        cntTextBox(25) = txt25伝票日付From
        cntTextBox(26) = txt26入荷日付From
        cntTextBox(27) = txt27発注日付From
        cntTextBox(28) = txt28ダミー1From
        cntTextBox(29) = txt29ダミー2From
        cntTextBox(30) = txt30ダミー3From
        cntTextBox(31) = txt31歩積みフラグFrom
        cntTextBox(32) = txt01日付To
        cntTextBox(33) = txt02時間To
        cntTextBox(34) = txt03店舗To
        cntTextBox(35) = txt04大分類To
        cntTextBox(36) = txt05分類To
        cntTextBox(37) = txt06部門To
        cntTextBox(38) = txt07仕入To
        cntTextBox(39) = txt08メーカーTo
        cntTextBox(40) = txt09クラスTo
        cntTextBox(41) = txt10商品To
        cntTextBox(42) = txt11担当To

        cntTextBox(43) = txt12顧客To
        cntTextBox(44) = txt13客層To
        cntTextBox(45) = txt14酒級To
        cntTextBox(46) = txt15レジ番号To
        cntTextBox(47) = txt16棚番号To
        cntTextBox(48) = txt17端末番号To
        cntTextBox(49) = txt18区分To
        cntTextBox(50) = txt19振替区分To
        cntTextBox(51) = txt20伝票番号To
        cntTextBox(52) = txt21特売To
        cntTextBox(53) = txt22委託To
        cntTextBox(54) = txt23移動先店舗To
        cntTextBox(55) = txt24年月To
        cntTextBox(56) = txt25伝票日付To
        cntTextBox(57) = txt26入荷日付To
        cntTextBox(58) = txt27発注日付To
        cntTextBox(59) = txt28ダミー1To
        cntTextBox(60) = txt29ダミー2To
        cntTextBox(61) = txt30ダミー3To
        cntTextBox(62) = txt31歩積みフラグTo

        ' Every slot from 1 to the array's upper bound must have been filled above, since each one
        ' gets Leave and GotFocus handlers.
        For intCnt As Integer = 1 To cntTextBox.Length - 1
            AddHandler cntTextBox(intCnt).Leave, AddressOf subTextBox_Leave
            AddHandler cntTextBox(intCnt).GotFocus, AddressOf subTextBox_GotFocus
        Next


        ' After the reset, each key gets an enable flag, a key label, a caption and back/fore
        ' colours; 中止, 選択, 担当者 and 設定 start disabled.
        CntFP.mcntFP_Init()
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(F終了) = True
        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = System.Drawing.Color.LightCoral
        CntFP.mcntFPcolFColor(F終了) = System.Drawing.Color.Black
        CntFP.mcntFPintF_FUNC(F中止) = False
        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = System.Drawing.Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = System.Drawing.Color.Red

        ' The F印刷 slot is shown on F5 with the caption 表示, using the shared global colours.
        CntFP.mcntFPintF_FUNC(F印刷) = True
        CntFP.mcntFPstrL_NAME(F印刷) = "F5"
        CntFP.mcntFPstrB_NAME(F印刷) = "表示"
        CntFP.mcntFPcolBColor(F印刷) = gcolB表示
        CntFP.mcntFPcolFColor(F印刷) = gcolF表示
        CntFP.mcntFPintF_FUNC(F即印刷) = True
        CntFP.mcntFPstrL_NAME(F即印刷) = "F6"
        CntFP.mcntFPstrB_NAME(F即印刷) = "即印字"
        CntFP.mcntFPcolBColor(F即印刷) = gcolB即印字
        CntFP.mcntFPcolFColor(F即印刷) = gcolF即印字
        CntFP.mcntFPintF_FUNC(FＰＤＦ) = True
        CntFP.mcntFPstrL_NAME(FＰＤＦ) = "F7"
        CntFP.mcntFPstrB_NAME(FＰＤＦ) = "ＰＤＦ"
        CntFP.mcntFPcolBColor(FＰＤＦ) = gcolBＰＤＦ
        CntFP.mcntFPcolFColor(FＰＤＦ) = gcolFＰＤＦ
        CntFP.mcntFPintF_FUNC(FＣＳＶ) = True
        CntFP.mcntFPstrL_NAME(FＣＳＶ) = "F8"
        CntFP.mcntFPstrB_NAME(FＣＳＶ) = "ＣＳＶ"
        CntFP.mcntFPcolBColor(FＣＳＶ) = gcolBＣＳＶ
        CntFP.mcntFPcolFColor(FＣＳＶ) = gcolFＣＳＶ
        CntFP.mcntFPintF_FUNC(F検索) = True
        CntFP.mcntFPstrL_NAME(F検索) = "F11"
        CntFP.mcntFPstrB_NAME(F検索) = "検索"
        CntFP.mcntFPcolBColor(F検索) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(F検索) = System.Drawing.Color.Black

        ' F選択 starts disabled; fcGet_Exec enables it in Fkey when mintInMode is 0 and the query
        ' returns rows.
        CntFP.mcntFPintF_FUNC(F選択) = False
        CntFP.mcntFPstrL_NAME(F選択) = "F12"
        CntFP.mcntFPstrB_NAME(F選択) = "選択"
        CntFP.mcntFPcolBColor(F選択) = System.Drawing.Color.WhiteSmoke
        CntFP.mcntFPcolFColor(F選択) = System.Drawing.Color.DarkGreen
        CntFP.mcntFPintF_FUNC(F担当) = False
        CntFP.mcntFPstrL_NAME(F担当) = "F13"
        CntFP.mcntFPstrB_NAME(F担当) = "担当者"
        CntFP.mcntFPcolBColor(F担当) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(F担当) = System.Drawing.Color.Black
        CntFP.mcntFPintF_FUNC(F設定) = False
        CntFP.mcntFPstrL_NAME(F設定) = "F17"
        CntFP.mcntFPstrB_NAME(F設定) = "設定"
        CntFP.mcntFPcolBColor(F設定) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(F設定) = System.Drawing.Color.Black

        ' This copies the panel's enable flags for keys 1 to 24 into Fkey, so
        ' subFkey_Function can later put the panel back to this state.
        For intCnt As Integer = 1 To 24
            Fkey(intCnt) = CntFP.mcntFPintF_FUNC(intCnt)
        Next
        ' The panel is redrawn here with 1, as it is after every restore; fcGet_Exec uses 5 when
        ' it only updates the status message.
        CntFP.cntsubFP_Disp(1)

        ' EOS setup runs only when gintEOSCD is 1.
        If gintEOSCD = 1 Then
            SubEOSCD_初期処理()
        End If

        '編集項目初期化
        sub画面初期化()

        'データ
        mblnChk_Cancel = False

        subTANTO_Get(False)

        ' The incoming validity flags are copied into the globals before the SQL is built; sub検索処理
        ' repeats this on every search.
        gbln有効 = mblnIn有効
        gbln有効_Syohn_H = mblnIn有効_Syohn_H

        '初期SQL文作成
        subNewSQL_Set(mintInMaster)

        subEdit_Selection()

        ' Only a space is put after the main part, so any separator between the where and order
        ' parts has to come from those strings themselves.
        mstrSQL = mstrSQL_Main & " " & mstrSQL_Where & mstrSQL_Order

        ' And evaluates both sides, so CInt on the store box runs even when a lock is set.
        ' Example: lock 0 and store From "0" shows the message, enables the store box and combo
        ' and runs no query; any nonzero lock disables them and queries.
        If mintSyohnTenpoLock = 0 And CInt(txt03店舗From.Text) = 0 Then
            MsgBox("店舗を指定してください。")
            txt03店舗From.Enabled = True
            cbo03店舗_F.Enabled = True
            txt03店舗From.Focus()
        Else
            txt03店舗From.Enabled = False
            cbo03店舗_F.Enabled = False

            'データ取得
            If fcGet_Exec() = True Then

                subChangeState(enmSTATE_STATUS.DATA_DISP)

                dgvBody.Select()

                ' Row 0 exists here because fcGet_Exec returns True only when the table has rows.
                dgvBody.Rows(0).Cells(0).Selected = True
            End If
        End If
    End Sub
    '----------------------------------------------
    'Fkey制御
    '----------------------------------------------

    Private Sub subFkey_Function()
        ' Restores flags 1 to 24 from the snapshot, including any F選択 change made by fcGet_Exec.
        For intCnt As Integer = 1 To 24
            CntFP.mcntFPintF_FUNC(intCnt) = Fkey(intCnt)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub

    Private Sub subTextBox_GotFocus(sender As Object, e As EventArgs)
        Dim intTag As Integer
        ' Selecting all lets typing replace the value; the Tag, converted to Integer under Option
        ' Strict Off, indexes gudt項目Data for the memo text.
        CType(sender, TextBox).SelectAll()
        intTag = CType(sender, TextBox).Tag
        subメモ設定(intTag)
    End Sub

    Private Sub subTextBox_Leave(sender As Object, e As EventArgs)

        lblMemo1.Text = ""

        ' Records whatever ActiveControl is at the moment Leave fires.
        mconCONTROL = Me.ActiveControl

    End Sub
    'メモ設定
    Private Sub subメモ設定(intTag As Integer)
        lblMemo1.Text = gudt項目Data(intTag).mstrMemo1
    End Sub


    '-- ファンクション     -----------------------------------------------
    '-- キー押下時処理     -----------------------------------------------
    Private Sub FrmSYOHN_Out_KC_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim intCntrlCD As Integer

        ' A lone Shift press does nothing here; releasing it redraws the panel in KeyUp.
        If (e.KeyCode = Keys.ShiftKey) Then Exit Sub

        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24 Then
            ' Keys F1 to F24 are consecutive codes, so F1 maps to 1 and F5 to 5.
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
        ElseIf e.KeyCode = Keys.Home Then
            ' The active control's Tag is its item index; only items whose mintHome is above 0 get
            ' Home handling.
            intCntrlCD = Me.ActiveControl.Tag

            If gudt項目Data(intCntrlCD).mintHome > 0 Then
                subHome_Key_Down(intCntrlCD)
            End If
        ElseIf e.KeyCode = Keys.Up Then

            ' Moving up out of mTxtBox sets the cancel flag before focus moves back.
            If Me.ActiveControl.Name = "mTxtBox" Then
                mblnChk_Cancel = True
            End If

            ' Backward, tab stops only, into nested containers and wrapping at the ends; Down
            ' below is the same going forward.
            Me.SelectNextControl(Me.ActiveControl, False, True, True, True)

        ElseIf e.KeyCode = Keys.Down Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.PageUp Then

            ' PageUp jumps to mTxtBox, or to the next control after it when it is disabled;
            ' PageDown goes to the control before it.
            If mTxtBox.Enabled = True Then
                mTxtBox.Focus()
            Else
                Me.SelectNextControl(mTxtBox, True, True, True, True)
            End If

        ElseIf e.KeyCode = Keys.PageDown Then
            Me.SelectNextControl(mTxtBox, False, True, True, True)
        End If
    End Sub

    Private Sub FrmSYOHN_Out_KC_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.ShiftKey Then
            CntFP.cntsubFP_Disp(1)
        End If

        ' Every key release is marked handled, not just Shift.
        e.Handled = True
    End Sub

    Private Sub sub検索処理()

        gbln有効 = mblnIn有効
        gbln有効_Syohn_H = mblnIn有効_Syohn_H

        '初期化
        mstrSQL = ""
        ' The where clause is cleared so conditions from the last search are not carried into the
        ' new one; unlike the first display, no store check is made here.
        mstrSQL_Where = ""

        '初期SQL文作成
        subNewSQL_Set(mintInMaster)

        subEdit_Selection()

        mstrSQL = mstrSQL_Main & " " & mstrSQL_Where & mstrSQL_Order

        'データ取得
        If fcGet_Exec() = True Then

            subChangeState(enmSTATE_STATUS.DATA_DISP)

            dgvBody.Select()

            dgvBody.Rows(0).Cells(0).Selected = True
        End If
    End Sub
    Private Function fcGet_Exec() As Boolean
        Dim blnRet As Boolean = False
        Dim decRowCnt As Decimal

        decRowCnt = 0

        ' The form is repainted and the status message shown before the query, which runs without
        ' yielding.
        Me.Refresh()

        CntFP.mcntFPstrMsg = "抽出中です。"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        If gobjSyohn.fncSQL_DataTable_EXEC(mstrSQL) = True Then
            gDBTable = gobjSyohn.mDBTable

            dgvBody.Visible = False

            ' Selection is enabled only in mode 0; an empty result turns it off again below.
            If mintInMode = 0 Then
                Fkey(F選択) = True
            End If

            decRowCnt = gDBTable.Rows.Count

            If gDBTable.Rows.Count = 0 Then
                Fkey(F選択) = False

                ' If the message can't be read, an empty result is silent.
                If gobjCommDB.FncGET_MSG(15, 15) = True Then
                    MsgBox(gobjCommDB.mstrMsg_1)
                End If

                ' Focus returns to the store box when no store was passed in, otherwise to the
                ' department box.
                If mintInTenpo = 0 Then
                    txt03店舗From.Focus()
                Else
                    txt06部門From.Focus()
                End If

                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
                CntFP.Refresh()
                Return False
            End If

            Dim strMsg As String
            Dim strMsg_1 As String
            Dim strMsg_2 As String

            Dim strMsg_4 As String
            Dim strMsg_5 As String
            Dim strMsg_7 As String

            ' The warning text is built from messages 18, 19, 45, 46 and 47, with the count padded
            ' to seven digits, so 1234 rows shows as 0001234. If any lookup fails the warning is
            ' skipped and the rows are shown.
            If (gDBTable.Rows.Count >= 1000) Then
                If (gobjCommDB.FncGET_MSG(18, 19) = True) Then
                    strMsg_1 = gobjCommDB.mstrMsg_1
                    strMsg_2 = gobjCommDB.mstrMsg_2

                    If (gobjCommDB.FncGET_MSG(45, 46) = True) Then
                        strMsg_4 = gobjCommDB.mstrMsg_1
                        strMsg_5 = gobjCommDB.mstrMsg_2

                        If (gobjCommDB.FncGET_MSG(47, 0) = True) Then
                            strMsg_7 = gobjCommDB.mstrMsg_1
                            strMsg = strMsg_1 & vbCrLf & strMsg_4 & Format(gDBTable.Rows.Count, "0000000") & strMsg_5 & vbCrLf & strMsg_2 & vbCrLf & strMsg_7

                            If MsgBoxResult.Yes <> MsgBox(strMsg, MsgBoxStyle.YesNo, "警告") Then

                                ' Answering No resets the screen and reports failure, so nothing
                                ' is bound.
                                sub画面初期化()
                                Return False
                            End If

                        End If

                    End If
                End If
            End If

            ' The grid columns are set up only while mblnDataGridSet is False.
            If mblnDataGridSet = False Then
                subデータグリッド編集()
            End If

            If decRowCnt <= 10 Then
                dgvBody.Width = 756 + 36
            Else
                dgvBody.Width = 756 + 36
            End If

            ' The column is made writable before each row's EOSCD is looked up from the store From
            ' value and the row's CD.
            If (gDBTable.Columns.Contains("EOSCD") = True) Then
                gDBTable.Columns("EOSCD").ReadOnly = False
                For Each OneRow As DataRow In gDBTable.Rows
                    OneRow.Item("EOSCD") = FncEOSCD_Get(CInt(txt03店舗From.Text), CLng(OneRow.Item("CD")))
                Next
            End If

            ' The table is bound only after EOSCD is filled, and the grid, hidden since the query
            ' returned, is shown again.
            dgvBody.DataSource = gDBTable
            dgvBody.Visible = True

            dgvBody.Focus()

            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
            CntFP.Refresh()

            Return True
        Else

            ' A failed query clears the status message and returns False without touching Fkey or
            ' the grid.
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
            CntFP.Refresh()

            Return False
        End If
    End Function


End Class
