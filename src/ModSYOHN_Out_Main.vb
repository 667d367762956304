Option Strict Off
Option Explicit On

''' <summary>
''' 商品マスタ出力処理 共通モジュール（グローバル変数・定数・構造体・起動処理）
''' </summary>
Public Module ModSYOHN_Out_Main

#Region "構造体・列挙"
    '画面項目定義（XML 各項目）
    Public Structure 項目Data
        ''' <summary>
        ''' The report print form trims this name and uses it as the label for the matching
        ''' condition in gPara基本, under the same index.
        ''' </summary>
        Public mstrName As String
        Public mintFlag As Integer
        Public mintKey As Integer
        Public mintPosX As Integer
        Public mintPosY As Integer
        Public mintIndex As Integer
        Public mintTabStop As Integer
        Public mintHome As Integer
        Public mintOrder As Integer
        Public mintNoteFlag As Integer
        Public mstrNoteContents As String
        Public mintToTxtFlag As Integer
        Public mlngInitFrom As Long
        Public mlngInitTo As Long
        Public mintNnsMaxByte As Integer
        Public mintCopyFlag As Integer
        Public mstrMemo1 As String
        Public mstrMemo2 As String
    End Structure

    'ラジオボタン定義（XML ラジオボタン）
    Public Structure ラジオボタン項目Data
        Public mintFlag As Integer
        Public mstrGbxNm As String
        Public mintRbnFlag1 As Integer
        Public mstrSumNm1 As String
        Public mstrRbnNm1 As String
        Public mintRbnFlag2 As Integer
        Public mstrSumNm2 As String
        Public mstrRbnNm2 As String
        Public mintRbnFlag3 As Integer
        Public mstrSumNm3 As String
        Public mstrRbnNm3 As String
        Public mintRbnFlag4 As Integer
        Public mstrSumNm4 As String
        Public mstrRbnNm4 As String
        Public mintLocationX As Integer
        Public mintLocationY As Integer
        Public mintSizeWidth As Integer
        Public mintSizeHeight As Integer
    End Structure

    '抽出条件
    Public Structure Para基本
        ''' <summary>
        ''' Only entries with this flag set are listed in the report's condition line, as
        ''' "name：From～To" with lngFrom and lngTo printed unformatted.
        ''' </summary>
        Public blnWhereFlag As Boolean
        Public lngFrom As Long
        Public lngTo As Long
    End Structure

    Public Enum enmSTATE_STATUS
        DATA_INPUT = 0
        DATA_DISP = 1
    End Enum
#End Region

#Region "共通オブジェクト"
    Public gobjCommDB As New clsCommDB.mclsCommDB
    ''' <summary>
    ''' Module fields are initialised in declaration order, so gobjCommDB must stay above this line;
    ''' mcnnMate is read once, when the module is first initialised.
    ''' </summary>
    Public gcnnMate As Npgsql.NpgsqlConnection = gobjCommDB.mcnnMate

    Public gobjTenpo As New clsCommDB.clsTENPO.mclsTENPO
    Public gobjDbnri As New clsCommDB.clsDBNRI.mclsDBNRI
    Public gobjBunri As New clsCommDB.clsBUNRI.mclsBUNRI
    Public gobjBumon As New clsCommDB.clsBUMON.mclsBUMON
    Public gobjSiire As New clsCommDB.clsSIIRE.mclsSIIRE
    Public gobjMaker As New clsCommDB.clsMAKER.mclsMAKER
    Public gobjClass As New clsCommDB.clsCLASS.mclsCLASS
    Public gobjSyohn As New clsCommDB.clsSYOHN_KC.mclsSYOHN_KC
    Public gobjTanto As New clsCommDB.clsTANTO.mclsTANTO
    Public gobjRegmf As New clsCommDB.clsREGMF.mclsREGMF
    Public gobjKmf As New clsCommDB.clsKMF.mclsKMF
    Public gobjSname As New clsCommDB.clsSNAME.mclsSNAME
    Public gobjSystm As New clsCommDB.clsSYSTM.mclsSYSTM
    Public gobjEOSCD As New clsCommDB.clsEOSCD.mclsEOSCD

    Public gFrmMs_Get As New clsCommDB.frmMASTER_GET
    Public gFrmモニター明細 As New clsCommDB.Frmモニター明細
    Public gobjPassWord As New clsCommDB.FrmPassWord
    Public gcntFP As cntFkeyPanel86.cntFkeyPanel86
#End Region

#Region "画面・帳票"
    ''' <summary>
    ''' 162 is the highest index the export-flag check reads from gbln有効.
    ''' </summary>
    Public Const gintMax画面項目 As Integer = 162
    ''' <summary>
    ''' A VB bound of 31 gives elements 0 to 31; the report reads only 1 to 31, pairing each with
    ''' gPara基本 at the same index.
    ''' </summary>
    Public gudt項目Data(31) As 項目Data
    Public gudtラジオボタン項目Data(2) As ラジオボタン項目Data
    Public gPara基本(31) As Para基本
    Public gstr帳票ヘッダ項目Data() As String
    ''' <summary>
    ''' Declared without a size, so it is Nothing until it is ReDim'd; indexing it before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Public gbln有効() As Boolean
    Public gbln有効_Syohn_H() As Boolean
    ''' <summary>
    ''' A bound of 62 gives 63 boxes, 0 to 62.
    ''' </summary>
    Public cntTextBox(62) As NnsTextBox.NnsTextBox

    Public gdtbTenpo As New DataTable
    Public gdtbDbnri As New DataTable
    Public gdtbBunri As New DataTable
    Public gdtbBumon As New DataTable
    Public gdtbSiire As New DataTable
    Public gdtbMaker As New DataTable
    Public gdtbClass As New DataTable
    Public gdtbTanto As New DataTable
    Public gdtbRegmf As New DataTable
    Public gdtbSname As New DataTable
    Public gdtbEOSCD As New DataTable
    ''' <summary>
    ''' The report reads this table's DefaultView, so a sort applied in the grid carries over into
    ''' the printed and PDF order.
    ''' </summary>
    Public gDBTable As New DataTable

    'ファンクションキー色
    Public gcolB表示 As Color = Color.LightSkyBlue
    Public gcolF表示 As Color = Color.Black
    Public gcolB即印字 As Color = Color.LightSkyBlue
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.LightGreen
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.LightGreen
    Public gcolFＣＳＶ As Color = Color.Black

    ''' <summary>
    ''' The report form treats every value other than 1 and 2 as PDF.
    ''' </summary>
    Public gintPrintType As Integer                 '1:画面 2:全ページ 3:PDF
    ''' <summary>
    ''' Used both as the report form's caption and as the bold, centred title on each page.
    ''' </summary>
    Public gHeaderTitle As String = ""
    ''' <summary>
    ''' When not empty, it is appended after the range conditions in the report's condition line.
    ''' </summary>
    Public gstrlbl11 As String = ""
