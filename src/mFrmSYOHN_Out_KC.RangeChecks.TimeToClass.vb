Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Extensibility

Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

    '========================================================================================
    'NAME           商品発注
    'NAME           FrmSYOHN_Out_KC
    '１．機能
    '　　発注データ出力を行う
    '２．戻り値
    '
    '３．機能説明
    '
    '４．備考
    '
    '----------------------------------------------------------------------------------------
    '履歴
    '　作成日             2009.06.04          更新日
    '
    '----------------------------------------------------------------------------------------

#Region "入力項目名称"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 時間From・To テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt02時間To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt02時間To.LostFocus

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        'キャンセル処理
        If Not (mblnChk_Cancel Or txt02時間To.NnsErrValue) Then

            'フォーカスの移動
            If Me.txt02時間To.Text = "" Then
                ' An empty To time is filled from the start time, and focus stays here. The first
                ' four characters of gintSTART_Time, padded to six digits, are laid out as hh:mm.
                ' For example, "0830" becomes 830 and then "08:30".
                Me.txt02時間To.Text = Format(CInt(Mid(Format(gintSTART_Time, "000000"), 1, 4)), "00:00")
                Me.txt02時間To.Focus()
                mblnERR_On = True
            End If

            '関連チェック
            If Me.txt02時間From.Text > Me.txt02時間To.Text Then
                ' Reached when the From text is above the To text. The two Text values are
                ' compared as strings. If FncGET_MSG returns False, mcntFPstrMsg keeps its earlier
                ' text and cntsubFP_Disp still shows it.
                With gobjCommDB
                    If .FncGET_MSG(16, 16) = True Then
                        Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                Me.CntFP.cntsubFP_Disp(5)
                Me.txt02時間To.Focus()
                mblnERR_On = True
            Else
                ' A valid range clears the message line, including a message left there by another
                ' field's check.
                Me.CntFP.mcntFPstrMsg = ""
                Me.CntFP.cntsubFP_Disp(5)
            End If
        End If

        ' Reset even when the checks were skipped, so a cancel request covers only one lost focus.
        mblnChk_Cancel = False

    End Sub
#End Region

