Imports System.Windows.Forms
Imports PdfSharp.Pdf.IO

''' <summary>
''' The UI collection keeps these tests from running in parallel with each other, since they share
''' the helper module's message list, answer, save-file name and timer, and Application.OpenForms.
''' </summary>
<Collection("UI")>
Public Class PrintTests

    <Fact>
    Public Sub F5_shows_the_report_pages_with_page_moves()
        Dim frm = StartForm()
        Try
            ' PressF5 returns only after its timer has pressed next page and close on the report
            ' form, because the report is shown modally and would otherwise block here.
            Dim rpt = PressF5(frm)
            Dim pages = Ctl(Of Integer)(rpt, "mint頁数")
            ' At least two pages are needed, or the next-page press could not move the label to
            ' page 2.
            Assert.True(pages > 1)
            Assert.Equal(pages, Panel(frm).mcntFPintPbar(1))   '全頁を描いた
            Assert.Equal("2 / " & pages, Ctl(Of Label)(rpt, "lbl頁").Text)
            Assert.False(rpt.Visible)
        Finally
            ' This sits in Finally so key 1 is pressed even when an assertion throws, and every
            ' test in these files ends the same way.
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub F6_prints_every_page_to_the_pdf_queue()
        Dim frm = StartForm()
        Try
            Dim dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
            Directory.CreateDirectory(dir)   'cups-pdf は最初の印刷で作る
            ' Files already in the folder are taken as a snapshot, so only a PDF created by this
            ' F6 press is counted.
            Dim before = Directory.GetFiles(dir, "*.pdf")
            PressKey(frm, 6)
            Dim pages = 0
            Dim limit = Date.Now.AddSeconds(30)
            ' The new file is polled for up to 30 seconds. If none opens in time, pages stays 0
            ' and the assertion below fails unless the panel value is also 0.
            Do While pages = 0 AndAlso Date.Now < limit
                Pump(500)
                For Each f In Directory.GetFiles(dir, "*.pdf").Except(before)
                    Try
                        pages = PdfReader.Open(f, PdfDocumentOpenMode.Import).PageCount
                    Catch ex As Exception   'まだ書き込み中
                    End Try
                Next
            Loop
            Assert.Equal(Panel(frm).mcntFPintPbar(0), pages)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub F7_writes_the_chosen_pdf_with_every_page()
        Dim frm = StartForm()
        Try
            ' The fixed temp file is deleted first, so a PDF left by an earlier run cannot make
            ' the test pass.
            Dim file = Path.Combine(Path.GetTempPath(), "syohn_test.pdf")
            IO.File.Delete(file)
            ' The helper's timer types this name into the next save dialog and then clears SaveAs
            ' back to Nothing.
            SaveAs = file
            PressKey(frm, 7, 3000)
            Dim doc = PdfReader.Open(file, PdfDocumentOpenMode.Import)
            Assert.Equal(Panel(frm).mcntFPintPbar(0), doc.PageCount)
            Assert.True(doc.Pages(0).Width.Point > doc.Pages(0).Height.Point)   '横
            Assert.Equal("ＰＤＦ出力が終了しました。", Panel(frm).mcntFPstrMsg)
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub F7_cancelled_writes_nothing()
        Dim frm = StartForm()
        Try
            ' With SaveAs Nothing, the helper's timer presses the save dialog's cancel button.
            SaveAs = Nothing
            PressKey(frm, 7)
            Assert.Equal("", gobjCommDB.mstrCSV_Write_File_Name)
            Assert.Equal("キャンセルされました。", Panel(frm).mcntFPstrMsg)
            Assert.Equal(0, Panel(frm).mcntFPintPbar(0))   '印刷フォームは開かれていない
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    <Fact>
    Public Sub A_report_wider_than_a_page_goes_on_in_column_bands()
        Dim frm = StartForm()
        Try
            Ctl(Of TextBox)(frm, "txt03店舗From").Text = "4"
            Ctl(Of TextBox)(frm, "txt28ダミー1From").Text = "物流品 11"   '11, 110～119, 1100～1199 の 111 行
            PressKey(frm, 11, 3000)
            Dim rpt = PressF5(frm)
            ' Element (1) of each band array is read here as the band's last column index.
            Dim bands = Ctl(Of List(Of Integer()))(rpt, "mBands")
            ' Only visible columns are counted, because the last band is expected to end at the
            ' last visible column.
            Dim cols = Ctl(Of DataGridView)(frm, "dgvBody").Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible)
            Assert.True(bands.Count > 1)
            Assert.Equal(cols - 1, bands.Last()(1))   '最後の帯に最後の列
            ' Each band repeats every row page, so pages equal row pages times bands. For example,
            ' with 40 rows a page, ceil(111/40) = 3, and 2 bands give 6 pages.
            Assert.Equal(CInt(Math.Ceiling(111 / Ctl(Of Integer)(rpt, "mint頁行数"))) * bands.Count, Ctl(Of Integer)(rpt, "mint頁数"))
        Finally
            PressKey(frm, 1, 300)
        End Try
    End Sub

    Private Function Panel(frm As Form) As cntFkeyPanel86.cntFkeyPanel86
        Return Ctl(Of cntFkeyPanel86.cntFkeyPanel86)(frm, "CntFP")
    End Function

    ''' <summary>F5 を押す。画面表示は ShowDialog で止まるので、Timer で全頁が描かれるのを待ち、次頁・閉じるを押す。</summary>
    Private Function PressF5(frm As Form) As mFrmRptPrint
        Dim rpt As mFrmRptPrint = Nothing
        Dim limit = Date.Now.AddSeconds(30)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                rpt = Application.OpenForms.OfType(Of mFrmRptPrint)().FirstOrDefault()
                ' The tick keeps waiting while no report form is open, or while fewer pages are
                ' drawn than the total. After 30 seconds it goes on anyway.
                If rpt Is Nothing OrElse (Panel(frm).mcntFPintPbar(1) < Ctl(Of Integer)(rpt, "mint頁数") AndAlso Date.Now < limit) Then Return
                t.Stop()
                Ctl(Of Button)(rpt, "btn次頁").PerformClick()
                ' Closing the report ends its modal loop, so the PressKey call below can return.
                Ctl(Of Button)(rpt, "btn閉じる").PerformClick()
            End Sub
        t.Start()
        PressKey(frm, 5)
        t.Dispose()
        Return rpt
    End Function

End Class
