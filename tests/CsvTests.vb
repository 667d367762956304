Imports System.Text
Imports System.Windows.Forms

<Collection("UI")>
Public Class CsvTests

    <Fact>
    Public Sub F8_writes_title_header_and_one_line_a_row()
        Dim frm = StartForm()
        Try
            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "syohn_test.csv")
            IO.File.Delete(path)
            SaveAs = path
            PressKey(frm, 8)
            Dim lines = IO.File.ReadAllLines(path, Encoding.GetEncoding("Shift_JIS"))
            Assert.Equal("商品マスター(SYOHN)", lines(0))
            Assert.StartsWith("商品コード,短縮コード,商品名,", lines(1))
            Assert.Equal(2 + 12, lines.Length)
            Assert.StartsWith("4901000000013,100001,チョコレート ミルク,", lines(2))
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

End Class
