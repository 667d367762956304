' Implements part of the product master output form: it sets which function keys are active, runs
' master lookups through the shared gFrmMs_Get dialog and turns the result into a code and name,
' handles staff and lookup-result returns, and exports the rows of gDBTable to a CSV file. For the
' export, subＣＳＶ書出処理 sets up gobjCommDB and, when the status is zero, writes a program line and a
' header line built by fncCSV_Write_Title, then one line per row from fncCSV_Write_Item. Header
' columns are picked by fnc有効Flag判定, which maps each 1-based header position to a gbln有効 or
' gbln有効_Syohn_H flag. Row columns are picked by fnc有効Flag判定2 using 0-based column indexes. State
' shared across the methods includes gbln有効, mblnChk_Cancel (set by subHome_Key_Down and cleared
' by subTANTO_Get), and mstrCd, mstrNm and mintHomeFlag, which hold the last lookup result.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization


Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region "変数領域"
    '共通領域の移送
    Private mblnIn有効_Syohn_H(20) As Boolean

    ''' <summary>
    ''' Sets the key flags, then hands them to subFkey_Function, which must run last so the new
    ''' flags take effect. Mode 0 turns the cancel key off and any other mode turns it on; the
    ''' print, instant print, PDF and CSV keys depend only on gbln有効(0).
    ''' </summary>
    Private Sub subChangeState(ByVal mode As Integer)

        If mode = 0 Then
            'Fキー設定
            Fkey(F中止) = False
        Else
            'Fキー設定
            Fkey(F中止) = True
        End If

        '有効Falg判定
        If gbln有効(0) = False Then
            ' With gbln有効(0) False all four output keys are enabled, and with it True all four are
            ' disabled, whatever the mode.
            Fkey(F印刷) = True
            Fkey(F即印刷) = True
            Fkey(FＰＤＦ) = True
            Fkey(FＣＳＶ) = True
        Else
            Fkey(F印刷) = False
            Fkey(F即印刷) = False
            Fkey(FＰＤＦ) = False
            Fkey(FＣＳＶ) = False
        End If

        Call subFkey_Function()

    End Sub

    ''' <summary>
    ''' A path fragment with a leading backslash, not a full path.
    ''' </summary>
    Private mstr画面定義_File As String = "\INI\SYOHN_Out_KC.xml"
    ''' <summary>
    ''' Looked up by name once for each form instance; GetEncoding raises an exception if the
    ''' runtime offers no Shift_JIS code page.
    ''' </summary>
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    Private mXml画面定義 As New XmlData
    ''' <summary>
    ''' Built once with the form and typed to XmlData, so it serializes and deserializes only that
    ''' type.
    ''' </summary>
    Private serializer As New XmlSerializer(GetType(XmlData))
    ''' <summary>
    ''' Holds indexes 0 to 24. subChangeState writes indexes 3 and 5 to 8.
    ''' </summary>
    Private Fkey(24) As Boolean
    Private mconCONTROL As New System.Windows.Forms.Control

    Private mdecRec_Cnt As Decimal = 0          'レコードカウンター
    Private mdecRec_Cnt_M As Decimal = 0          'レコードカウンター
    Private mdecRec_Cnt_T As Decimal = 0          'レコードカウンター
    ''' <summary>
    ''' Cleared to 0 at the start of each lookup in subHome_Key_Down and set to 1 only when the
    ''' dialog returns a result.
    ''' </summary>
    Private mintHomeFlag As Integer = 0
#End Region

#Region "Fkey押下処理"
    ''' <summary>
    ''' Opens the master lookup dialog for the field whose tag is intTag, then stores the chosen
    ''' code in mstrCd and the name in mstrNm. The dialog's mintHome value for that field selects
    ''' which master is searched and which input conditions are preset.
    ''' </summary>
    Private Sub subHome_Key_Down(ByVal intTag As Integer)

        Dim intWork As Integer

        intWork = gudt項目Data(intTag).mintHome

        ' The previous result is cleared first, so a cancelled lookup leaves mstrCd and mstrNm
        ' empty and mintHomeFlag at 0 rather than holding stale values.
        mstrCd = ""
        mstrNm = ""
        mintHomeFlag = 0

        With gFrmMs_Get
            Select Case intWork
                Case 4   '店舗マスター
                    ' The bounds are filled only when the store item's mintFlag is 1; otherwise
                    ' gFrmMs_Get keeps whatever bounds it had from its previous use.
                    If gudt項目Data(C_店舗).mintFlag = 1 Then
                        If gudt項目Data(C_店舗).mintToTxtFlag = 1 Then '「From」項目
                            ' The store From/To range is passed only when the register From and To
                            ' texts are equal, for example both "3"; if they differ, the bounds
                            ' are left unchanged. CLng raises an exception on empty or non-numeric
                            ' store text.
                            If txt15レジ番号From.Text = txt15レジ番号To.Text Then
                                .mlngInCond1_From = CLng(txt03店舗From.Text)        '入力条件1(From)項目にセット
                                .mlngInCond1_To = CLng(txt03店舗To.Text)        '入力条件1(To)項目にセット
                            End If

                        Else
                            ' When the store field is not the From side, the From store is passed
                            ' as both bounds, so the search covers that single store, for example
                            ' 12 to 12.
                            .mlngInCond1_From = CLng(txt03店舗From.Text)          '入力条件1(From)項目にセット
                            .mlngInCond1_To = CLng(txt03店舗From.Text)        '入力条件1(To)項目にセット
                        End If
                    End If


                ' This case checks the store item's flags but compares the product From/To texts,
                ' and it passes the store range as condition 1, just as case 4 does.
                Case C_商品   '商品マスター
                    If gudt項目Data(C_店舗).mintFlag = 1 Then
                        If gudt項目Data(C_店舗).mintToTxtFlag = 1 Then '「From」項目

                            If txt10商品From.Text = txt10商品To.Text Then
                                .mlngInCond1_From = CLng(txt03店舗From.Text)        '入力条件1(From)項目にセット
                                .mlngInCond1_To = CLng(txt03店舗To.Text)        '入力条件1(To)項目にセット
                            End If

                        Else
                            .mlngInCond1_From = CLng(txt03店舗From.Text)        '入力条件1(From)項目にセット
                            .mlngInCond1_To = CLng(txt03店舗From.Text)        '入力条件1(To)項目にセット
                        End If
                    End If


                ' The classification search shows condition 1 with a fixed range of 0 to 9999,
                ' whatever the screen holds.
                Case 5   '分類マスター
                    .mblnInCond1_Flag = True                  '入力条件1を表示するときTrue、それ以外False
                    .mstrInCond1_Name = "分類:"               '入力条件１項目名
                    .mlngInCond1_From = 0                     '入力条件1(From)項目にセット
                    .mlngInCond1_To = 9999                    '入力条件1(To)項目にセット
                Case Else

                    '入力条件１項目に項目が無いとき
                    .mblnInCond1_Flag = False                 '入力条件1を表示するときTrue、それ以外False
                    .mstrInCond1_Name = ""                    '入力条件１項目名
                    .mlngInCond1_From = 0                     '入力条件1(From)項目にセット
                    .mlngInCond1_To = 0                       '入力条件1(To)項目にセット

            End Select

            ' Condition 2 is cleared for every master, so only condition 1 can be shown from this
            ' form.
            .mblnInCond2_Flag = False                 '入力条件2を表示するときTrue、それ以外False
            .mstrInCond2_Name = ""                    '入力条件２項目名
            .mlngInCond2_From = 0                     '入力条件2(From)項目にセット
            .mlngInCond2_To = 0                       '入力条件2(To)項目にセット
            .mintInMaster = intWork               'マスター区分
            .mintInKaisya = gintIni会社           '会社名
            ' subTANTO_Get reads this flag and resets it, which stops an Enter key press that
            ' closes the dialog from also starting a search.
            mblnChk_Cancel = True       'キャンセル処理フラグにしてエンターキーで検索しない
            ' The dialog is 500 high when condition 1 is shown; otherwise it keeps its current
            ' height.
            If .mblnInCond1_Flag = True Then
                .Height = 500     '検索の高さ
                If .mblnInCond2_Flag = True Then
                    .Height = 525     '検索の高さ
                End If
            End If

            ' The dialog is modal, so the code below runs only after it closes, and it reads the
            ' result fields the dialog left set.
            .ShowDialog()
            '閉じた後は検索元の項目へフォーカスを戻す（次項目へ移るときの LostFocus で選択値をセットするため）
            Me.ActiveControl.Focus()
            '検索後の各処理
            If .mblnOutFlag Then
                mintHomeFlag = 1

                ' The code format depends on the master that was searched. Each pattern ends in 0,
                ' so a code of 0 prints as "0" rather than an empty string. Extra # signs neither
                ' pad nor limit the digits: 123 with "###0" gives "123", and 12345 with "###0"
                ' gives "12345".
                Select Case .mintInMaster
                    Case 3
                        mstrCd = Format(.mlngOutCD, "####0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 4
                        mstrCd = Format(.mlngOutCD, "###0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 5
                        mstrCd = Format(.mlngOutCD, "###0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 6
                        mstrCd = Format(.mlngOutCD, "###0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 7
                        mstrCd = Format(.mlngOutCD, "###0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 8
                        mstrCd = Format(.mlngOutCD, "#####0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 9
                        mstrCd = Format(.mlngOutCD, "########0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 10
                        mstrCd = Format(.mlngOutCD, "############0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 14
                        mstrCd = Format(.mlngOutCD, "####0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 22
                        mstrCd = Format(.mlngOutCD, "############0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 23
                        mstrCd = Format(.mlngOutCD, "###0")
                        mstrNm = gFrmMs_Get.mstrOutNM
                        '次の項目へ移動　フォーカスセット
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    ' For these masters, and for any master not listed, a result still sets
                    ' mintHomeFlag to 1, but no code or name is stored and focus does not move.
                    Case 11, 12, 13, 15, 16, 17, 18, 19, 20, 21

                End Select

            ElseIf intTag = 0 Then

                ' When no result comes back and the tag is 0, the function keys are reapplied from
                ' the current Fkey flags.
                Call subFkey_Function()

            End If
        End With

    End Sub
#End Region

#Region "担当者検索  戻り処理"
    '担当者 見つかった

    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)

        Dim blnFound As Boolean
        Dim lngOutCD As Long

        ' The error flag is raised first, and only subTANTO_OK clears it, so every other path ends
        ' with the error flag set.
        mblnERR_On = True

        ' Processing is skipped when subHome_Key_Down has just marked the return from a lookup
        ' dialog as a cancel.
        If mblnChk_Cancel = False Then

            If blnFound = True Then
                ' With blnCheck True the check runs without calling subTANTO_OK, so the staff code
                ' is not stored and the error flag stays raised.
                If blnCheck = False Then
                    '処理を続行
                    Call subTANTO_OK(lngOutCD)

                End If
            Else
                '処理を続行できない
                mblnERR_On = True
            End If
        End If


        ' The cancel flag is cleared on every path, so it suppresses only one call after a lookup.
        mblnChk_Cancel = False
    End Sub

    '担当者が見つかったときエラーでない
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)

        ' Stores the staff code in the shared global before the screen refresh, so sub画面項目セット処理
        ' shows the new value.
        glngIni担当者 = lngTANTO
        mblnERR_On = False

        '担当者番号を表示する
        Call sub画面項目セット処理()

    End Sub

    ''' <summary>
    ''' Only product lookups produce a result, and a current grid row is required. CLng raises an
    ''' exception when the code cell is empty or outside the Long range, and the name cell must
    ''' not be Nothing. The form closes only in mode 0; other modes leave it open with the result
    ''' set.
    ''' </summary>
    Private Sub subOutData_Set()
        With Me
            ' Any other master value leaves the output fields unchanged and the form open.
            Select Case mintInMaster
                Case C_商品
                    .mblnOutFlag = True                             'OutPutデータを設定するとTrue
                    .mlngOutCD = CLng(Me.dgvBody.CurrentRow.Cells(0).Value)               'ＣＤ
                    ' The name is read from the NM column of the bound DataRowView, not from a
                    ' grid cell. CType raises an exception if the row is not bound to a
                    ' DataRowView.
                    .mstrOutNM = CType(Me.dgvBody.CurrentRow.DataBoundItem, DataRowView)("NM").ToString '名前
                    If .mintInMode = 0 Then
                        .Close()

                    End If

            End Select
        End With

    End Sub
#End Region

#Region "Fkey処理"
    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub
#End Region

    ''' <summary>
    ''' Sets up the shared CSV writer, asks gobjCommDB to run its main step, and writes the file
    ''' only when that step reports status 0. Statuses 1 and 2 and any other value each show their
    ''' own message box, and nothing is written.
    ''' </summary>
    Private Sub subＣＳＶ書出処理()

        '”商品マスター(SYOHN)”

        gobjCommDB.mstrCSV_Write_Title = "商品マスターＣＳＶ書出し"
        ' A setting of 1 starts from the last folder used, and any other value starts from the
        ' configured default folder.
        If gintIniCSV_WRITE_Last = 1 Then
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If
        gobjCommDB.mstrCSV_Write_Name = "商品MF(SYOHN).csv"
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"
        Call gobjCommDB.pfcCSV_Write_Main()

        Select Case gobjCommDB.mintCSV_Write_Status
            Case 0
                CntFP.mcntFPstrMsg = "ＣＳＶ書出し中です。"
                Call CntFP.cntsubFP_Disp(5)

                'CSVファイルの書込み
                If fncCSV_Write_Head() = True Then

                    If fncCSV_Write_Item() = True Then
                        ' The staff code is padded to 12 digits in the log, for example 42 becomes
                        ' "000000000042".
                        gobjCommDB.psbログ出力(gstrPGMID & "," & "商品マスターcsv出力 " & ",担当者 : " & Format(glngIni担当者, "000000000000"))
                        CntFP.mcntFPstrMsg = "ＣＳＶ書出し終了しました。"
                        Call CntFP.cntsubFP_Disp(5)
                        ' The path is remembered only after every row is written, so a failed
                        ' export keeps the previous last folder.
                        gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path
                    End If
                End If
            Case 1
                MsgBox("ＣＳＶ書込み　キャンセル　されました。 ", MsgBoxStyle.OkOnly, "キャンセル")
            Case 2
                MsgBox("ＣＳＶ書込み　ＣＳＶではありません。 ", MsgBoxStyle.OkOnly, "キャンセル")
            Case Else
                MsgBox("ＣＳＶ書込み　エラーが検出されました。 ", MsgBoxStyle.OkOnly, "キャンセル")
        End Select

    End Sub

    Private Function fncCSV_Write_Head() As Boolean

        ' Writes the program title line and then the header line. It returns True only when both
        ' writes succeed.
        ' The title line is written with the second argument False, and every later line passes
        ' True. Keep this call first.
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, "商品マスター(SYOHN)") = True Then

            ' A failed header write has already shown its own message box, so this branch only
            ' returns False and shows nothing more.
            If fncCSV_Write_Title() = True Then
                fncCSV_Write_Head = True
            Else
                fncCSV_Write_Head = False
            End If
        Else
            MsgBox("ＣＳＶ書込みでエラーが発生しました")
            fncCSV_Write_Head = False
        End If

    End Function

    '***************************************************
    'CSVタイトル         
    '***************************************************
    Private Function fncCSV_Write_Title() As Boolean
        Dim strWork As String = Nothing
        Dim j As Integer

        ' Header positions are 1-based. Index 0 of the header array is never written, and header
        ' 110 is written only through the tax-free rule below.
        For j = 1 To gstr帳票ヘッダ項目Data.Length
            ' When multiple tax rates are off, positions 111 to 119 are dropped before any other
            ' rule runs, so their flags are never checked.
            If gblnMultiTax = False Then
                Select Case j
                    Case 111, 112, 113, 114, 115, 116, 117, 118, 119
                        '--消費税複数税率対応をしていない場合 @1自動発注伝票No.以降の項目の追加対応--
                        Continue For
                End Select
            End If

            ' The EOSCD column goes just before position 3 whenever gintEOSCD is 1, even if
            ' position 3 itself is disabled. Its text keeps the space before the comma.
            If j = 3 AndAlso gintEOSCD = 1 Then
                strWork += "EOSCD ,"
            End If


            '有効Flag判定
            If fnc有効Flag判定(j) = True Then
                ' Each enabled name is followed by a comma, so the finished line ends with a
                ' trailing comma, for example "A,B,".
                strWork = strWork & gstr帳票ヘッダ項目Data(j) & ","
            End If

            ' Header 110 is placed straight after the slot for position 103, even when position
            ' 103 is disabled, giving an order of ...,103,110,104,... when both are on.
            ' fnc有効Flag判定 has no case for 110, so this is the only path that writes it.
            If j = 103 AndAlso gintTaxFree = 1 AndAlso gbln有効(108) = True Then
                strWork = strWork & gstr帳票ヘッダ項目Data(110) & ","
            End If
        Next

        ' If no column is enabled and EOSCD is off, strWork is still Nothing when it is passed
        ' here.
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strWork) = True Then
            fncCSV_Write_Title = True
        Else
            MsgBox("ＣＳＶ書込みでエラーが発生しました")
            fncCSV_Write_Title = False
        End If

    End Function

    '***************************************************
    'CSV項目出力
    '***************************************************
    Private Function fncCSV_Write_Item() As Boolean

        Dim i As Integer
        Dim intColMax As Integer
        Dim intRowPos As Integer

        ' All columns of gDBTable are scanned for each row, and fnc有効Flag判定2 decides which of them
        ' are written, using 0-based indexes. The columns it picks must follow the same order as
        ' the header columns picked by fnc有効Flag判定, or the data will not line up under the header.
        intColMax = gDBTable.Columns.Count

        'プログレス・バー設定
        'カウンターの初期化

        'プログレス・バーの最大値を設定
        CntFP.mcntFPintPbar(0) = gDBTable.Rows.Count


        'プログレス・バーの初期値を設定
        CntFP.mcntFPintPbar(1) = intRowPos
        ' An empty table leaves this True and writes no data lines, so the export still reports
        ' success.
        fncCSV_Write_Item = True
        For Each dtrow As DataRow In gDBTable.Rows
            'プログレス・バー表示
            'カウンターのインクリメント
            intRowPos = intRowPos + 1

            ' After each row the position counter is updated on gcntFP and redrawn with display
            ' mode 6.
            gcntFP.mcntFPintPbar(1) = intRowPos
            gcntFP.cntsubFP_Disp(6)

            'フォーマット
            Dim strRow As String = ""
            'レコードデータをカンマ編集
            For i = 0 To intColMax - 1
                '有効Flag判定
                If fnc有効Flag判定2(i) = True Then
                    ' dtrow(i).ToString turns a DBNull into an empty field. Values are written as
                    ' they are, with a comma added after each one.
                    strRow = strRow & dtrow(i).ToString & ","
                End If
            Next i

            ' ファイルに書き込む
            If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strRow) = True Then

            Else
                MsgBox("ＣＳＶ書込みでエラーが発生しました")
                ' The first failed write stops the loop and returns False, and any rows already
                ' written stay in the file.
                fncCSV_Write_Item = False
                Exit For
            End If
        Next

    End Function

    '***************************************************
    '有効Flag判定
    'ヘッダーの項目を判定する 
    '***************************************************
    Private Function fnc有効Flag判定(ByVal intCol As Integer) As Boolean

        '保存項目判定
        Select Case intCol

            ' Maps a 1-based header position to the flag that turns that column on. The position
            ' number and the flag index often differ: position 6 checks gbln有効(10), position 7
            ' checks gbln有効(8), and position 23 checks gbln有効(11). When the flag is off, the
            ' Select ends without setting a value, so the function returns its default False.
            Case 1  '1:"店　　舗　　コ　ー　ド"
                'EXCEL出力有効FLAG
                If gbln有効(3) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 2  '2:"店　　舗　　名　"
                'EXCEL出力有効FLAG
                If gbln有効(4) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 3  '3:"店舗処理フラグ"
                'EXCEL出力有効FLAG
                If gbln有効(5) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 4  '4:"商品処理フラグ"
                'EXCEL出力有効FLAG
                If gbln有効(6) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 5  '5:"商品コード(PLU)"
                'EXCEL出力有効FLAG
                If gbln有効(7) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 6  '6:"商品名　　　　"
                'EXCEL出力有効FLAG
                If gbln有効(10) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 7  '7:"商品略名　　　"
                'EXCEL出力有効FLAG
                If gbln有効(8) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 8  '8:"ス　ー　パ　ー"
                'EXCEL出力有効FLAG
                If gbln有効(9) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 9  '9:"作　業　区　分"
                'EXCEL出力有効FLAG
                If gbln有効(30) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 9 and 10 use flags 30 and 31, and positions 11 to 14 use flags 15 to 18.
            Case 10  '10:"歩　積　フ　ラ　グ"
                'EXCEL出力有効FLAG
                If gbln有効(31) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 11  '11:"レ　　　　　ジ"
                'EXCEL出力有効FLAG
                If gbln有効(15) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 12  '12:"地　　　　　区"
                'EXCEL出力有効FLAG
                If gbln有効(16) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 13  '13:"課　　　　　別"
                'EXCEL出力有効FLAG
                If gbln有効(17) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 14  '14:"集　　　　　計"
                'EXCEL出力有効FLAG
                If gbln有効(18) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 15 and 16 use flags 22 and 23, positions 17 to 21 use flags 25 to 29, and
            ' position 22 uses flag 24.
            Case 15  '15:"担　　　　　当"
                'EXCEL出力有効FLAG
                If gbln有効(22) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 16  '16:"年　　　　　月"
                'EXCEL出力有効FLAG
                If gbln有効(23) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 17  '17:"伝　　票　　日　付"
                'EXCEL出力有効FLAG
                If gbln有効(25) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 18  '18:"仮　　　　　店"
                'EXCEL出力有効FLAG
                If gbln有効(26) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 19  '19:"予　備　　フ　ラ　グ"
                'EXCEL出力有効FLAG
                If gbln有効(27) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 20  '20:"コピー　対象　店　一　覧"
                'EXCEL出力有効FLAG
                If gbln有効(28) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 21  '21:"確　　定　　フ　ラ　グ"
                'EXCEL出力有効FLAG
                If gbln有効(29) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 22  '22:"入　　力　　英　数　字"
                If gbln有効(24) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 23  '23:"計　　上　　category"
                'EXCEL出力有効FLAG
                If gbln有効(11) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 24, 25 and 26 all check gbln有効(32), so they are turned on or off together.
            Case 24  '24:"価　　格"
                'EXCEL出力有効FLAG
                If gbln有効(32) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 25     '25:"原　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(32) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 26     '26:"売　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(32) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 27, 28, 30, 32 and 33 use named index constants; the other unit-price
            ' columns use fixed indexes 35 and 37.
            Case 27     '27:"発　　注　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(C_発注_T) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 28     '28:"上　　代　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(C_売上_T) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 29     '29:"納　　品　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(35) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 30     '30:"仕　　入　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(C_仕入_T) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 31     '31:"請　　求　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(37) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 32     '32:"移　　動　　単　　価"
                'EXCEL出力有効FLAG
                If gbln有効(C_移動_T) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 33     '33:"棚　　卸　　単　　価"  
                'EXCEL出力有効FLAG
                If gbln有効(C_棚卸_T) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 34     '34:"原　　単　　価　　如　　月"
                'EXCEL出力有効FLAG
                If gbln有効(40) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 35, 36 and 37 all share gbln有効(41).
            Case 35     '35:"売価　０月実績　月次"
                'EXCEL出力有効FLAG
                If gbln有効(41) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 36     '36:"売価　０月実績　日次"
                'EXCEL出力有効FLAG
                If gbln有効(41) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 37     '37:"売価　０月実績　４週"
                'EXCEL出力有効FLAG
                If gbln有効(41) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 38     '38:"価　　格　　一　　○"
                'EXCEL出力有効FLAG
                If gbln有効(42) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 39     '39:"原価　　一　　○　　３月"
                'EXCEL出力有効FLAG
                If gbln有効(43) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 40     '40:"単価　　一　　○　　３月"
                'EXCEL出力有効FLAG
                If gbln有効(44) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 41     '41:"店返品　　一　　○　　３月"
                'EXCEL出力有効FLAG
                If gbln有効(45) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 42, 43 and 44 all share gbln有効(46), and positions 45 to 48 use flags 47 to
            ' 50.
            Case 42     '42:"売　価　－　　一　　○"
                'EXCEL出力有効FLAG
                If gbln有効(46) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 43     '43:"原　単　一"
                'EXCEL出力有効FLAG
                If gbln有効(46) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 44     '44:"価　変　合　上　計"
                'EXCEL出力有効FLAG
                If gbln有効(46) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 45     '45:"入　荷　　単　　位"
                'EXCEL出力有効FLAG
                If gbln有効(47) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 46     '46:"ケース　　入　　数"
                'EXCEL出力有効FLAG
                If gbln有効(48) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 47     '47:"発　　保　　月　　日"
                'EXCEL出力有効FLAG
                If gbln有効(49) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 48     '48:"案内開始日　発注日"
                'EXCEL出力有効FLAG
                If gbln有効(50) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 49 to 51 use flags 12 to 14, and positions 52 to 56 use flags 57 to 61.
            Case 49     '49:"現計－掛　売上"
                'EXCEL出力有効FLAG
                If gbln有効(12) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 50     '50:"ケース単価　発注"
                'EXCEL出力有効FLAG
                If gbln有効(13) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 51     '51:"分類　酒級"
                'EXCEL出力有効FLAG
                If gbln有効(14) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 52     '52:"入荷価格　半荷数"
                'EXCEL出力有効FLAG
                If gbln有効(57) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 53
                'EXCEL出力有効FLAG
                If gbln有効(58) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 54
                'EXCEL出力有効FLAG
                If gbln有効(59) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 55
                'EXCEL出力有効FLAG
                If gbln有効(60) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 56
                'EXCEL出力有効FLAG
                If gbln有効(61) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 57 to 59 use flags 19 to 21, positions 60 to 65 use flags 62 to 67, and
            ' positions 66 to 68 use flags 51 to 53.
            Case 57
                'EXCEL出力有効FLAG
                If gbln有効(19) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 58
                'EXCEL出力有効FLAG
                If gbln有効(20) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 59
                'EXCEL出力有効FLAG
                If gbln有効(21) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 60
                'EXCEL出力有効FLAG
                If gbln有効(62) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 61
                'EXCEL出力有効FLAG
                If gbln有効(63) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 62
                'EXCEL出力有効FLAG
                If gbln有効(64) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 63
                'EXCEL出力有効FLAG
                If gbln有効(65) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 64
                'EXCEL出力有効FLAG
                If gbln有効(66) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 65
                'EXCEL出力有効FLAG
                If gbln有効(67) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 66
                'EXCEL出力有効FLAG
                If gbln有効(51) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 67
                'EXCEL出力有効FLAG
                If gbln有効(52) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 68
                'EXCEL出力有効FLAG
                If gbln有効(53) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 69 and 70 share one flag, so these two columns always appear together.
            Case 69, 70
                'EXCEL出力有効FLAG
                If gbln有効(69) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 71 to 73 use flags 54 to 56.
            Case 71
                'EXCEL出力有効FLAG
                If gbln有効(54) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 72
                'EXCEL出力有効FLAG
                If gbln有効(55) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 73
                'EXCEL出力有効FLAG
                If gbln有効(56) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            ' From position 74 to position 103 the flag index is always the position minus 1; for
            ' example, position 88 checks gbln有効(87).
            Case 74
                'EXCEL出力有効FLAG
                If gbln有効(73) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 75
                'EXCEL出力有効FLAG
                If gbln有効(74) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 76
                'EXCEL出力有効FLAG
                If gbln有効(75) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 77
                'EXCEL出力有効FLAG
                If gbln有効(76) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 78
                'EXCEL出力有効FLAG
                If gbln有効(77) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 79
                'EXCEL出力有効FLAG
                If gbln有効(78) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 80
                'EXCEL出力有効FLAG
                If gbln有効(79) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 81
                'EXCEL出力有効FLAG
                If gbln有効(80) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 82
                'EXCEL出力有効FLAG
                If gbln有効(81) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 83
                'EXCEL出力有効FLAG
                If gbln有効(82) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 84
                'EXCEL出力有効FLAG
                If gbln有効(83) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 85
                'EXCEL出力有効FLAG
                If gbln有効(84) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 86
                'EXCEL出力有効FLAG
                If gbln有効(85) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 87
                'EXCEL出力有効FLAG
                If gbln有効(86) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 88  '最終発注日時 
                'EXCEL出力有効FLAG
                If gbln有効(87) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 89  '既存新規区分 
                'EXCEL出力有効FLAG
                If gbln有効(88) = True Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 90  '税込区分コード
                'EXCEL出力有効FLAG
                If gbln有効(89) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 91  '変更事由コード
                'EXCEL出力有効FLAG
                If gbln有効(90) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 92  '訂正有効期限
                'EXCEL出力有効FLAG
                If gbln有効(91) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 93  '保留解除予定日
                'EXCEL出力有効FLAG
                If gbln有効(92) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 94  '登録区分
                'EXCEL出力有効FLAG
                If gbln有効(93) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 95  '306相手先コード
                'EXCEL出力有効FLAG
                If gbln有効(94) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 96  '325相手先コード
                'EXCEL出力有効FLAG
                If gbln有効(95) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 97  'EOS訂正事由
                'EXCEL出力有効FLAG
                If gbln有効(96) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 98  'データ作成日
                'EXCEL出力有効FLAG
                If gbln有効(97) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 99   '新規原単価読込み
                'EXCEL出力有効FLAG
                If gbln有効(98) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 100  '新規売単価読込み
                'EXCEL出力有効FLAG
                If gbln有効(99) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 101  '適用年月日
                'EXCEL出力有効FLAG
                If gbln有効(100) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 102  '適用時刻
                'EXCEL出力有効FLAG
                If gbln有効(101) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 103  '店グループコード
                'EXCEL出力有効FLAG
                If gbln有効(102) = True Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 104 to 109 read the separate gbln有効_Syohn_H array at indexes 4 to 9, not
            ' gbln有効.
            Case 104  '改・税込区分コード１
                'EXCEL出力有効FLAG
                If gbln有効_Syohn_H(4) Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If

            Case 105  '改・税込区分コード２   
                'EXCEL出力有効FLAG
                If gbln有効_Syohn_H(5) Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 106  '改・税込区分コード３   
                'EXCEL出力有効FLAG
                If gbln有効_Syohn_H(6) Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 107  '改・税込区分コード４   
                'EXCEL出力有効FLAG
                If gbln有効_Syohn_H(7) Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 108  '改・税込区分コード５   
                'EXCEL出力有効FLAG
                If gbln有効_Syohn_H(8) Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 109  '改・税込区分コード６   
                'EXCEL出力有効FLAG
                If gbln有効_Syohn_H(9) Then

                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 111 to 119 use flags 138 to 146 out of order: 111 checks 139, 112 checks
            ' 140, and 113 checks 138.
            Case 111  '自動発注伝票No.
                'EXCEL出力有効FLAG
                If gbln有効(139) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 112  '取引区分名称
                'EXCEL出力有効FLAG
                If gbln有効(140) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 113  '返品計上区分
                'EXCEL出力有効FLAG
                If gbln有効(138) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 114  '振替元部門コード
                'EXCEL出力有効FLAG
                If gbln有効(141) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 115  '振替先商品コード
                'EXCEL出力有効FLAG
                If gbln有効(142) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 116  '振替先部門コード
                'EXCEL出力有効FLAG
                If gbln有効(143) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 117  '振替先店コード
                'EXCEL出力有効FLAG
                If gbln有効(144) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 118  '商品選択区分
                'EXCEL出力有効FLAG
                If gbln有効(145) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 119  '商品選択値
                'EXCEL出力有効FLAG
                If gbln有効(146) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            ' Positions 120 and 121 use flags 161 and 162. Unlike 111 to 119, they are not skipped
            ' by the multiple-tax rule.
            Case 120  '軽減税率対象区分
                'EXCEL出力有効FLAG
                If gbln有効(161) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If
            Case 121  '部門売価格
                'EXCEL出力有効FLAG
                If gbln有効(162) Then
                    fnc有効Flag判定 = True
                    Exit Function
                End If

            ' Position 110, any position above 121, and 0 or below are always off here.
            Case Else
                fnc有効Flag判定 = False
                Exit Function
        End Select
    End Function

End Class