#Region "店舗コードFrom"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 店舗コードFrom テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt03店舗From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt03店舗From.LostFocus

        ' Runs when the store From field loses focus. An empty field gets the default From code
        ' from gudt項目Data(C_店舗) and keeps focus. Any other value is looked up in gdtbTenpo to show
        ' the store name. A code that is not in the master only blanks the name and is not treated
        ' as an error. This is the only From handler here that also writes to globals: gintTenpo
        ' and gstrTenpoNm.
        Dim int03店舗From As Integer
        Dim KeyTenpo(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl


        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            ' The code and name come straight from the help screen. The store lookup is skipped,
            ' so gintTenpo and gstrTenpoNm are not updated on this path.
            txt03店舗From.Text = mstrCd
            lbl03店舗NmFrom.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt03店舗From.NnsErrValue) Then

            '1.必須チェック
            '2.存在チェック
            If Me.txt03店舗From.Text = "" Then                                                      '必須チェック
                ' mlngInitFrom is converted to text for the box. Focus() sends focus back to this
                ' field, and mblnERR_On marks the check as failed.
                Me.txt03店舗From.Text = gudt項目Data(C_店舗).mlngInitFrom
                Me.txt03店舗From.Focus()
                mblnERR_On = True
            Else
                '
                int03店舗From = CInt(Mid(Me.txt03店舗From.Text, 1, 5))
                KeyTenpo(0) = int03店舗From                                                             '存在チェック
                ' gintTenpo is set before the lookup, so it holds the code even when no store
                ' matches. gstrTenpoNm changes only on a match, so after a miss it keeps the name
                ' from an earlier check.
                gintTenpo = int03店舗From
                ' Rows.Find needs a primary key on gdtbTenpo. The one-element key array matches a
                ' single-column key. Find returns Nothing when no row has that code.
                Dim drTenpo As DataRow = gdtbTenpo.Rows.Find(KeyTenpo)
                ' A missing code only blanks the name. mblnERR_On stays False, so focus is free to
                ' move on.
                If drTenpo Is Nothing Then
                    Me.lbl03店舗NmFrom.Text = ""
                    If Me.txt03店舗From.Text = "0" Then
                        Me.lbl03店舗NmFrom.Text = ""
                    End If
                Else
                    Me.lbl03店舗NmFrom.Text = drTenpo.Item("NM").ToString()
                    gstrTenpoNm = drTenpo.Item("NM").ToString()
                End If
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '-----------------------------------------------------------------------------
    '	<summary>
    '	 店舗コードTo テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt03店舗To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt03店舗To.LostFocus

        ' Runs when the store To field loses focus. It takes the same steps as the From side,
        ' using the To default. It then compares From with To. That comparison sits outside the
        ' cancel branch. It therefore also runs after a return from help and when the cancel flag
        ' or NnsErrValue is set.
        Dim KeyTenpo(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt03店舗To.Text = mstrCd
            lbl03店舗NmTo.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt03店舗To.NnsErrValue) Then

            'フォーカスの移動
            If Me.txt03店舗To.Text = "" Then
                ' mlngInitTo is converted to text. Focus stays on the To field, yet the range
                ' comparison below still runs against the filled-in default.
                Me.txt03店舗To.Text = gudt項目Data(C_店舗).mlngInitTo
                Me.txt03店舗To.Focus()
                mblnERR_On = True
            Else
                '
                KeyTenpo(0) = CInt(Mid(Me.txt03店舗To.Text, 1, 5))
                Dim drTenpo As DataRow = gdtbTenpo.Rows.Find(KeyTenpo)
                If drTenpo Is Nothing Then
                    Me.lbl03店舗NmTo.Text = ""
                    If Me.txt03店舗To.Text = "99999" Then
                        Me.lbl03店舗NmTo.Text = ""
                    End If
                Else
                    Me.lbl03店舗NmTo.Text = drTenpo.Item("NM").ToString()
                End If
            End If
        End If

        '関連チェック
        If Val(Me.txt03店舗From.Text) > Val(Me.txt03店舗To.Text) Then
            ' If FncGET_MSG returns False, the earlier mcntFPstrMsg text is shown again. Focus
            ' then goes back to the To field.
            With gobjCommDB
                If .FncGET_MSG(16, 16) = True Then
                    Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            Me.CntFP.cntsubFP_Disp(5)
            Me.txt03店舗To.Focus()
            mblnERR_On = True
        Else
            ' A valid store range clears the message line, including a message from another field.
            Me.CntFP.mcntFPstrMsg = ""
            Me.CntFP.cntsubFP_Disp(5)
        End If

        mblnChk_Cancel = False

    End Sub
#End Region