#End Region

#Region "プログラム情報"
    Public Const gstrPGMID As String = "SYOHN_Out_KC"
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gblnDBOpen As Boolean
    Public gbln強制終了 As Boolean
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    ''' <summary>
    ''' gintTenpo and gstrTenpoNm are printed together as "店舗：" in each page header.
    ''' </summary>
    Public gintTenpo As Integer
    Public gstrTenpoNm As String = ""
    Public gintTaxFree As Integer
    Public gintEOSCD As Integer
    Public gblnMultiTax As Boolean
#End Region

#Region "初期設定（設定ファイルの写し）"
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstriniプリンター As String
    Public gintIniTotalPage As Integer
#End Region

    Public Sub Main()
        ' Must run before any control is created, or the main form is drawn without visual styles.
        Application.EnableVisualStyles()
        ' Blocks until the main form closes, which ends the program.
        Application.Run(New mFrmSYOHN_Out_KC)
    End Sub

    ''' <summary>T/EOSCD の発注コード（店舗・商品）。無ければ 0。</summary>
    Public Function FncEOSCD_Get(ByVal intTenpo As Integer, ByVal lngSyohn As Long) As Long
        ' Rows.Find needs a two-column primary key on gdtbEOSCD, store first and product second;
        ' without a key it throws MissingPrimaryKeyException.
        Dim drw As DataRow = gdtbEOSCD.Rows.Find(New Object() {intTenpo, lngSyohn})
        If drw Is Nothing Then Return 0
        ' With Option Strict Off, the value is converted to Long late; a DBNull in EOSCD throws
        ' InvalidCastException rather than returning 0.
        Return drw("EOSCD")
    End Function

End Module
