' Stand-in for the maker's master classes of clsCommDB (not served by any registry): each loads its
' PostgreSQL table for one company, or looks up one row by its key.
Imports Npgsql

Namespace clsCommDB

    ''' <summary>マスタ共通：会社の全行をコード・名称で読む。</summary>
    Public MustInherit Class clsMaster
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As New mclsCommDB
        Public mintKAISYA As Integer

        Protected Overridable ReadOnly Property mstrSQL_Index As String

        Public Function fncSQL_DataTable_Index_Get(ByVal dtb As DataTable) As Boolean
            Return mobjcommDB.fncSQL_Fill(mstrSQL_Index, dtb, New NpgsqlParameter("kaisya", mintKAISYA))
        End Function

        ''' <summary>1行を読む。無ければ Nothing。</summary>
        Protected Function fncRow_Get(ByVal strSQL As String, ParamArray pars() As NpgsqlParameter) As DataRow
            Dim dtb As New DataTable
            If mobjcommDB.fncSQL_Fill(strSQL, dtb, pars) AndAlso dtb.Rows.Count > 0 Then Return dtb.Rows(0)
            Return Nothing
        End Function
    End Class

    Namespace clsTENPO
        Public Class mclsTENPO
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM TENPO WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsDBNRI
        Public Class mclsDBNRI
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM DBNRI WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsBUNRI
        Public Class mclsBUNRI
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM BUNRI WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsBUMON
        Public Class mclsBUMON
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM BUMON WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsSIIRE
        Public Class mclsSIIRE
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM SIIRE WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsMAKER
        Public Class mclsMAKER
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM MAKER WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsCLASS
        Public Class mclsCLASS
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM CLASS WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsTANTO
        Public Class mclsTANTO
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT CD, NM FROM TANTO WHERE KAISYA = @kaisya ORDER BY CD"
        End Class
    End Namespace

    Namespace clsREGMF
        Public Class mclsREGMF
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT TENPO, CD, NM FROM REGMF WHERE KAISYA = @kaisya ORDER BY TENPO, CD"
        End Class
    End Namespace

    Namespace clsEOSCD
        Public Class mclsEOSCD
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT TENPO, JAN, SIIRE, EOSCD FROM EOSCD WHERE KAISYA = @kaisya ORDER BY TENPO, JAN, SIIRE"
        End Class
    End Namespace

    Namespace clsSNAME
        Public Class mclsSNAME
            Inherits clsMaster
            Protected Overrides ReadOnly Property mstrSQL_Index As String = "SELECT MAIN, SUB, NM FROM SNAME WHERE KAISYA = @kaisya ORDER BY MAIN, SUB"

            Public Structure Data
                Public mintKAISYA As Integer
                Public mintMAIN As Integer
                Public mlngSUB As Long
                Public mstrNM As String
                Public mdecVALUE1 As Decimal
            End Structure

            Public mudtSNAME(0) As Data

            ''' <summary>その他名（会社・MAIN・SUB）を mudtSNAME(0) に読む。</summary>
            Public Function fncその他名_get() As Boolean
                With mudtSNAME(0)
                    Dim drw As DataRow = fncRow_Get("SELECT NM, VALUE1 FROM SNAME WHERE KAISYA = @k AND MAIN = @m AND SUB = @s",
                        New NpgsqlParameter("k", .mintKAISYA), New NpgsqlParameter("m", .mintMAIN), New NpgsqlParameter("s", .mlngSUB))
                    If drw Is Nothing Then Return False
                    .mstrNM = drw("NM").ToString()
                    .mdecVALUE1 = If(IsDBNull(drw("VALUE1")), 0D, CDec(drw("VALUE1")))
                End With
                Return True
            End Function
        End Class
    End Namespace

    Namespace clsSYSTM
        Public Class mclsSYSTM
            Inherits clsMaster
            Public Structure Data
                Public mintKAISYA As Integer
                Public mintMULTI_TAX As Integer
            End Structure

            Public mudtSYSTM(0) As Data

            Public Sub subシステム_Clear_All()
                mudtSYSTM = New Data(0) {}
            End Sub

            ''' <summary>会社のシステムマスタを mudtSYSTM(0) に読む。</summary>
            Public Function fncシステム_get() As Boolean
                Dim drw As DataRow = fncRow_Get("SELECT MULTI_TAX FROM SYSTM WHERE KAISYA = @k", New NpgsqlParameter("k", mudtSYSTM(0).mintKAISYA))
                If drw Is Nothing Then Return False
                mudtSYSTM(0).mintMULTI_TAX = CInt(drw("MULTI_TAX"))
                Return True
            End Function
        End Class
    End Namespace

    Namespace clsKMF
        Public Class mclsKMF
            Inherits clsMaster
            Public Structure Data
                Public mintKAISYA As Integer
                Public mlngCCD As Long
                Public mstrNM As String
            End Structure

            Public mudtKMF(0) As Data

            ''' <summary>顧客（会社・顧客コード）の名称を mudtKMF(0).mstrNM に読む。</summary>
            Public Function fnc顧客_get() As Boolean
                Dim drw As DataRow = fncRow_Get("SELECT NM FROM KMF WHERE KAISYA = @k AND CCD = @c",
                    New NpgsqlParameter("k", mudtKMF(0).mintKAISYA), New NpgsqlParameter("c", mudtKMF(0).mlngCCD))
                If drw Is Nothing Then Return False
                mudtKMF(0).mstrNM = drw("NM").ToString()
                Return True
            End Function
        End Class
    End Namespace

    Namespace clsSYOHN_KC
        Public Class mclsSYOHN_KC
            Inherits clsMaster
            Public Structure Data
                Public mintKAISYA As Integer
                Public mintTENPO As Integer
                Public mlngCD As Long
                Public mstrNM As String
            End Structure

            Public mudtSYOHN(0) As Data
            Public mDBTable As New DataTable
            ''' <summary>店舗ロック（0 以外なら商品は店舗 0 に置かれ、画面が店舗 0 で読む）。</summary>
            Public mintSyohnTenpoLock As Integer

            ''' <summary>商品（会社・店舗・コード）の名称を mudtSYOHN(0).mstrNM に読む。</summary>
            Public Function fnc商品_get() As Boolean
                With mudtSYOHN(0)
                    Dim drw As DataRow = fncRow_Get("SELECT NM FROM SYOHN WHERE KAISYA = @k AND TENPO = @t AND CD = @c",
                        New NpgsqlParameter("k", .mintKAISYA), New NpgsqlParameter("t", .mintTENPO), New NpgsqlParameter("c", .mlngCD))
                    If drw Is Nothing Then Return False
                    .mstrNM = drw("NM").ToString()
                End With
                Return True
            End Function

            ''' <summary>抽出 SQL を実行し、行を mDBTable に置く。</summary>
            Public Function fncSQL_DataTable_EXEC(ByVal strSQL As String) As Boolean
                mDBTable = New DataTable
                Return mobjcommDB.fncSQL_Fill(strSQL, mDBTable)
            End Function
        End Class
    End Namespace

End Namespace