#Region "大分類"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 大分類コードFrom テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt04大分類From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt04大分類From.LostFocus

        ' Runs when the 大分類 From field loses focus. It takes the same steps
        ' as the store From check, using gdtbDbnri, the gudt項目Data(C_大分類) defaults and four-character
        ' codes. No global is updated.
        Dim KeyDaibunrui(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt04大分類From.Text = mstrCd
            lbl04大分類NmFrom.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt04大分類From.NnsErrValue) Then

            '1.必須チェック
            '2.存在チェック
            If Me.txt04大分類From.Text = "" Then                                                   '必須チェック
                Me.txt04大分類From.Text = gudt項目Data(C_大分類).mlngInitFrom
                Me.txt04大分類From.Focus()
                mblnERR_On = True
            Else
                '
                KeyDaibunrui(0) = CInt(Mid(Me.txt04大分類From.Text, 1, 4)) '存在チェック
                Dim drDbnri As DataRow = gdtbDbnri.Rows.Find(KeyDaibunrui)
                If drDbnri Is Nothing Then
                    Me.lbl04大分類NmFrom.Text = ""
                    If Me.txt04大分類From.Text = "0" Then
                        Me.lbl04大分類NmFrom.Text = ""
                    End If
                Else
                    Me.lbl04大分類NmFrom.Text = drDbnri.Item("NM").ToString()
                End If
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '-----------------------------------------------------------------------------
    '	<summary>
    '	 大分類コードTo テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt04大分類To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt04大分類To.LostFocus

        ' Runs when the 大分類 To field loses focus. It takes the same steps as the store To check,
        ' using gdtbDbnri and the gudt項目Data(C_大分類) To default. The From/To comparison also runs
        ' outside the cancel branch.
        Dim KeyDaibunrui(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt04大分類To.Text = mstrCd
            lbl04大分類NmTo.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt04大分類To.NnsErrValue) Then

            'フォーカスの移動
            If Me.txt04大分類To.Text = "" Then
                Me.txt04大分類To.Text = gudt項目Data(C_大分類).mlngInitTo
                Me.txt04大分類To.Focus()
                mblnERR_On = True
            Else
                '
                KeyDaibunrui(0) = CInt(Mid(Me.txt04大分類To.Text, 1, 4))
                Dim drDbnri As DataRow = gdtbDbnri.Rows.Find(KeyDaibunrui)
                If drDbnri Is Nothing Then
                    Me.lbl04大分類NmTo.Text = ""
                    If Me.txt04大分類To.Text = "9999" Then
                        Me.lbl04大分類NmTo.Text = ""
                    End If
                Else
                    Me.lbl04大分類NmTo.Text = drDbnri.Item("NM").ToString()
                End If
            End If
        End If

        '関連チェック
        If Val(Me.txt04大分類From.Text) > Val(Me.txt04大分類To.Text) Then
            With gobjCommDB
                If .FncGET_MSG(16, 16) = True Then
                    Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            Me.CntFP.cntsubFP_Disp(5)
            Me.txt04大分類To.Focus()
            mblnERR_On = True
        Else
            Me.CntFP.mcntFPstrMsg = ""
            Me.CntFP.cntsubFP_Disp(5)
        End If

        mblnChk_Cancel = False

    End Sub
#End Region

#Region "分類"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 分類コードFrom テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt05分類From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt05分類From.LostFocus

        ' Runs when the 分類 From field loses focus. It takes the same steps as the store From
        ' check, using gdtbBunri, the gudt項目Data(C_分類) defaults and four-character codes. A code that
        ' is not found only blanks the name.
        Dim KeyBunrui(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl


        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt05分類From.Text = mstrCd
            lbl05分類NmFrom.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt05分類From.NnsErrValue) Then

            '1.必須チェック
            '2.存在チェック
            If Me.txt05分類From.Text = "" Then                                                      '必須チェック
                Me.txt05分類From.Text = gudt項目Data(C_分類).mlngInitFrom
                Me.txt05分類From.Focus()
                mblnERR_On = True
            Else
                '
                KeyBunrui(0) = CInt(Mid(Me.txt05分類From.Text, 1, 4))
                Dim drBunri As DataRow = gdtbBunri.Rows.Find(KeyBunrui)
                If drBunri Is Nothing Then
                    Me.lbl05分類NmFrom.Text = ""
                    If Me.txt05分類From.Text = "0" Then
                        Me.lbl05分類NmFrom.Text = ""
                    End If
                Else
                    Me.lbl05分類NmFrom.Text = drBunri.Item("NM").ToString()
                End If
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '-----------------------------------------------------------------------------
    '	<summary>
    '	 分類コードTo テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt05分類To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt05分類To.LostFocus

        ' Runs when the 分類 To field loses focus. It takes the same steps as the store To check,
        ' using gdtbBunri and the gudt項目Data(C_分類) To default. The range comparison runs even when
        ' the checks above were skipped.
        Dim KeyBunrui(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt05分類To.Text = mstrCd
            lbl05分類NmTo.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt05分類To.NnsErrValue) Then

            'フォーカスの移動
            If Me.txt05分類To.Text = "" Then
                Me.txt05分類To.Text = gudt項目Data(C_分類).mlngInitTo
                Me.txt05分類To.Focus()
                mblnERR_On = True
            Else
                '
                KeyBunrui(0) = CInt(Mid(Me.txt05分類To.Text, 1, 4))
                Dim drBunri As DataRow = gdtbBunri.Rows.Find(KeyBunrui)
                If drBunri Is Nothing Then
                    Me.lbl05分類NmTo.Text = ""
                    If Me.txt05分類To.Text = "9999" Then
                        Me.lbl05分類NmTo.Text = ""
                    End If
                Else
                    Me.lbl05分類NmTo.Text = drBunri.Item("NM").ToString()
                End If
            End If
        End If

        '関連チェック
        If Val(Me.txt05分類From.Text) > Val(Me.txt05分類To.Text) Then
            With gobjCommDB
                If .FncGET_MSG(16, 16) = True Then
                    Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            Me.CntFP.cntsubFP_Disp(5)
            Me.txt05分類To.Focus()
            mblnERR_On = True
        Else
            Me.CntFP.mcntFPstrMsg = ""
            Me.CntFP.cntsubFP_Disp(5)
        End If

        mblnChk_Cancel = False

    End Sub
