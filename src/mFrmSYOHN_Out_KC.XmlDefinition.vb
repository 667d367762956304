' Loads a screen definition from an XML file, turns each comma-separated entry into global item,
' report-header and radio-button records, and handles small input behaviours on the search form.
' subXml_画面定義_Read picks the file path and deserializes it. It then calls subXml_to_項目Data, which
' splits each entry and hands it to the item, header or radio converter, and then calls
' sub画面項目セット処理. The form handlers read what the converters store: the KeyDown handlers test each
' item's copy flag, and the label clicks set the shared intTag before calling subHome_Key_Down.
' The LostFocus handlers share mblnERR_On, mblnChk_Cancel and mconCONTROL, resetting the error and
' cancel flags on each focus loss.
Imports System
Imports System.IO
Imports System.Xml.Serialization
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel
Imports NnsTextBox.NnsTextBox
Imports cntFkeyPanel86.CntFP
Imports clsCommDB.mclsCommDB
Imports ModSYOHN_Out_Main


Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "

    ''' <summary>
    ''' When the item's copy flag is 1, Enter or Tab in the From box copies its value into the To
    ''' box, so a single-day range needs only one entry.
    ''' </summary>
    Private Sub txt26入荷日付From_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt26入荷日付From.KeyDown
        ' mintCopyFlag is element 16 of this item's XML entry, stored by sub各項目定義変換処理; any other
        ' value disables the copy.
        If gudt項目Data(C_入荷日付).mintCopyFlag = 1 Then
            ' Only Enter and Tab trigger the copy; other keys, including ordinary typing, leave
            ' the To box untouched.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                If txt26入荷日付From.Text <> "" Then
                    ' The empty check comes first because CInt cannot convert an empty string; a
                    ' value of zero, such as "0" or "00000000", counts as no entry and is not
                    ' copied.
                    If CInt(txt26入荷日付From.Text) <> 0 Then
                        ' The To box is overwritten even if the user had already typed something
                        ' there.
                        txt26入荷日付To.Text = txt26入荷日付From.Text
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same copy rule as the 入荷日付 handler, driven by the copy flag of the 発注日付 item.
    ''' </summary>
    Private Sub txt27発注日付From_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt27発注日付From.KeyDown
        If gudt項目Data(C_発注日付).mintCopyFlag = 1 Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                If txt27発注日付From.Text <> "" Then
                    If CInt(txt27発注日付From.Text) <> 0 Then
                        txt27発注日付To.Text = txt27発注日付From.Text
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The ダミー items use CLng rather than CInt for the zero check, so values beyond the Integer
    ''' range still pass the test.
    ''' </summary>
    Private Sub txt28ダミー1From_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt28ダミー1From.KeyDown
        If gudt項目Data(C_ダミー1).mintCopyFlag = 1 Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                If txt28ダミー1From.Text <> "" Then
                    If CLng(txt28ダミー1From.Text) <> 0 Then
                        txt28ダミー1To.Text = txt28ダミー1From.Text
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub txt29ダミー2From_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt29ダミー2From.KeyDown
        If gudt項目Data(C_ダミー2).mintCopyFlag = 1 Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                If txt29ダミー2From.Text <> "" Then
                    If CLng(txt29ダミー2From.Text) <> 0 Then
                        txt29ダミー2To.Text = txt29ダミー2From.Text
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub txt30ダミー3From_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt30ダミー3From.KeyDown
        If gudt項目Data(C_ダミー3).mintCopyFlag = 1 Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                If txt30ダミー3From.Text <> "" Then
                    If CLng(txt30ダミー3From.Text) <> 0 Then
                        txt30ダミー3To.Text = txt30ダミー3From.Text
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click on a label does the same thing as pressing Home in its box: it records the item tag,
    ''' moves focus and runs the shared Home handler.
    ''' </summary>
    Private Sub lbl03店舗_Click(sender As Object, e As EventArgs) Handles lbl03店舗.Click

        '店舗固定（入力不可）のときは検索しない
        If txt03店舗From.Enabled = False Then Exit Sub
        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_店舗
        ' Focus is set before the call so that subHome_Key_Down runs with the 店舗 From box as the
        ' active control.
        ActiveControl = txt03店舗From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl03店舗から_Click(sender As Object, e As EventArgs) Handles lbl03店舗から.Click

        ' The To box is checked on its own, so the To label can still be blocked even when the
        ' From box is enabled.
        If txt03店舗To.Enabled = False Then Exit Sub
        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_店舗
        ' The From and To labels of one item share the same intTag, and only the target box
        ' differs. The tags match the gudt項目Data slots filled in subXml_to_項目Data.
        ActiveControl = txt03店舗To
        Call subHome_Key_Down(intTag)

    End Sub

    ''' <summary>
    ''' Unlike the 店舗 pair, the remaining label handlers check no Enabled state, so a click always
    ''' moves focus and calls subHome_Key_Down.
    ''' </summary>
    Private Sub lbl04大分類_Click(sender As Object, e As EventArgs) Handles lbl04大分類.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_大分類
        ActiveControl = txt04大分類From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl04大分類から_Click(sender As Object, e As EventArgs) Handles lbl04大分類から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_大分類
        ActiveControl = txt04大分類To
        Call subHome_Key_Down(intTag)

    End Sub

    ''' <summary>
    ''' Each handler pair from here on follows the same pattern: one item tag, and the From or To
    ''' box as the target.
    ''' </summary>
    Private Sub lbl05分類_Click(sender As Object, e As EventArgs) Handles lbl05分類.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_分類
        ActiveControl = txt05分類From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl05分類から_Click(sender As Object, e As EventArgs) Handles lbl05分類から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_分類
        ActiveControl = txt05分類To
        Call subHome_Key_Down(intTag)

    End Sub

    Private Sub lbl06部門_Click(sender As Object, e As EventArgs) Handles lbl06部門.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_部門
        ActiveControl = txt06部門From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl06部門から_Click(sender As Object, e As EventArgs) Handles lbl06部門から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_部門
        ActiveControl = txt06部門To
        Call subHome_Key_Down(intTag)

    End Sub

    Private Sub lbl07仕入_Click(sender As Object, e As EventArgs) Handles lbl07仕入.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_仕入
        ActiveControl = txt07仕入From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl07仕入から_Click(sender As Object, e As EventArgs) Handles lbl07仕入から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_仕入
        ActiveControl = txt07仕入To
        Call subHome_Key_Down(intTag)

    End Sub

    '-----------------------------------------------------------------------
    'ラベルをマウスで左クリック時処理開始
    '-----------------------------------------------------------------------
    Private Sub lbl08メーカー_Click(sender As Object, e As EventArgs) Handles lbl08メーカー.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_メーカー
        ' The tag must match the box being focused, or subHome_Key_Down works on one item's
        ' settings while focus sits in another item's box.
        ActiveControl = txt08メーカーFrom
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl08メーカーから_Click(sender As Object, e As EventArgs) Handles lbl08メーカーから.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_メーカー
        ActiveControl = txt08メーカーTo
        Call subHome_Key_Down(intTag)

    End Sub

    '-----------------------------------------------------------------------
    'ラベルをマウスで左クリック時処理開始
    '-----------------------------------------------------------------------
    Private Sub lbl09クラス_Click(sender As Object, e As EventArgs) Handles lbl09クラス.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_クラス
        ActiveControl = txt09クラスFrom
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl09クラスから_Click(sender As Object, e As EventArgs) Handles lbl09クラスから.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_クラス
        ActiveControl = txt09クラスTo
        Call subHome_Key_Down(intTag)

    End Sub

    Private Sub lbl10商品_Click(sender As Object, e As EventArgs) Handles lbl10商品.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_商品
        ActiveControl = txt10商品From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl10商品から_Click(sender As Object, e As EventArgs) Handles lbl10商品から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_商品
        ActiveControl = txt10商品To
        Call subHome_Key_Down(intTag)

    End Sub

    Private Sub lbl11担当_Click(sender As Object, e As EventArgs) Handles lbl11担当.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_担当
        ActiveControl = txt11担当From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl11担当から_Click(sender As Object, e As EventArgs) Handles lbl11担当から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_担当
        ActiveControl = txt11担当To
        Call subHome_Key_Down(intTag)

    End Sub

    Private Sub lbl12顧客_Click(sender As Object, e As EventArgs) Handles lbl12顧客.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_顧客
        ActiveControl = txt12顧客From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl12顧客から_Click(sender As Object, e As EventArgs) Handles lbl12顧客から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_顧客
        ActiveControl = txt12顧客To
        Call subHome_Key_Down(intTag)

    End Sub

    Private Sub lbl15レジ番号_Click(sender As Object, e As EventArgs) Handles lbl15レジ番号.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_レジ番号
        ActiveControl = txt15レジ番号From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl15レジ番号から_Click(sender As Object, e As EventArgs) Handles lbl15レジ番号から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_レジ番号
        ActiveControl = txt15レジ番号To
        Call subHome_Key_Down(intTag)

    End Sub

    Private Sub lbl23移動先店舗_Click(sender As Object, e As EventArgs) Handles lbl23移動先店舗.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_移動先店舗
        ActiveControl = txt23移動先店舗From
        Call subHome_Key_Down(intTag)

    End Sub
    Private Sub lbl23移動先店舗から_Click(sender As Object, e As EventArgs) Handles lbl23移動先店舗から.Click

        '単項目用ファンクションキー表示処理（フォーカスのあるテキストボックス表示）
        intTag = C_移動先店舗
        ActiveControl = txt23移動先店舗To
        Call subHome_Key_Down(intTag)

    End Sub

    ''' <summary>
    ''' Chooses the definition file, deserializes it into mXml画面定義, and then converts it and lays
    ''' out the screen; any failure on that path shows a message and closes the form.
    ''' </summary>
    Private Sub subXml_画面定義_Read()

        '******************************
        '*      XMLデータの読み込み   *
        '******************************
        Dim objFsRead As System.IO.StreamReader

        '共有クラス”gobjCommDB”登録オブジェクト呼び出し
        With gobjCommDB    'カレントディレクトリ（実行プログラムと同一フォルダ）を取得

            ' With gintSYS_TYPE 1, the copy in the system folder takes priority, and the
            ' application folder is the fallback; any other type goes straight to the application
            ' folder.
            If .gintSYS_TYPE = 1 Then
                mstrXml画面定義_File = .mstrSYSTEM_DIR & mstr画面定義_File

                ' The existence check covers only the system-folder path; a file missing from the
                ' fallback folder fails when the StreamReader is created.
                If System.IO.File.Exists(mstrXml画面定義_File) = False Then
                    mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
                End If
            Else
                mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
            End If

        End With

        'ファイルオープン
        objFsRead = New StreamReader(mstrXml画面定義_File, Shift_JIS)

        'XMLデータの読込
        Try
            ' serializer is a form field; its result replaces any earlier mXml画面定義, and every Xml…
            ' property read below comes from it.
            mXml画面定義 = serializer.Deserialize(objFsRead)

            ' The reader is closed as soon as deserialization ends, before the conversion steps,
            ' which need only mXml画面定義.
            objFsRead.Close()

            'XMLデータを項目に格納
            Call subXml_to_項目Data()

            '画面項目セット処理
            Call sub画面項目セット処理()

        Catch ex As Exception
            ' The Try also covers subXml_to_項目Data and sub画面項目セット処理, so a malformed entry in any
            ' field ends up here as well.
            With gobjCommDB
                If .FncGET_MSG(90, 90) = True Then
                    MsgBox(.mstrMsg_1)
                End If
            End With

            'ファイルクローズ
            objFsRead.Close()
            ' The form is closed because the screen cannot be laid out without a definition.
            Close()
        End Try

    End Sub

    '-----------------------------------------------------------------------
    Private Sub subXml_to_項目Data()

        'グローバル変数（項目Data）の初期化以下のデータはXMLデータ作成時に設定
        gudt項目Data(C_タイトル).mintHome = 14

        '分割用変数定義
        Dim arrstrXmlData() As String

        'Xmlデータ変換処理======================================================================================================================================
        'タイトル・ラベル
        arrstrXmlData = Split(mXml画面定義.Xmlタイトル, ",")
        ' When the title entry has data, its element 8 overwrites the mintHome preset just above.
        ' The preset 14 survives only when the title field is empty.
        Call sub各項目定義変換処理(arrstrXmlData, C_タイトル)

        '日付
        arrstrXmlData = Split(mXml画面定義.Xml日付, ",")
        ' Every entry is split on commas and passed whole; element 0 is skipped by the converter,
        ' and elements 1 to 18 fill the item record for that slot.
        Call sub各項目定義変換処理(arrstrXmlData, C_日付)

        '時間
        arrstrXmlData = Split(mXml画面定義.Xml時間, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_時間)

        '店舗
        arrstrXmlData = Split(mXml画面定義.Xml店舗, ",")
        ' The 店舗 label handler's Enabled check depends on the box state that sub画面項目セット処理 sets
        ' later from this record.
        Call sub各項目定義変換処理(arrstrXmlData, C_店舗)

        '大分類
        arrstrXmlData = Split(mXml画面定義.Xml大分類, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_大分類)

        '分類
        arrstrXmlData = Split(mXml画面定義.Xml分類, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_分類)

        '部門
        arrstrXmlData = Split(mXml画面定義.Xml部門, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_部門)

        '仕入
        arrstrXmlData = Split(mXml画面定義.Xml仕入, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_仕入)

        'メーカー
        arrstrXmlData = Split(mXml画面定義.Xmlメーカー, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_メーカー)

        'クラス
        arrstrXmlData = Split(mXml画面定義.Xmlクラス, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_クラス)

        '商品
        arrstrXmlData = Split(mXml画面定義.Xml商品, ",")
        ' Each slot must be used once in this list, or a later call overwrites the earlier item.
        Call sub各項目定義変換処理(arrstrXmlData, C_商品)

        '担当者
        arrstrXmlData = Split(mXml画面定義.Xml担当, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_担当)

        '顧客
        arrstrXmlData = Split(mXml画面定義.Xml顧客, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_顧客)

        '客層
        arrstrXmlData = Split(mXml画面定義.Xml客層, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_客層)

        '酒級
        arrstrXmlData = Split(mXml画面定義.Xml酒級, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_酒級)

        'レジ番号
        arrstrXmlData = Split(mXml画面定義.Xmlレジ番号, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_レジ番号)

        '棚番号
        arrstrXmlData = Split(mXml画面定義.Xml棚番号, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_棚番号)

        '端末番号
        arrstrXmlData = Split(mXml画面定義.Xml端末番号, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_端末番号)

        '区分
        arrstrXmlData = Split(mXml画面定義.Xml区分, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_区分)

        '振替区分
        arrstrXmlData = Split(mXml画面定義.Xml振替区分, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_振替区分)

        '伝票番号
        arrstrXmlData = Split(mXml画面定義.Xml伝票番号, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_伝票番号)

        '特売
        arrstrXmlData = Split(mXml画面定義.Xml特売, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_特売)

        '委託
        arrstrXmlData = Split(mXml画面定義.Xml委託, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_委託)

        '移動先店舗
        arrstrXmlData = Split(mXml画面定義.Xml移動先店舗, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_移動先店舗)

        '年月
        arrstrXmlData = Split(mXml画面定義.Xml年月, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_年月)

        '伝票日付
        arrstrXmlData = Split(mXml画面定義.Xml伝票日付, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_伝票日付)

        '入荷日付
        arrstrXmlData = Split(mXml画面定義.Xml入荷日付, ",")
        ' The 入荷日付, 発注日付 and ダミー records loaded here supply the mintCopyFlag tested by the KeyDown
        ' handlers.
        Call sub各項目定義変換処理(arrstrXmlData, C_入荷日付)

        '発注日付
        arrstrXmlData = Split(mXml画面定義.Xml発注日付, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_発注日付)

        'ダミー1
        arrstrXmlData = Split(mXml画面定義.Xmlダミー1, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_ダミー1)

        'ダミー2
        arrstrXmlData = Split(mXml画面定義.Xmlダミー2, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_ダミー2)

        'ダミー3
        arrstrXmlData = Split(mXml画面定義.Xmlダミー3, ",")
        Call sub各項目定義変換処理(arrstrXmlData, C_ダミー3)

        '帳票ヘッダー内容
        Dim arrstrXmlData2() As String
        ' The report header uses its own array, because it is a variable-length list of column
        ' captions rather than a fixed 19-field record.
        arrstrXmlData2 = Split(mXml画面定義.Xml帳票ヘッダー, ",")
        Call sub帳票ヘッダー項目定義変換処理(arrstrXmlData2)

        'ラジオボタン1情報
        Dim arrstrXmlData3() As String
        arrstrXmlData3 = Split(mXml画面定義.Xmlラジオボタン1, ",")
        ' The second argument picks the slot in gudtラジオボタン項目Data, so radio group 1 and radio group
        ' 2 fill separate records.
        Call subラジオボタン定義変換処理(arrstrXmlData3, 1)

        'ラジオボタン2情報
        arrstrXmlData3 = Split(mXml画面定義.Xmlラジオボタン2, ",")
        Call subラジオボタン定義変換処理(arrstrXmlData3, 2)

    End Sub

    ''' <summary>
    ''' Copies every caption into gstr帳票ヘッダ項目Data, indexed by its position in the entry, and then
    ''' makes sure that slots 110 to 121 hold a caption.
    ''' </summary>
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String)

        ' Unlike the other converters, this one keeps element 0, so caption n sits at index n.
        Dim i As Integer

        '帳票ヘッダー項目定義変換処理
        For i = 0 To strData.Length - 1
            ' Growing the array by one slot per element, with Preserve, keeps the captions already
            ' copied; after the loop, the array length equals the element count.
            ReDim Preserve gstr帳票ヘッダ項目Data(i)
            gstr帳票ヘッダ項目Data(i) = strData(i)

            ' The default for slot 110 is set here when the XML supplies slot 110, and again
            ' after the resize below when it supplies fewer columns.
            Select Case i
                ' Index 110 is the only position checked inside the loop; every other caption is
                ' kept exactly as read, even when it is blank.
                Case 110
                    If Trim(gstr帳票ヘッダ項目Data(110)) = "" Then
                        gstr帳票ヘッダ項目Data(110) = "免税区分"
                    End If
            End Select

        Next

        ' The array is resized to exactly 122 slots (0 to 121). Slots 110 to 121 therefore exist
        ' even when the XML lists fewer columns, and any columns past 121 are dropped. Trim of an
        ' unfilled slot yields "", so those slots receive the defaults below.
        ReDim Preserve gstr帳票ヘッダ項目Data(121)

        ' For example, an entry of 100 captions gives indexes 0 to 99. The resize adds 100 to 121,
        ' and only 110 to 121 receive defaults, so 100 to 109 stay unfilled. A blank or
        ' whitespace-only caption supplied by the XML at 110 to 121 is also replaced.
        If Trim(gstr帳票ヘッダ項目Data(110)) = "" Then
            gstr帳票ヘッダ項目Data(110) = "免税区分"
        End If
        If Trim(gstr帳票ヘッダ項目Data(111)) = "" Then
            gstr帳票ヘッダ項目Data(111) = "税１"
        End If
        If Trim(gstr帳票ヘッダ項目Data(112)) = "" Then
            gstr帳票ヘッダ項目Data(112) = "税２"
        End If
        If Trim(gstr帳票ヘッダ項目Data(113)) = "" Then
            gstr帳票ヘッダ項目Data(113) = "税原価"
        End If
        If Trim(gstr帳票ヘッダ項目Data(114)) = "" Then
            gstr帳票ヘッダ項目Data(114) = "売価1_2(込み)"
        End If
        If Trim(gstr帳票ヘッダ項目Data(115)) = "" Then
            gstr帳票ヘッダ項目Data(115) = "売価1_2(抜き)"
        End If
        If Trim(gstr帳票ヘッダ項目Data(116)) = "" Then
            gstr帳票ヘッダ項目Data(116) = "売価2_2(込み)"
        End If
        If Trim(gstr帳票ヘッダ項目Data(117)) = "" Then
            gstr帳票ヘッダ項目Data(117) = "売価2_2(抜き)"
        End If
        If Trim(gstr帳票ヘッダ項目Data(118)) = "" Then
            gstr帳票ヘッダ項目Data(118) = "売価3_2(込み)"
        End If
        If Trim(gstr帳票ヘッダ項目Data(119)) = "" Then
            gstr帳票ヘッダ項目Data(119) = "売価3_2(抜き)"
        End If
        If Trim(gstr帳票ヘッダ項目Data(120)) = "" Then
            gstr帳票ヘッダ項目Data(120) = "対象フラグ"
        End If
        If Trim(gstr帳票ヘッダ項目Data(121)) = "" Then
            gstr帳票ヘッダ項目Data(121) = "発注タイプ" 'ADD 2013/05/17
        End If

    End Sub

    '-----------------------------------------------------------------------
    'ラジオボタンデータセット処理
    '<処理説明>ラジオボタンデータセット
    '-----------------------------------------------------------------------
    Private Sub subラジオボタン定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        'ラジオボタンオブジェクト参照
        With gudtラジオボタン項目Data(intI)

            ' An empty entry splits into a single element, so Length is 1 and the group is
            ' switched off; its other fields keep their earlier values.
            If strData.Length > 1 Then
                ' Elements 1 to 18 are read by position. An entry with data must therefore have at
                ' least 19 elements, and the numeric fields depend on implicit string-to-Integer
                ' conversion.
                .mintFlag = strData(1)
                .mstrGbxNm = strData(2)
                .mintRbnFlag1 = strData(3)
                .mstrSumNm1 = strData(4)
                .mstrRbnNm1 = strData(5)
                .mintRbnFlag2 = strData(6)
                .mstrSumNm2 = strData(7)
                .mstrRbnNm2 = strData(8)
                .mintRbnFlag3 = strData(9)
                .mstrSumNm3 = strData(10)
                .mstrRbnNm3 = strData(11)
                .mintRbnFlag4 = strData(12)
                .mstrSumNm4 = strData(13)
                .mstrRbnNm4 = strData(14)
                ' Elements 15 to 18 give the group's position and size.
                .mintLocationX = strData(15)
                .mintLocationY = strData(16)
                .mintSizeWidth = strData(17)
                .mintSizeHeight = strData(18)
            Else
                ' Only the flag is reset here; names, flags and layout from an earlier load remain
                ' in the record.
                .mintFlag = 0
            End If
        End With
    End Sub
 
    '-----------------------------------------------------------------------
    '各項目データ変換処理
    '<処理説明>各項目データ変換
    '-----------------------------------------------------------------------
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        '項目Dataオブジェクト参照
        With gudt項目Data(intI)

            ' The same length test as the radio converter: a one-element split, meaning no data,
            ' disables the item, and any longer entry must supply indexes up to 18.
            If strData.Length > 1 Then
                .mstrName = strData(1)
                ' Only the flag uses an explicit CInt; the other numeric fields rely on implicit
                ' conversion from the split strings.
                .mintFlag = CInt(strData(2))
                .mintKey = strData(3)
                .mintPosX = strData(4)
                .mintPosY = strData(5)
                .mintIndex = strData(6)
                .mintTabStop = strData(7)
                ' Element 8 fills mintHome, which for the title slot replaces the value 14 preset
                ' in subXml_to_項目Data.
                .mintHome = strData(8)
                .mintOrder = strData(9)
                .mintNoteFlag = strData(10)
                .mstrNoteContents = strData(11)
                .mintToTxtFlag = strData(12)
                .mlngInitFrom = strData(13)
                .mlngInitTo = strData(14)
                ' Element 15 gives the byte limit, and element 16 gives the copy flag that the
                ' From-box KeyDown handlers test.
                .mintNnsMaxByte = strData(15)
                .mintCopyFlag = strData(16)
                .mstrMemo1 = strData(17)
                .mstrMemo2 = strData(18)
            Else
                ' A disabled item keeps its earlier field values, including mintCopyFlag, so only
                ' mintFlag shows that it was left out.
                .mintFlag = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills an empty date From box with the start date and keeps focus there, so the user sees the
    ''' default before moving on.
    ''' </summary>
    Private Sub txt01日付From_LostFocus(pobjSender As Object, pEventArgs As System.EventArgs) Handles txt01日付From.LostFocus

        'ｴﾗｰﾌﾗｸﾞ初期化
        mblnERR_On = False

        'アクティブコントロールを取得
        mconCONTROL = ActiveControl

        'キャンセルボタン、または、SHIFT+TABで移動する場合、下記処理をしない
        If mblnChk_Cancel = True Or txt01日付From.NnsErrValue = True Then
        Else

            '日付Fromが未入力の場合、値を設定
            If txt01日付From.Text = "" Then
                ' gintSTART_Date is formatted as an eight-digit number with a slash after the
                ' fourth and sixth digits, which also pads a shorter value with leading zeros.
                txt01日付From.Text = Format(gintSTART_Date, "0000/00/00")

                'フォーカス処理
                txt01日付From.Focus()
                'ｴﾗｰﾌﾗｸﾞON
                mblnERR_On = True
            End If

        End If

        'ｷｬﾝｾﾙﾌﾗｸﾞ初期化
        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' Fills an empty date To box with the start date, then checks that From is not later than To
    ''' and shows or clears the message in the function-key panel.
    ''' </summary>
    Private Sub txt01日付To_LostFocus(pobjSender As Object, pEventArgs As System.EventArgs) Handles txt01日付To.LostFocus

        'ｴﾗｰﾌﾗｸﾞ初期化
        mblnERR_On = False

        'アクティブコントロールを取得
        mconCONTROL = ActiveControl

        'キャンセルボタン、または、SHIFT+TABで移動する場合、下記処理をしない
        If mblnChk_Cancel = True Or txt01日付To.NnsErrValue = True Then
        Else

            ' An empty To box receives the same start date as an empty From box, so two blank
            ' boxes become a valid one-day range.
            With txt01日付To

                '日付Toが未入力の場合、値を設定
                If .Text = "" Then
                    ' After the default is filled in, the order check below still runs in the same
                    ' pass, so a From later than the default is reported at once.
                    txt01日付To.Text = Format(gintSTART_Date, "0000/00/00")
                    .Focus()
                    'ｴﾗｰﾌﾗｸﾞON
                    mblnERR_On = True
                End If

                ' The two boxes are compared as text, which matches date order only when both use
                ' the same fixed-width layout as the default format.
                If txt01日付From.Text > txt01日付To.Text Then
                    With gobjCommDB
                        ' The panel message is set only when message 16 can be fetched; otherwise
                        ' the panel is redrawn with whatever text it already held.
                        If .FncGET_MSG(16, 16) = True Then
                            CntFP.mcntFPstrMsg = .mstrMsg_1

                        End If
                        ' The panel is redrawn with argument 5 in both branches, so an earlier
                        ' order error is cleared once the range is valid.
                        CntFP.cntsubFP_Disp(5)

                        txt01日付To.Focus()
                        'ｴﾗｰﾌﾗｸﾞON
                        mblnERR_On = True
                    End With
                Else
                    ' Clearing the message on success keeps a stale error from staying on screen
                    ' after the user corrects the range.
                    CntFP.mcntFPstrMsg = ""
                    CntFP.cntsubFP_Disp(5)
                End If

            End With

        End If

        'ｷｬﾝｾﾙﾌﾗｸﾞ初期化
        mblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' Fills an empty time From box with the start time as hh:mm and keeps focus there; no To-side
    ''' check is made in this handler.
    ''' </summary>
    Private Sub txt02時間From_LostFocus(pobjSender As Object, pEventArgs As System.EventArgs) Handles txt02時間From.LostFocus

        'ｴﾗｰﾌﾗｸﾞ初期化
        mblnERR_On = False

        'アクティブコントロールを取得
        mconCONTROL = ActiveControl

        'キャンセルボタン、または、SHIFT+TABで移動する場合、下記処理をしない
        If mblnChk_Cancel = True Or txt02時間From.NnsErrValue = True Then
        Else

            '時間Fromが未入力の場合、値を設定
            If txt02時間From.Text = "" Then

                ' The start time is padded to six digits and its first four are read as hhmm. For
                ' example, 93000 gives 0930, which is shown as "09:30".
                txt02時間From.Text = Format(CInt(Mid(Format(gintSTART_Time, "000000"), 1, 4)), "00:00")

                ' Focus returns to the box and the error flag is set, as with the date defaults,
                ' so the filled-in value is shown before input goes on.
                txt02時間From.Focus()
                'ｴﾗｰﾌﾗｸﾞON
                mblnERR_On = True
            End If

        End If

        'ｷｬﾝｾﾙﾌﾗｸﾞ初期化
        mblnChk_Cancel = False

    End Sub


#End Region

End Class
