' Declares the fields of a Windows Forms form that collects a set of From/To range selections and
' holds the values passed between it and its caller. Each selection is a pair of combo boxes
' ending in _F and _T, set beside two group boxes, eight radio buttons in _1/_2 pairs and a
' function-key panel. Code outside the form sets the public In fields, and the public Out fields
' carry a code, a name and a flag back. Private fields hold query fragments, search state, saved
' control positions and fixed layout offsets that line each To column up with its From column.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization
Imports System.Text
Imports AR = GrapeCity.ActiveReports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 必要なデザイナー変数です。
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' There are seven pairs, and each _F box has a _T partner with the same prefix.
    ''' </summary>
    Friend WithEvents cbo03店舗_F As System.Windows.Forms.ComboBox
    Friend WithEvents cbo03店舗_T As System.Windows.Forms.ComboBox
    Friend WithEvents cbo06部門_F As System.Windows.Forms.ComboBox
    Friend WithEvents cbo06部門_T As System.Windows.Forms.ComboBox
    Friend WithEvents cbo08メーカー_F As System.Windows.Forms.ComboBox
    Friend WithEvents cbo08メーカー_T As System.Windows.Forms.ComboBox
    Friend WithEvents cbo09クラス_F As System.Windows.Forms.ComboBox
    Friend WithEvents cbo09クラス_T As System.Windows.Forms.ComboBox
    Friend WithEvents cbo04大分類_F As System.Windows.Forms.ComboBox
    Friend WithEvents cbo04大分類_T As System.Windows.Forms.ComboBox
    Friend WithEvents cbo05分類_F As System.Windows.Forms.ComboBox
    Friend WithEvents cbo05分類_T As System.Windows.Forms.ComboBox
    Friend WithEvents cbo07仕入_F As System.Windows.Forms.ComboBox
    Friend WithEvents cbo07仕入_T As System.Windows.Forms.ComboBox
    Friend WithEvents gbxMain1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbxMain2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons are named in pairs n_1 and n_2, for n from 1 to 4.
    ''' </summary>
    Friend WithEvents rbn4_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl07仕入Note As System.Windows.Forms.Label
    Friend WithEvents rbn4_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents CntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents pnlHead As System.Windows.Forms.Panel