#End Region

#Region "部門"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 部門番号From テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt06部門From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt06部門From.LostFocus

        ' Runs when the 部門 From field loses focus. It takes the same steps as the store From
        ' check, using gdtbBumon, the gudt項目Data(C_部門) defaults and four-character codes.
        Dim KeyBumon(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt06部門From.Text = mstrCd
            lbl06部門NmFrom.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt06部門From.NnsErrValue) Then

            '1.必須チェック
            '2.存在チェック
            If Me.txt06部門From.Text = "" Then                                                      '必須チェック
                Me.txt06部門From.Text = gudt項目Data(C_部門).mlngInitFrom
                Me.txt06部門From.Focus()
                mblnERR_On = True
            Else
                '
                KeyBumon(0) = CInt(Mid(Me.txt06部門From.Text, 1, 4))
                Dim drBumon As DataRow = gdtbBumon.Rows.Find(KeyBumon)
                If drBumon Is Nothing Then
                    Me.lbl06部門NmFrom.Text = ""
                    If Me.txt06部門From.Text = "0" Then
                        Me.lbl06部門NmFrom.Text = ""
                    End If
                Else
                    Me.lbl06部門NmFrom.Text = drBumon.Item("NM").ToString()
                End If
            End If
        End If

        mblnChk_Cancel = False

    End Sub

    '-----------------------------------------------------------------------------
    '	<summary>
    '	 部門番号To テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt06部門To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt06部門To.LostFocus

        ' Runs when the 部門 To field loses focus. It takes the same steps as the store To check,
        ' using gdtbBumon and the gudt項目Data(C_部門) To default. The range comparison runs outside the
        ' cancel branch.
        Dim KeyBumon(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt06部門To.Text = mstrCd
            lbl06部門NmTo.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt06部門To.NnsErrValue) Then

            'フォーカスの移動
            If Me.txt06部門To.Text = "" Then
                Me.txt06部門To.Text = gudt項目Data(C_部門).mlngInitTo
                Me.txt06部門To.Focus()
                mblnERR_On = True
            Else
                '
                KeyBumon(0) = CInt(Mid(Me.txt06部門To.Text, 1, 4))
                Dim drBumon As DataRow = gdtbBumon.Rows.Find(KeyBumon)
                If drBumon Is Nothing Then
                    Me.lbl06部門NmTo.Text = ""
                    If Me.txt06部門To.Text = "9999" Then
                        Me.lbl06部門NmTo.Text = ""
                    End If
                Else
                    Me.lbl06部門NmTo.Text = drBumon.Item("NM").ToString()
                End If
            End If
        End If

        '関連チェック
        If Val(Me.txt06部門From.Text) > Val(Me.txt06部門To.Text) Then
            With gobjCommDB
                If .FncGET_MSG(16, 16) = True Then
                    Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            Me.CntFP.cntsubFP_Disp(5)
            Me.txt06部門To.Focus()
            mblnERR_On = True
        Else
            Me.CntFP.mcntFPstrMsg = ""
            Me.CntFP.cntsubFP_Disp(5)
        End If

        mblnChk_Cancel = False

    End Sub
#End Region

