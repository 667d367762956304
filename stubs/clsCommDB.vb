' Stand-in for the maker's clsCommDB common library (not served by any registry): settings file, database
' connection on the PostgreSQL stand-in (Npgsql), database clock, message table, log and the save-file dialog.
Imports System.Xml.Serialization
Imports Npgsql

Namespace clsCommDB

    ''' <summary>設定ファイル（INI\CommDB.xml）の内容</summary>
    Public Structure XmlIniData
        Public Xml会社 As Integer
        Public Xml店舗 As Integer
        Public Xml名称 As String
        Public Xml端末 As Integer
        Public Xml端末名称 As String
        Public Xml担当者 As Long
        Public Xml複数起動 As Integer
        Public Xmlオラクル As String
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As Integer
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As Integer
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As Integer
        Public Xml担当Level As Integer
        Public XmlメンテMode As Integer
        Public Xml実行チェック As Boolean
        Public XmlSuperPassWord As Integer
        Public XmlPrintNo As Integer
        Public Xml検索 As Integer
        Public Xml処理店舗 As Integer
        Public Xmlプリンター As String
        Public XmlTotalPage As Integer
    End Structure

    Public Class mclsCommDB

        Public Const C_設定ファイル As String = "CommDB.xml"

        Public mcnnMate As New NpgsqlConnection
        Public Xml初期設定 As XmlIniData
        Public mstrPATH As String = AppDomain.CurrentDomain.BaseDirectory
        Public mstrLOG_Path As String = ""
        Public mstrMs_Log As String = "CommDB.log"
        ''' <summary>1: 設定と画面定義はまずシステムフォルダ（このライブラリのフォルダ）から読む。</summary>
        Public gintSYS_TYPE As Integer = 1
        Public mstrSYSTEM_DIR As String = Path.GetDirectoryName(New Uri(GetType(mclsCommDB).Assembly.CodeBase).LocalPath)

        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer

        Public mstrMsg_1 As String = ""
        Public mstrMsg_2 As String = ""

        Public mstrCSV_Write_Title As String = ""
        Public mstrCSV_Write_Path As String = ""
        Public mstrCSV_Write_Name As String = ""
        Public mstrCSV_Write_Filter As String = ""
        Public mstrCSV_Write_Filter_Chk As String = ""
        Public mstrCSV_Write_File_Name As String = ""
        ''' <summary>0 選択, 1 キャンセル, 2 拡張子違い, 9 エラー</summary>
        Public mintCSV_Write_Status As Integer

        ''' <summary>設定ファイルを読み、ログに開始を書く。</summary>
        Public Function pfc共通開始(ByVal pobjForm As Object) As Boolean
            Try
                Dim strDir As String = mstrPATH
                If gintSYS_TYPE = 1 AndAlso File.Exists(Path.Combine(mstrSYSTEM_DIR, "INI", C_設定ファイル)) Then strDir = mstrSYSTEM_DIR
                Dim strFile As String = Path.Combine(strDir, "INI", C_設定ファイル)
                Using objRead As New StreamReader(strFile, Encoding.GetEncoding("Shift_JIS"))
                    Xml初期設定 = New XmlSerializer(GetType(XmlIniData)).Deserialize(objRead)
                End Using
                mstrLOG_Path = If(String.IsNullOrEmpty(Xml初期設定.XmlLOG_PATH), Path.Combine(strDir, "LOG"), Xml初期設定.XmlLOG_PATH)
                psbログ出力("プログラム開始")
                Return True
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>設定ファイルの接続文字列でデータベースに接続する。</summary>
        Public Function pfcDBOpen() As Boolean
            Try
                mcnnMate.ConnectionString = Xml初期設定.Xmlオラクル
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                psbログ出力("DB接続エラー " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>データベースの日付（yyyyMMdd）と時刻（HHmmss）を取る。</summary>
        Public Sub pfcGetSysdate()
            Using cmd As New NpgsqlCommand("SELECT to_char(now(), 'YYYYMMDD'), to_char(now(), 'HH24MISS')", mcnnMate)
                Using rdr = cmd.ExecuteReader()
                    rdr.Read()
                    mintSYSDATE = CInt(rdr.GetString(0))
                    mintSYSDATE_Time = CInt(rdr.GetString(1))
                End Using
            End Using
        End Sub

        ''' <summary>メッセージ n1・n2 の文言を mstrMsg_1・mstrMsg_2 に読む。n1 が無ければ False。</summary>
        Public Function FncGET_MSG(ByVal n1 As Integer, ByVal n2 As Integer) As Boolean
            mstrMsg_1 = fncMSG_Read(n1)
            mstrMsg_2 = fncMSG_Read(n2)
            If mstrMsg_1 Is Nothing Then
                mstrMsg_1 = ""
                Return False
            End If
            If mstrMsg_2 Is Nothing Then mstrMsg_2 = ""
            Return True
        End Function

        Private Function fncMSG_Read(ByVal intNo As Integer) As String
            Try
                Using cmd As New NpgsqlCommand("SELECT MSG1 FROM MSG WHERE NO = @no", mcnnMate)
                    cmd.Parameters.AddWithValue("no", intNo)
                    Dim obj As Object = cmd.ExecuteScalar()
                    If obj Is Nothing OrElse IsDBNull(obj) Then Return Nothing
                    Return obj.ToString()
                End Using
            Catch ex As Exception
                psbログ出力("メッセージ取得エラー " & ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>日時付きの1行をログファイルに追記する。</summary>
        Public Sub psbログ出力(ByVal strMsg As String)
            Try
                If mstrLOG_Path = "" Then mstrLOG_Path = Path.Combine(mstrSYSTEM_DIR, "LOG")
                Directory.CreateDirectory(mstrLOG_Path)
                File.AppendAllText(Path.Combine(mstrLOG_Path, mstrMs_Log),
                                   Format(Now, "yyyy/MM/dd HH:mm:ss") & "," & strMsg & vbCrLf, Encoding.GetEncoding("Shift_JIS"))
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End Sub

        ''' <summary>保存ダイアログ。結果を mstrCSV_Write_File_Name・mstrCSV_Write_Path・mintCSV_Write_Status に置く。</summary>
        Public Sub pfcCSV_Write_Main()
            mstrCSV_Write_File_Name = ""
            Try
                Using dlg As New SaveFileDialog
                    dlg.Title = mstrCSV_Write_Title
                    If Directory.Exists(mstrCSV_Write_Path) Then dlg.InitialDirectory = mstrCSV_Write_Path
                    dlg.FileName = mstrCSV_Write_Name
                    dlg.Filter = mstrCSV_Write_Filter
                    dlg.OverwritePrompt = False
                    If dlg.ShowDialog() <> DialogResult.OK Then
                        mintCSV_Write_Status = 1
                    ElseIf Not Path.GetExtension(dlg.FileName).Equals(mstrCSV_Write_Filter_Chk, StringComparison.OrdinalIgnoreCase) Then
                        mintCSV_Write_Status = 2
                    Else
                        mstrCSV_Write_File_Name = dlg.FileName
                        mstrCSV_Write_Path = Path.GetDirectoryName(dlg.FileName)
                        mintCSV_Write_Status = 0
                    End If
                End Using
            Catch ex As Exception
                psbログ出力("保存ダイアログエラー " & ex.Message)
                mintCSV_Write_Status = 9
            End Try
        End Sub

        ''' <summary>mstrCSV_Write_File_Name に1行書く（blnAppend False で新規）。Shift_JIS、CR LF。</summary>
        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strLine As String) As Boolean
            Try
                Using w As New StreamWriter(mstrCSV_Write_File_Name, blnAppend, Encoding.GetEncoding("Shift_JIS"))
                    w.Write(strLine & vbCrLf)
                End Using
                Return True
            Catch ex As Exception
                psbログ出力(strPGMID & ",CSV書込みエラー " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Oracle 方言を PostgreSQL で実行し、結果列名を大文字にして返す。</summary>
        Friend Function fncSQL_Fill(ByVal strSQL As String, ByVal dtb As DataTable, ParamArray pars() As NpgsqlParameter) As Boolean
            Try
                Using cmd As New NpgsqlCommand(fncOracle_To_PG(strSQL), mcnnMate)
                    cmd.Parameters.AddRange(pars)
                    Using da As New NpgsqlDataAdapter(cmd)
                        da.Fill(dtb)
                    End Using
                End Using
                For Each col As DataColumn In dtb.Columns
                    col.ColumnName = col.ColumnName.ToUpper()
                Next
                Return True
            Catch ex As Exception
                psbログ出力("SQLエラー " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>FROM 句の「表 別名」の並びと WHERE の「AND 別名.列(+) = 式」を LEFT JOIN に組み直す。</summary>
        Friend Shared Function fncOracle_To_PG(ByVal strSQL As String) As String
            Dim rxOuter As New RegularExpressions.Regex("\s+AND\s+(\w+)\.(\w+)\(\+\)\s*=\s*([\w.]+)", RegularExpressions.RegexOptions.IgnoreCase)
            If Not rxOuter.IsMatch(strSQL) Then Return strSQL
            Dim conds As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
            For Each m As RegularExpressions.Match In rxOuter.Matches(strSQL)
                If Not conds.ContainsKey(m.Groups(1).Value) Then conds(m.Groups(1).Value) = New List(Of String)
                conds(m.Groups(1).Value).Add(m.Groups(1).Value & "." & m.Groups(2).Value & " = " & m.Groups(3).Value)
            Next
            strSQL = rxOuter.Replace(strSQL, "")
            Dim rxFrom As New RegularExpressions.Regex("\bFROM\b(.*?)\bWHERE\b", RegularExpressions.RegexOptions.IgnoreCase Or RegularExpressions.RegexOptions.Singleline)
            Dim mFrom = rxFrom.Match(strSQL)
            Dim tables() As String = mFrom.Groups(1).Value.Split(","c)
            Dim sb As New StringBuilder("FROM " & tables(0).Trim())
            For Each strTable As String In tables.Skip(1)
                Dim strAlias As String = strTable.Trim().Split(" "c).Last()
                If conds.ContainsKey(strAlias) Then
                    sb.Append(" LEFT JOIN " & strTable.Trim() & " ON " & String.Join(" AND ", conds(strAlias)))
                Else
                    sb.Append(" CROSS JOIN " & strTable.Trim())
                End If
            Next
            Return strSQL.Substring(0, mFrom.Index) & sb.ToString() & vbNewLine & " WHERE" & strSQL.Substring(mFrom.Index + mFrom.Length)
        End Function

    End Class

End Namespace
