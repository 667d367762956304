Public Class FrmSYOHN_Out_KC_設定

#Region "変数定義"
    ''' <summary>
    ''' Indexed by function key number 1 to 24. The loop in the Shown handler does not copy index 0.
    ''' </summary>
    Private Fkey(24) As Boolean                             'ｷｰのイベント発生許可フラグ（使える：TRUE,使えない:FALSE)
    Private Const F終了 = 1                                 '　F1:終了ボタン押下
    Private Const F中止 = 3                                 '　F3:中止ボタン押下
    Private Const F実行 = 12                                '　F12:実行ボタン押下

#End Region

#Region "フォームコントロール関連 "

#Region "Fファンクションキーイベント　押下時"
    'Fキーイベント実行
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        '各ボタンが押された場合の処理
        Select Case e
            Case F終了                             ' F1 終了
                Me.Close()

            Case F中止                             ' F3 中止

            Case F実行                             'F12 実行

        End Select
    End Sub
#End Region

#Region "キーダウン "
    'キー入力のイベント　キーダウン
    Private Sub FrmSYOHN_Out_KC_設定_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        'ファンクションキー別の処理
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12 Then
            ' Keys.F1 to Keys.F12 are consecutive, so this gives the key number: F12 becomes 12.
            ' F13 and above are not passed on.
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
        End If
    End Sub
#End Region

#Region "画面ロード"
    ''' <summary>
    ''' Runs on Shown rather than Load, so the key panel is drawn before the password dialog opens.
    ''' </summary>
    Private Sub FrmSYOHN_Out_KC_設定_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim i As Integer

        'キーの初期化
        CntFP.mcntFP_Init()

        CntFP.mcntFPintF_FUNC(0) = True

        'ファンクションキー使用許可
        CntFP.mcntFPintF_FUNC(F終了) = True                                '1 終了
        'ファンクションキーの機能名称の表示
        CntFP.mcntFPstrL_NAME(F終了) = "F" & F終了
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = Color.LightCoral                     'キーの背景色変更（F1:終了）
        CntFP.mcntFPcolFColor(F終了) = Color.Black                          'キーの文字色変更（F1:終了）

        'ファンクションキー使用許可
        CntFP.mcntFPintF_FUNC(F中止) = True                                '3 中止
        'ファンクションキーの機能名称の表示
        CntFP.mcntFPstrL_NAME(F中止) = "F" & F中止
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = Color.LightPink                       'キーの背景色変更（F3:中止）
        CntFP.mcntFPcolFColor(F中止) = Color.Red                              'キーの文字色変更（F3:中止）

        'ファンクションキー使用許可
        CntFP.mcntFPintF_FUNC(F実行) = True                                '12 実行
        'ファンクションキーの機能名称の表示
        CntFP.mcntFPstrL_NAME(F実行) = "F" & F実行
        CntFP.mcntFPstrB_NAME(F実行) = "実行"
        CntFP.mcntFPcolBColor(F実行) = Color.WhiteSmoke                       'キーの背景色変更（F12:実行）
        CntFP.mcntFPcolFColor(F実行) = Color.DarkGreen                        'キーの文字色変更（F12:実行）

        'ファンクションキーの状態を退避
        For i = 1 To 24
            ' Taken after all the keys are set, so the snapshot records F1, F3 and F12 as enabled.
            Fkey(i) = CntFP.mcntFPintF_FUNC(i)
        Next i
        CntFP.cntsubFP_Disp(1)

        Call sub処理開始()
        Exit Sub

    End Sub
#End Region

#End Region

#Region "処理開始"
    ''' <summary>
    ''' Any value other than gintIniSuperPassWord closes the form. The comparison is numeric.
    ''' </summary>
    Private Sub sub処理開始()

        'パスワード入力-----------------------------------------
        'パスワードフォームの表示
        gobjPassWord.ShowDialog()
        ' The designer starts the form disabled; once the password is in it is enabled, to be used or closed.
        Me.Enabled = True
        ' Mono marks a window made while disabled as taking no keyboard input and keeps that mark: make it anew.
        Me.RecreateHandle()
        'パスワードエラーの場合終了の旨のメッセージを出し、処理を終了
        If gobjPassWord.mintPassWord <> gintIniSuperPassWord Then
            MsgBox("パスワードが違います。処理を終了します。")
            ' Called from within Shown, so the form has already appeared once before it closes.
            Me.Close()
        End If

        Exit Sub
    End Sub
#End Region

End Class