#Region "仕入先"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 仕入先コードFrom テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt07仕入From_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt07仕入From.LostFocus

        ' Runs when the supplier From field loses focus. It takes the same steps as the store From
        ' check, using gdtbSiire and the gudt項目Data(C_仕入) defaults. Codes here are read up to six
        ' characters.
        Dim KeySiire(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt07仕入From.Text = mstrCd
            lbl07仕入NmFrom.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt07仕入From.NnsErrValue) Then

            '1.必須チェック
            '2.存在チェック
            If Me.txt07仕入From.Text = "" Then                                                      '必須チェック
                Me.txt07仕入From.Text = gudt項目Data(C_仕入).mlngInitFrom
                Me.txt07仕入From.Focus()
                mblnERR_On = True
            Else
                '
                KeySiire(0) = CInt(Mid(Me.txt07仕入From.Text, 1, 6))
                Dim drSiire As DataRow = gdtbSiire.Rows.Find(KeySiire)
                If drSiire Is Nothing Then
                    Me.lbl07仕入NmFrom.Text = ""
                    If Me.txt07仕入From.Text = "0" Then
                        Me.lbl07仕入NmFrom.Text = ""
                    End If
                Else
                    Me.lbl07仕入NmFrom.Text = drSiire.Item("NM").ToString()
                End If
            End If
        End If

        mblnChk_Cancel = False

    End Sub


    '-----------------------------------------------------------------------------
    '	<summary>
    '	 仕入先コードTo テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt07仕入To_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt07仕入To.LostFocus

        ' Runs when the supplier To field loses focus. It takes the same steps as the store To
        ' check, using gdtbSiire and the gudt項目Data(C_仕入) To default. The range comparison runs
        ' outside the cancel branch.
        Dim KeySiire(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt07仕入To.Text = mstrCd
            lbl07仕入NmTo.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt07仕入To.NnsErrValue) Then

            'フォーカスの移動
            If Me.txt07仕入To.Text = "" Then
                Me.txt07仕入To.Text = gudt項目Data(C_仕入).mlngInitTo
                Me.txt07仕入To.Focus()
                mblnERR_On = True
            Else
                '
                KeySiire(0) = CInt(Mid(Me.txt07仕入To.Text, 1, 6))
                Dim drSiire As DataRow = gdtbSiire.Rows.Find(KeySiire)
                If drSiire Is Nothing Then
                    Me.lbl07仕入NmTo.Text = ""
                    If Me.txt07仕入To.Text = "999999" Then
                        Me.lbl07仕入NmTo.Text = ""
                    End If
                Else
                    Me.lbl07仕入NmTo.Text = drSiire.Item("NM").ToString()
                End If
            End If
        End If

        '関連チェック
        If Val(Me.txt07仕入From.Text) > Val(Me.txt07仕入To.Text) Then
            With gobjCommDB
                If .FncGET_MSG(16, 16) = True Then
                    Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            Me.CntFP.cntsubFP_Disp(5)
            Me.txt07仕入To.Focus()
            mblnERR_On = True
        Else
            Me.CntFP.mcntFPstrMsg = ""
            Me.CntFP.cntsubFP_Disp(5)
        End If

        mblnChk_Cancel = False

    End Sub
#End Region

