' Prepares this form when it loads: it either opens the database itself or reuses a connection
' that is already open, then gives that connection and the log paths to every shared master-data
' object. Next it copies the XML initial settings into globals, reads a few system and name-master
' values, loads the name and combo-box data, and sets the title from the mode. The CommDB property
' must be set before the form loads, because Load reads gobjCommDB and gcnnMate at once.
Option Strict Off
Option Explicit On

Imports NnsTextBox

Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

    Private WithEvents txt31歩積みフラグTo As NnsTextBox.NnsTextBox
    Private WithEvents txt31歩積みフラグFrom As NnsTextBox.NnsTextBox

    ''' <summary>
    ''' C_商品 is written to mintInMaster when this form opens the connection itself.
    ''' </summary>
    Private Const C_商品 As Integer = 10
    Private Const C_伝票番号 As Integer = 20

    ''' <summary>
    ''' Keeps both the shared DB object and its current connection in globals, and Load uses them to
    ''' choose its path. If Value is Nothing, reading Value.mcnnMate throws.
    ''' </summary>
    Public WriteOnly Property CommDB As clsCommDB.mclsCommDB
        Set(ByVal Value As clsCommDB.mclsCommDB)
            gobjCommDB = Value
            gcnnMate = Value.mcnnMate
        End Set
    End Property

    Private Sub mFrmSYOHN_Out_KC_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

	Private Sub mFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the "Ver " prefix and the product version together so the title at the end of Load
        ' can add it in parentheses.
        gstrVER = "Ver " + Me.ProductVersion
		ControlBox = False ' ｺﾝﾄﾛｰﾙﾎﾞｯｸｽ消去
		Text = " "
        SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        FormBorderStyle = FormBorderStyle.Fixed3D   'サイズ変更不可

        gstrAPL_PATH = Application.StartupPath

        'LOGパス代入
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' A closed connection means this form does the whole start-up itself. An open one means a
        ' caller has already connected, so most of the start-up is skipped.
        If gcnnMate.State = ConnectionState.Closed Then
            'プログラム開始　お知らせ&ログ書込
            If gobjCommDB.pfc共通開始(Nothing) = False Then
                Call MsgBox("プログラム開始できませんでした。強制終了いたします。", vbOKOnly)
                ' If the start routine fails, the form closes without setting gbln強制終了. That flag
                ' is set only when the database open fails.
                Close()
                Exit Sub
            End If

            'オラクル接続
            If gobjCommDB.pfcDBOpen = False Then
                Call MsgBox("データベースに接続できませんでした。強制終了いたします。", vbOKOnly)
                gbln強制終了 = True
                Me.Close()
                Exit Sub
            End If
            ' Reads the connection again after the open call, because gcnnMate was taken from the
            ' setter before the open and may not match what gobjCommDB now holds.
            gcnnMate = gobjCommDB.mcnnMate
            gblnDBOpen = True

            'NN伝票新有効範囲
            Dim i As Integer = 0
            ' ReDim without Preserve clears the array. Items 1 to gintMax画面項目 become True, and
            ' item 0 keeps the default False.
            ReDim mblnIn有効(gintMax画面項目)
            For i = 1 To gintMax画面項目
                mblnIn有効(i) = True ' Ⅳ:Insert(0), Ⅴ:Ins,修正(1) 
            Next
            ' Mode 1 is set only on this path, and it later picks the output title instead of the
            ' search title. On the other path, mintInMode keeps whatever value it already had.
            mintInMode = 1
            mintInMaster = C_商品 ' 商品マスター

            '商品新規有効範囲
            For i = 1 To 20 '参照先を取得できないため 9→20
                mblnIn有効_Syohn_H(i) = False ' Ⅳ:Insert(0), Ⅴ:Ins,修正(1) 
            Next

        Else
            ' The already-open path takes the application path from the DB object, replacing
            ' Application.StartupPath. gblnDBOpen is set to False so that company and store are
            ' not taken from the XML settings.
            gstrAPL_PATH = gobjCommDB.mstrPATH
            gblnDBOpen = False
        End If

        'DB共通クラス
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjDbnri.mcnnMate = gobjCommDB.mcnnMate
        gobjBunri.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjMaker.mcnnMate = gobjCommDB.mcnnMate
        gobjClass.mcnnMate = gobjCommDB.mcnnMate

        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate

        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate
        gobjSname.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate

        gobjEOSCD.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate

        gFrmモニター明細.gcnnMate = gobjCommDB.mcnnMate

        gobjTenpo.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjDbnri.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjBunri.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjMaker.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjClass.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate

        gobjSyohn.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate

        gobjTanto.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjSname.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate

        'ログパス代入
        gobjTenpo.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjDbnri.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjBunri.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjBumon.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjSiire.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjMaker.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjClass.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path

        gobjSyohn.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path

        gobjTanto.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjRegmf.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjKmf.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjSname.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjSystm.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path

        gFrmMs_Get.mobjCmn.mstrLOG_Path = gobjCommDB.mstrLOG_Path

        'ログパス代入
        gobjTenpo.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjDbnri.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjBunri.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjBumon.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjSiire.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjMaker.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjClass.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log

        gobjSyohn.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log

        gobjTanto.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjRegmf.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjKmf.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjSname.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        gobjSystm.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log

        gFrmMs_Get.mobjCmn.mstrMs_Log = gobjCommDB.mstrMs_Log

        ' gobjEOSCD gets the whole shared DB object rather than only its connection and paths.
        gobjEOSCD.mobjcommDB = gobjCommDB

        ' Takes the start date and time from the database after pfcGetSysdate fills mintSYSDATE
        ' and mintSYSDATE_Time.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        '' 初期設定取得
        If gblnDBOpen Then
            'Xml初期設定取得
            gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
            gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        Else
            ' Reached only on the already-open path. Company and store come from mintInKaisya and
            ' mintInTenpo instead of the XML settings.
            gintIni会社 = mintInKaisya
            gintIni店舗 = mintInTenpo
        End If
        ' The settings from here on are read from the XML on both paths.
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintIni複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        'Add ver13 2019.12.04
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        '' Add 2018/09/27
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gstriniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIniTotalPage = gobjCommDB.Xml初期設定.XmlTotalPage

        '商品ロック取得
        mintSyohnTenpoLock = 0
        ' Each lookup fills row 0 of mudtSNAME with company, main 999 and a sub key, here 40 for
        ' the product lock. VALUE1 is copied only if fncその他名_get returns True, so a missing row
        ' leaves the zero set just before.
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 40
            If .fncその他名_get = True Then
                mintSyohnTenpoLock = .mudtSNAME(0).mdecVALUE1
            End If
        End With
        ' Gives the product-master object the same lock value, or 0 if the lookup failed.
        gobjSyohn.mintSyohnTenpoLock = mintSyohnTenpoLock

        ' Same lookup pattern with sub key 319. gintTaxFree stays 0 when no row is found.
        gintTaxFree = 0
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 319
            If .fncその他名_get = True Then
                gintTaxFree = .mudtSNAME(0).mdecVALUE1
            End If
        End With

        ' Same lookup pattern with sub key 73 for gintEOSCD, which defaults to 0.
        gintEOSCD = 0
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 73
            If .fncその他名_get = True Then
                gintEOSCD = .mudtSNAME(0).mdecVALUE1
            End If
        End With

        'システムマスタより消費税複数税率対応を取得するように変更 VER8 2015/06/19
        gblnMultiTax = False
        With gobjSystm
            ' Clears all rows before the read so that values from an earlier read cannot be left
            ' in row 0. If fncシステム_get finds nothing, MULTI_TAX is read from the cleared row.
            .subシステム_Clear_All()
            .mudtSYSTM(0).mintKAISYA = gintIni会社
            .fncシステム_get()
            ' Any non-zero MULTI_TAX turns multiple tax rates on. For example, 1 gives True and 0
            ' gives False.
            If .mudtSYSTM(0).mintMULTI_TAX = 0 Then
                gblnMultiTax = False
            Else
                gblnMultiTax = True
            End If
        End With

        '2009/12/27 先頭へ追加　ここから
        mblnDataGridSet = False     '明細をまだセットしていないﾌﾗｸﾞにする
        '2009/12/27 先頭へ追加　ここまで

        ''The Initial Sub
        subXml_画面定義_Read()

        ' Moves the form to the top edge of the screen after the screen definitions have been
        ' read.
        Top = 0

        ' These name loads run after every master object has its connection and after gintIni会社 is
        ' set, since their queries depend on both.
        subGetTenpoNM()
        subGetDbnriNM()
        subGetBunriNM()
        subGetBumonNM()
        subGetSiireNM()
        subGetMakerNM()
        subGetClassNM()
        subGetTantoNM()
        subGetRegmfNM()
        subGetSnameNM()

        subコンボボックスデータ設定()

        ' Mode 0 shows the search and list title, and every other value shows the output title.
        ' For example, a form that opened its own connection has mode 1, so it shows
        ' "商品マスタ出力処理(Ver …)".
        If mintInMode = 0 Then
            lblTITLE.Text = "商品マスタ検索（　一覧表示　）" & "(" & gstrVER & ")"
        Else
            lblTITLE.Text = "商品マスタ出力処理" & "(" & gstrVER & ")"
        End If

    End Sub

End Class
