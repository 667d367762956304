Imports System.Text
Imports System.Windows.Forms

<Collection("UI")>
Public Class CsvTests

    ''' <summary>
    ''' A fixed file in the temp folder is used. fncWrite deletes it before each write.
    ''' </summary>
    Private ReadOnly mstrPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "syohn_test.csv")

    ''' <summary>Presses F8, saves to mstrPath and gives back the lines split at the commas; every line has as many fields as the header line.</summary>
    Private Function fncWrite(frm As Form) As String()()
        ' The file is deleted first so that ReadAllLines fails if F8 wrote nothing, instead of
        ' reading a file left by an earlier run.
        IO.File.Delete(mstrPath)
        ' SaveAs is the path the save dialog is answered with. The cancel test sets it to Nothing.
        SaveAs = mstrPath
        PressKey(frm, 8)
        Dim lines = IO.File.ReadAllLines(mstrPath, Encoding.GetEncoding("Shift_JIS")).Select(Function(s) s.Split(","c)).ToArray()
        For Each fields In lines.Skip(2)
            Assert.Equal(lines(1).Length, fields.Length)
        Next
        Return lines
    End Function

    <Fact>
    Public Sub F8_writes_title_header_and_one_line_a_row()
        Dim frm = StartForm()
        Try
            PressKey(frm, 11)
            Dim lines = fncWrite(frm)
            Assert.Equal("商品マスター(SYOHN)", lines(0).Single())
            Assert.Equal({"商品コード", "短縮コード", "商品名"}, lines(1).Take(3))
            ' The expected count is one title line, one header line and one line per grid row.
            Assert.Equal(2 + Ctl(Of DataGridView)(frm, "dgvBody").Rows.Count, lines.Length)
            Assert.Equal({"4901000000013", "100001", "チョコレート ミルク"}, lines(2).Take(3))
            ' Supplier 999 has no SIIRE row: its name is the NVL blank, under its own header.
            Dim row = lines.Single(Function(l) l(0) = "4901000000082")
            ' Columns are found by header name, so this check holds wherever the supplier columns
            ' fall.
            Assert.Equal("999", row(Array.IndexOf(lines(1), "仕入先1")))
            Assert.Equal(" ", row(Array.IndexOf(lines(1), "仕入先名1")))
            ' A successful save records the folder of the file as the last CSV path.
            Assert.Equal(IO.Path.GetDirectoryName(mstrPath), gstrIniCSV_WRITE_PATHLast)
            Dim log = IO.Path.Combine(gobjCommDB.mstrLOG_Path, gobjCommDB.mstrMs_Log)
            ' Only the last line of the log file is checked, so it must be the entry for this
            ' write.
            Assert.Contains("商品マスターcsv出力", IO.File.ReadAllLines(log, Encoding.GetEncoding("Shift_JIS")).Last())
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Cancelling_the_save_dialog_writes_nothing()
        Dim frm = StartForm()
        Try
            Dim strLast = gstrIniCSV_WRITE_PATHLast
            SaveAs = Nothing
            PressKey(frm, 8)
            ' The message is matched exactly, including its trailing space, and must be the only
            ' one.
            Assert.Equal("ＣＳＶ書込み　キャンセル　されました。 ", Messages.Single())
            Assert.Equal("", gobjCommDB.mstrCSV_Write_File_Name)
            ' After a cancel, the last CSV path keeps the value it had before F8.
            Assert.Equal(strLast, gstrIniCSV_WRITE_PATHLast)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub EOSCD_on_puts_its_header_and_values_beside_SCD()
        Dim frm = StartForm(Sub(f) gintEOSCD = 1)
        Try
            Dim lines = fncWrite(frm)
            ' With EOSCD on, its header (with a trailing space) sits between the short code and
            ' the product name. Every later column moves one place right.
            Assert.Equal({"商品コード", "短縮コード", "EOSCD ", "商品名"}, lines(1).Take(4))
            Assert.Equal({"4901000000013", "100001", "10010001", "チョコレート ミルク"}, lines(2).Take(4))
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub Multi_tax_TAXNO_D_is_written_by_the_flag_that_selects_it()
        ' MULTI_TAX on, and a caller that wants 原価税率番号 (flag 138) but not 売価1_2(込み) (flag 141).
        Dim frm = StartForm(Sub(f)
                                                    gblnMultiTax = True
                                                    ' Flag 141 off must drop its column from the header.
                                                    ' Column 138 is still written, with "0" for the
                                                    ' first product.
                                                    f.mblnIn有効(141) = False
                                                End Sub)
        Try
            Dim lines = fncWrite(frm)
            Assert.DoesNotContain("売価1_2(込み)", lines(1))
            Assert.Equal("0", lines(2)(Array.IndexOf(lines(1), "原価税率番号")))
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

End Class