#Region "メーカー"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 メーカーコードFrom テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt08メーカーFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt08メーカーFrom.LostFocus

        ' Runs when the maker From field loses focus. It takes the same steps as the store From
        ' check, using gdtbMaker and the gudt項目Data(C_メーカー) defaults. Codes here are read up to nine
        ' characters.
        Dim KeyMaker(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt08メーカーFrom.Text = mstrCd
            lbl08メーカーNmFrom.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt08メーカーFrom.NnsErrValue) Then

            '1.必須チェック
            '2.存在チェック
            If Me.txt08メーカーFrom.Text = "" Then                                                      '必須チェック
                Me.txt08メーカーFrom.Text = gudt項目Data(C_メーカー).mlngInitFrom
                Me.txt08メーカーFrom.Focus()
                mblnERR_On = True
            Else
                '
                KeyMaker(0) = CInt(Mid(Me.txt08メーカーFrom.Text, 1, 9))
                Dim drMaker As DataRow = gdtbMaker.Rows.Find(KeyMaker)
                If drMaker Is Nothing Then
                    Me.lbl08メーカーNmFrom.Text = ""
                    If Me.txt08メーカーFrom.Text = "0" Then
                        Me.lbl08メーカーNmFrom.Text = ""
                    End If
                Else
                    Me.lbl08メーカーNmFrom.Text = drMaker.Item("NM").ToString()
                End If
            End If
        End If

        mblnChk_Cancel = False

    End Sub


    '-----------------------------------------------------------------------------
    '	<summary>
    '	 メーカーコードTo テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt08メーカーTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt08メーカーTo.LostFocus

        ' Runs when the maker To field loses focus. It takes the same steps as the store To check,
        ' using gdtbMaker and the gudt項目Data(C_メーカー) To default. The range comparison runs outside the
        ' cancel branch.
        Dim KeyMaker(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt08メーカーTo.Text = mstrCd
            lbl08メーカーNmTo.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt08メーカーTo.NnsErrValue) Then

            'フォーカスの移動
            If Me.txt08メーカーTo.Text = "" Then
                Me.txt08メーカーTo.Text = gudt項目Data(C_メーカー).mlngInitTo
                Me.txt08メーカーTo.Focus()
                mblnERR_On = True
            Else
                '
                KeyMaker(0) = CInt(Mid(Me.txt08メーカーTo.Text, 1, 9))
                Dim drMaker As DataRow = gdtbMaker.Rows.Find(KeyMaker)
                If drMaker Is Nothing Then
                    Me.lbl08メーカーNmTo.Text = ""
                    If Me.txt08メーカーTo.Text = "999999999" Then
                        Me.lbl08メーカーNmTo.Text = ""
                    End If
                Else
                    Me.lbl08メーカーNmTo.Text = drMaker.Item("NM").ToString()
                End If
            End If
        End If

        '関連チェック
        If Val(Me.txt08メーカーFrom.Text) > Val(Me.txt08メーカーTo.Text) Then
            With gobjCommDB
                If .FncGET_MSG(16, 16) = True Then
                    Me.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            Me.CntFP.cntsubFP_Disp(5)
            Me.txt08メーカーTo.Focus()
            mblnERR_On = True
        Else
            Me.CntFP.mcntFPstrMsg = ""
            Me.CntFP.cntsubFP_Disp(5)
        End If

        mblnChk_Cancel = False

    End Sub
#End Region

#Region "クラス"
    '-----------------------------------------------------------------------------
    '	<summary>
    '	 クラスコードFrom テキスト LostFocusイベント
    '	</summary>
    '	<remarks>
    '	</remarks>
    '-----------------------------------------------------------------------------
    Private Sub txt09クラスFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt09クラスFrom.LostFocus

        ' Runs when the class From field loses focus. It takes the same steps as the store From
        ' check, using gdtbClass, the gudt項目Data(C_クラス) defaults and four-character codes.
        Dim KeyClass(0) As Object

        mblnERR_On = False
        mconCONTROL = Me.ActiveControl

        'フォーカスの移動
        '---------------------------------------------------------------------------
        'ヘルプから戻った場合の処理
        'mintHomeFlagは、ToolStripButtonCommon_F01_Click内でtrueとする
        If mintHomeFlag = 1 Then
            txt09クラスFrom.Text = mstrCd
            lbl09クラスNmFrom.Text = mstrNm
            mintHomeFlag = 0
        '---------------------------------------------------------------------------

        'キャンセル処理
        ElseIf Not (mblnChk_Cancel Or txt09クラスFrom.NnsErrValue) Then

            '1.必須チェック
            '2.存在チェック
            If Me.txt09クラスFrom.Text = "" Then                                                      '必須チェック
                Me.txt09クラスFrom.Text = gudt項目Data(C_クラス).mlngInitFrom
                Me.txt09クラスFrom.Focus()
                mblnERR_On = True
            Else
                '
                KeyClass(0) = CInt(Mid(Me.txt09クラスFrom.Text, 1, 4))
                Dim drClass As DataRow = gdtbClass.Rows.Find(KeyClass)
                If drClass Is Nothing Then
                    Me.lbl09クラスNmFrom.Text = ""
                    If Me.txt09クラスFrom.Text = "0" Then
                        Me.lbl09クラスNmFrom.Text = ""
                    End If
                Else
                    Me.lbl09クラスNmFrom.Text = drClass.Item("NM").ToString()
                End If
            End If
        End If

        mblnChk_Cancel = False

    End Sub


#End Region

End Class