#Region "クラス変数宣言"
    '出力用Ｆｒｏｍ内から参照される為の変数
    Public mblnIn有効() As Boolean
    ''' <summary>
    ''' These are Public so that callers can set them before the form is used. mblnIn有効 is declared
    ''' without a size, so it stays Nothing until an array is assigned to it.
    ''' </summary>
    Public mintInMode As Integer
    Public mintInKaisya As Integer                              '会社が特定の会社の場合は、設定２が「１」となり、その他は「０」
    Public mintInMaster As Integer
    Public mintInTenpo As Integer
    Public mintSyohnTenpoLock As Integer

    ''' <summary>
    ''' Public results read back from the form: a Long code, its String name and a Boolean flag.
    ''' </summary>
    Public mlngOutCD As Long
    Public mstrOutNM As String
    Public mblnOutFlag As Boolean

    '情報保持用パラメータ
    Private mstrXml画面定義_File As String

    '帳票項目情報

    'ファンクションキー用(End)
    Private mblnChk_Cancel As Boolean                           'チェック結果="ｷｬﾝｾﾙ"なら、TRUE
    Private mblnERR_On As Boolean                                 '入力画面表示かデータグリッド表示かをフラグ
    Private mblnFButton_On As Boolean                            'F7ボタン押下中チェック用

    'クエリ文字列
    Private mstrSQL As String
    ''' <summary>
    ''' Separate String fields that hold the main, Where and Order parts of a query apart from
    ''' mstrSQL.
    ''' </summary>
    Private mstrSQL_Main As String
    Private mstrSQL_Where As String
    Private mstrSQL_Order As String
    'コードとコード名を保存する文字
    Private mstrCd As String
    Private mstrNm As String
    'レコードカウント用
    'ホームポジション(1:区分グリッド 2:実行ボタン)

    'その他
    Private mTxtBox As NnsTextBox.NnsTextBox
    ''' <summary>
    ''' This private field is distinct from the public mblnOutFlag despite the similar name, and
    ''' setting one does not change the other.
    ''' </summary>
    Private mblOutFlag As Boolean

    ''' <summary>
    ''' Search state: an Integer mode plus two search strings.
    ''' </summary>
    Private mintSearchMode As Integer
    Private mstrSearch1 As String
    Private mstrSearch2 As String
    Private mblnDataGridSet As Boolean                    'データグリッドが設定済みならTrue

    'ファンクション定義
    Private Const F終了 = 1
    ''' <summary>
    ''' Function key numbers run from 1 to 17 with gaps, so each key is reached through its own
    ''' constant and not by position.
    ''' </summary>
    Private Const F中止 = 3
    Private Const F印刷 = 5
    Private Const F即印刷 = 6
    Private Const FＰＤＦ = 7
    Private Const FＣＳＶ = 8
    Private Const F検索 = 11
    Private Const F選択 = 12
    Private Const F担当 = 13
    Private Const F設定 = 17

    'データグリッドのカラム定義
    Private Const C_タイトル = 0
    ''' <summary>
    ''' Grid column indexes are not contiguous. 10, 14, 15 and 18 to 21 have no constant here, so a
    ''' column number cannot be found by counting these lines.
    ''' </summary>
    Private Const C_日付 = 1
    Private Const C_時間 = 2
    Private Const C_店舗 = 3
    Private Const C_大分類 = 4
    Private Const C_分類 = 5
    Private Const C_部門 = 6
    Private Const C_仕入 = 7
    Private Const C_メーカー = 8
    Private Const C_クラス = 9
    Private Const C_担当 = 11
    Private Const C_顧客 = 12
    Private Const C_客層 = 13
    Private Const C_棚番号 = 16
    Private Const C_端末番号 = 17
    Private Const C_委託 = 22

    Public Const C_ラジオボタン1 = 1                      'ラジオボタン１を押下したときの値
    Public Const C_ラジオボタン2 = 2                      'ラジオボタン２を押下したときの値

    ''' <summary>
    ''' Two Integer codes, 0 and 1. Unlike the function and column constants above, they carry an
    ''' explicit As Integer.
    ''' </summary>
    Private Const C_基本 As Integer = 0                   '基本
    Private Const C_バラ As Integer = 1                   'バラ


    ''' <summary>
    ''' Integer forms of the two states: 1 for 有効 and 0 for 無効.
    ''' </summary>
    Private Const C_有効 As Integer = 1
    Private Const C_無効 As Integer = 0

    Private intTag As Integer
    ''' <summary>
    ''' Each Left/Size pair is kept per row name: Class, Maker, Siire, Bunri, Dbnri and Tenpo here,
    ''' and Bumon further down.
    ''' </summary>
    Private intSaveClassLeft As Integer
    Private intSaveClassSize As Integer

    Private intSaveMakerLeft As Integer
    Private intSaveMakerSize As Integer

    Private intSaveSiireLeft As Integer
    Private intSaveSiireSize As Integer

    Private intSaveBunriLeft As Integer
    Private intSaveBunriSize As Integer

    Private intSaveDbnriLeft As Integer
    Private intSaveDbnriSize As Integer

    Private intSaveTenpoLeft As Integer
    Private intSaveTenpoSize As Integer

    ''' <summary>
    ''' Horizontal offsets for one row: From text, From combo, From name, the Kara separator, then
    ''' the To side. Each To offset sits about 326 to the right of its From counterpart:
    ''' 448-121=327, 549-223=326 and 570-244=326.
    ''' </summary>
    Private Const C_Left_FrTx As Integer = 121
    Private Const C_Left_FrCm As Integer = 223
    Private Const C_Left_FrNm As Integer = 244
    Private Const C_Left_Kara As Integer = 426
    Private Const C_Left_ToTx As Integer = 448
    Private Const C_Left_ToCm As Integer = 549
    Private Const C_Left_ToNm As Integer = 570

    ''' <summary>
    ''' A fixed Top value of 22, the only vertical constant beside the horizontal ones above.
    ''' </summary>
    Private Const C_Top_Note As Integer = 22

    Private intStartLine As Integer
    Private intEndLine As Integer

#End Region

    ''' <summary>
    ''' This pair is declared outside the region, but it is one of the Save Left/Size pairs, here
    ''' for the Bumon row.
    ''' </summary>
    Private intSaveBumonLeft As Integer
    Private intSaveBumonSize As Integer

End Class
