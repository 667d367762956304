Imports System.Drawing.Printing
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

''' <summary>
''' 帳票印刷フォーム。抽出データ gDBTable を、メイン画面の dgvBody と同じ列・見出しで出力する。
''' gintPrintType 1:画面表示 2:全ページ印刷 3:PDF（gobjCommDB.mstrCSV_Write_File_Name へ）
''' どの出力も sub頁描画 一つで頁の画像を描く。座標の単位は 1/100 インチ（A4 横）。
''' </summary>
Public Class mFrmRptPrint
    Inherits Form

#Region "変数定義"
    ''' <summary>
    ''' Row and header heights are in 1/100 inch, the same units as mrecPage.
    ''' </summary>
    Private Const C_行高 As Integer = 18
    Private Const C_見出し高 As Integer = 20
    ' A4 横 1169×827 から余白 40 を除いた描画範囲
    Private ReadOnly mrecPage As New Rectangle(40, 40, 1089, 747)

    ''' <summary>
    ''' Its PrintPage handler serves the preview control and real printing alike.
    ''' </summary>
    Private WithEvents mDoc As New PrintDocument
    Private ReadOnly mPpc As New PrintPreviewControl
    Private WithEvents btn前頁 As New Button
    Private WithEvents btn次頁 As New Button
    Private WithEvents btn閉じる As New Button
    Private ReadOnly lbl頁 As New Label

    ' 文字の大きさも 1/100 インチ（World 単位）で持つ：12.5 = 9pt、19.5 = 14pt
    Private ReadOnly mFont As New Font("IPAGothic", 12.5F, FontStyle.Regular, GraphicsUnit.World)
    Private ReadOnly mCols As New List(Of DataGridViewColumn)  '出力列（表示順）
    ''' <summary>
    ''' Each entry holds inclusive indices into mCols; page n uses band (n-1) Mod the band count.
    ''' </summary>
    Private ReadOnly mBands As New List(Of Integer())           '横の分割（先頭列,最終列）
    Private mView As DataView
    Private mstr作成日 As String
    Private mstr条件 As String
    Private mint条件高 As Integer
    Private mint表上 As Integer
    Private mint頁行数 As Integer
    Private mint頁数 As Integer
    Private mint印刷頁 As Integer
#End Region

#Region "フォームロード"
    Private Sub mFrmRptPrint_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = gHeaderTitle
        ' Must run first, because the progress bar, sub頁移動 and the print handlers all read mint頁数
        ' and the bands it sets.
        Call subレイアウト()

        If gstriniプリンター <> "" Then mDoc.PrinterSettings.PrinterName = gstriniプリンター
        ' This type exists only under Mono, so Nothing selects the .NET Framework path.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            mDoc.DefaultPageSettings.Landscape = True
            ' PaperSize is in 1/100 inch; portrait 827×1169 together with Landscape gives a
            ' 1169×827 printable page.
            mDoc.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169)
        Else
            ' Mono は Landscape を CUPS へ landscape=True として渡し、CUPS が 2 頁目以降を回してしまうため、横長の用紙として渡す
            mDoc.DefaultPageSettings.PaperSize = New PaperSize("A4", 1169, 827)
        End If

        ' The progress bar maximum is the total page count, and sub頁描画 advances it one page at a
        ' time.
        gcntFP.mcntFPintPbar(0) = mint頁数
        gcntFP.mcntFPintPbar(1) = 0
        gcntFP.cntsubFP_Disp(6)

        If gintPrintType = 1 Then
            '画面表示：プレビューと頁送り・閉じるボタン
            Me.KeyPreview = True     'Mono ではコントロールを加える前に立てないとキーがフォームへ来ない
            Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 36}
            btn前頁.SetBounds(4, 4, 100, 28) : btn前頁.Text = "前頁(PgUp)"
            btn次頁.SetBounds(108, 4, 100, 28) : btn次頁.Text = "次頁(PgDn)"
            btn閉じる.SetBounds(212, 4, 100, 28) : btn閉じる.Text = "閉じる(Esc)"
            lbl頁.SetBounds(324, 10, 200, 20)
            pnl.Controls.AddRange(New Control() {btn前頁, btn次頁, btn閉じる, lbl頁})
            mPpc.Dock = DockStyle.Fill
            Me.Controls.Add(mPpc)
            Me.Controls.Add(pnl)
            Me.StartPosition = FormStartPosition.Manual
            Me.Bounds = Screen.PrimaryScreen.WorkingArea
            mPpc.Document = mDoc
            ' A step of 0 only clamps StartPage and sets the label to "1 / N".
            Call sub頁移動(0)
        Else
            Me.ClientSize = New Size(320, 60)
            Me.StartPosition = FormStartPosition.CenterParent
        End If
    End Sub
#End Region

#Region "印刷・PDF（Shown で実行して閉じる）"
    Private Sub mFrmRptPrint_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' The preview stays open for the user; printing and PDF run once here, after the form is
        ' visible, and then close the form.
        If gintPrintType = 1 Then Return

        ' The previous message comes back on success; on failure the exception text is left
        ' showing instead.
        Dim strMsg As String = gcntFP.mcntFPstrMsg
        gcntFP.mcntFPstrMsg = If(gintPrintType = 2, "印刷中です。", "ＰＤＦ作成中です。")
        gcntFP.cntsubFP_Disp(5)
        ' Forces the status text to paint before the blocking print or PDF work starts.
        Me.Refresh()
        Try
            If gintPrintType = 2 Then
                mDoc.Print()
            Else
                Call subPDF出力(gobjCommDB.mstrCSV_Write_File_Name)
            End If
            gcntFP.mcntFPstrMsg = strMsg
        Catch ex As Exception
            gcntFP.mcntFPstrMsg = ex.Message
        End Try
        gcntFP.cntsubFP_Disp(5)
        Me.Close()
    End Sub

    '各頁の画像を PDF の 1 頁（A4 横）に貼る
    Private Sub subPDF出力(ByVal strFile As String)
        Using pdf As New PdfDocument
            ' Each page goes through fnc頁画像, so the PDF holds the same bitmaps that are printed.
            For intPage As Integer = 1 To mint頁数
                Using bmp As Bitmap = fnc頁画像(intPage), ms As New MemoryStream
                    bmp.Save(ms, Imaging.ImageFormat.Png)
                    ms.Position = 0
                    Dim pg As PdfPage = pdf.AddPage()
                    ' 297×210 mm matches the bitmap's 1754×1241 aspect ratio (about 1.414), so
                    ' stretching the image to the full page does not distort it.
                    pg.Width = XUnit.FromMillimeter(297)
                    pg.Height = XUnit.FromMillimeter(210)
                    Using xg As XGraphics = XGraphics.FromPdfPage(pg), img As XImage = XImage.FromStream(ms)
                        xg.DrawImage(img, 0, 0, pg.Width.Point, pg.Height.Point)
                    End Using
                End Using
            Next
            ' Nothing is written until every page is rendered; an exception here reaches the Catch
            ' in the Shown handler.
            pdf.Save(strFile)
        End Using
    End Sub
#End Region

#Region "レイアウト（列・頁割り）"
    Private Sub subレイアウト()
        '列はメイン画面の dgvBody から、表示中の列を表示順に取る（見出し・幅・書式・配置もそのまま）
        Dim frmMain As mFrmSYOHN_Out_KC = Application.OpenForms.OfType(Of mFrmSYOHN_Out_KC)().First()
        mCols.AddRange(frmMain.dgvBody.Columns.Cast(Of DataGridViewColumn)() _
            .Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex))
        '行は gDBTable の DefaultView（グリッドで並べ替えた順）
        mView = gDBTable.DefaultView

        '列が頁幅に収まらない分は次の帯（頁）へ送る
        Dim intW As Integer = 0
        For i As Integer = 0 To mCols.Count - 1
            ' Example with widths 500, 400 and 300 against 1089: column 0 opens band 1,
            ' 500+400=900 fits, and 900+300 overflows, giving bands {0,1} and {2,2}; a single
            ' column wider than 1089 gets a band of its own.
            If mBands.Count = 0 OrElse intW + mCols(i).Width > mrecPage.Width Then
                mBands.Add(New Integer() {i, i})
                intW = 0
            End If
            mBands(mBands.Count - 1)(1) = i
            intW += mCols(i).Width
        Next
        ' With no visible columns, the band {0,-1} draws no columns and keeps the band count at 1,
        ' so the Mod and division in sub頁描画 never divide by zero.
        If mBands.Count = 0 Then mBands.Add(New Integer() {0, -1})

        mstr作成日 = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim lst条件 As New List(Of String)
        For i As Integer = 1 To 31
            If gPara基本(i).blnWhereFlag Then
                lst条件.Add(Trim(gudt項目Data(i).mstrName) & "：" & gPara基本(i).lngFrom & "～" & gPara基本(i).lngTo)
            End If
        Next
        If gstrlbl11 <> "" Then lst条件.Add(gstrlbl11)
        mstr条件 = String.Join("　", lst条件)

        ' The 1×1 bitmap only supplies a Graphics for measuring; the condition text wraps at the
        ' page width, and its height sets where the table starts.
        Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
            mint条件高 = CInt(Math.Ceiling(g.MeasureString(mstr条件, mFont, mrecPage.Width).Height))
        End Using
        ' The 48 covers the title and store lines above the conditions, and the 6 is a gap before
        ' the header row.
        mint表上 = mrecPage.Y + 48 + mint条件高 + 6
        ' Example: a condition height of 15 gives a table top of 40+48+15+6=109, and
        ' (787−109−20)\18 = 36 rows per page; it is never less than 1.
        mint頁行数 = Math.Max(1, (mrecPage.Bottom - mint表上 - C_見出し高) \ C_行高)
        ' Example: 100 rows at 36 per page gives 3 row pages, and with 2 bands that makes 6 pages;
        ' an empty view still counts as 1 row page.
        mint頁数 = Math.Max(1, CInt(Math.Ceiling(mView.Count / mint頁行数))) * mBands.Count
    End Sub
#End Region

#Region "頁の描画（画面・印刷・PDF 共通）"
    Private Sub mDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles mDoc.BeginPrint
        ' Preview and printing each start a new job, so the page counter has to restart from 0
        ' here.
        mint印刷頁 = 0
    End Sub

    ' 印刷・画面表示も頁の画像を貼る（Mono の印刷では文字を直接描くと位置がずれるため）
    Private Sub mDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles mDoc.PrintPage
        mint印刷頁 += 1
        Using bmp As Bitmap = fnc頁画像(mint印刷頁)
            ' Shifting the image by the hard margins puts the bitmap's origin at the paper edge
            ' instead of at the printable area's corner.
            e.Graphics.DrawImage(bmp, New Rectangle(-CInt(e.PageSettings.HardMarginX), -CInt(e.PageSettings.HardMarginY), 1169, 827))
        End Using
        ' Printing stops after page mint頁数.
        e.HasMorePages = mint印刷頁 < mint頁数
    End Sub

    ' Mono は画面表示の頁を作る間の印刷中ダイアログを閉じるとフォーカスをその中に残すため、キーが来るよう戻す
    Private Sub mDoc_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles mDoc.EndPrint
        If gintPrintType = 1 Then btn次頁.Focus()
    End Sub

    ' 1 頁を A4 横 150dpi の画像に描く
    Private Function fnc頁画像(ByVal intPage As Integer) As Bitmap
        ' 1754×1241 pixels is A4 landscape (about 11.69×8.27 inches) at 150 dpi.
        Dim bmp As New Bitmap(1754, 1241)
        bmp.SetResolution(150, 150)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            ' The 1.5 scale turns drawing units of 1/100 inch into 150-dpi pixels; World-unit
            ' fonts scale along with the drawing.
            g.ScaleTransform(1.5F, 1.5F)
            Call sub頁描画(g, intPage)
        End Using
        Return bmp
    End Function

    Private Sub sub頁描画(ByVal g As Graphics, ByVal intPage As Integer)
        ' Bands change fastest: with 2 bands and 36 rows per page, page 3 is band 0 with rows from
        ' 36, and page 4 is band 1 with the same rows.
        Dim intBand As Integer = (intPage - 1) Mod mBands.Count
        Dim intRow1 As Integer = ((intPage - 1) \ mBands.Count) * mint頁行数
        ' Clipped to the last row of the view; on an empty view it is −1, so only the header row
        ' is drawn.
        Dim intRowN As Integer = Math.Min(intRow1 + mint頁行数, mView.Count) - 1
        Dim r As Rectangle = mrecPage

        Using fntT As New Font(mFont.FontFamily, 19.5F, FontStyle.Bold, GraphicsUnit.World), sf As New StringFormat
            '頁ヘッダ：タイトル・作成日時・頁、店舗、抽出条件
            sf.Alignment = StringAlignment.Center
            g.DrawString(gHeaderTitle, fntT, Brushes.Black, New RectangleF(r.X, r.Y, r.Width, 30), sf)
            sf.Alignment = StringAlignment.Far
            ' Right-aligned in a 40-unit box, so the date and the "page / total" text sit on two
            ' lines at the top right.
            g.DrawString("作成日時：" & mstr作成日 & vbCrLf & intPage & " / " & mint頁数, mFont, Brushes.Black,
                         New RectangleF(r.X, r.Y, r.Width, 40), sf)
            g.DrawString("店舗：" & gintTenpo & "　" & gstrTenpoNm, mFont, Brushes.Black, r.X, r.Y + 30)
            g.DrawString(mstr条件, mFont, Brushes.Black, New RectangleF(r.X, r.Y + 48, r.Width, mint条件高))

            '見出し行と明細行（この頁の帯の列だけ）
            sf.LineAlignment = StringAlignment.Center
            ' NoWrap keeps each value on one line; text longer than the cell is cut off at the
            ' cell rectangle.
            sf.FormatFlags = StringFormatFlags.NoWrap
            Dim x As Integer = r.X
            For c As Integer = mBands(intBand)(0) To mBands(intBand)(1)
                Dim col As DataGridViewColumn = mCols(c)
                ' A column wider than the page is narrowed to the page width.
                Dim w As Integer = Math.Min(col.Width, r.Width)
                Dim rc As New Rectangle(x, mint表上, w, C_見出し高)
                g.FillRectangle(Brushes.LightGray, rc)
                g.DrawRectangle(Pens.Black, rc)
                sf.Alignment = fnc配置(col.HeaderCell.Style.Alignment)
                g.DrawString(col.HeaderText, mFont, Brushes.Black, Rectangle.Inflate(rc, -2, 0), sf)
                sf.Alignment = fnc配置(col.DefaultCellStyle.Alignment)
                For i As Integer = intRow1 To intRowN
                    rc = New Rectangle(x, mint表上 + C_見出し高 + (i - intRow1) * C_行高, w, C_行高)
                    g.DrawRectangle(Pens.Gray, rc)
                    ' Values are looked up by each column's DataPropertyName, so every visible
                    ' grid column must be bound to a gDBTable column.
                    g.DrawString(fnc値(mView(i)(col.DataPropertyName), col.DefaultCellStyle.Format),
                                 mFont, Brushes.Black, Rectangle.Inflate(rc, -2, 0), sf)
                Next
                x += w
            Next
        End Using

        ' The progress bar advances for every page drawn, whether for preview, printing or PDF.
        gcntFP.mcntFPintPbar(1) = intPage
        gcntFP.cntsubFP_Disp(6)
    End Sub

    'グリッドと同じ書式で文字にする（Null は空欄）
    Private Function fnc値(ByVal objVal As Object, ByVal strFmt As String) As String
        ' Nothing and DBNull both print as an empty cell.
        If objVal Is Nothing OrElse IsDBNull(objVal) Then Return ""
        ' Example: the format "#,##0" on 1234 gives "1,234"; the Nothing provider means the
        ' current culture is used.
        If strFmt <> "" AndAlso TypeOf objVal Is IFormattable Then Return DirectCast(objVal, IFormattable).ToString(strFmt, Nothing)
        Return objVal.ToString()
    End Function

    Private Function fnc配置(ByVal a As DataGridViewContentAlignment) As StringAlignment
        ' Alignment names end in Left, Center or Right, so MiddleRight maps to Far, while NotSet
        ' and the Left values fall through to Near.
        If a.ToString().EndsWith("Right") Then Return StringAlignment.Far
        If a.ToString().EndsWith("Center") Then Return StringAlignment.Center
        Return StringAlignment.Near
    End Function
#End Region

#Region "画面表示の頁送り"
    Private Sub sub頁移動(ByVal intStep As Integer)
        ' Clamped to 0…mint頁数−1; with 5 pages, pressing next on the last page leaves StartPage at
        ' 4.
        mPpc.StartPage = Math.Max(0, Math.Min(mint頁数 - 1, mPpc.StartPage + intStep))
        lbl頁.Text = (mPpc.StartPage + 1) & " / " & mint頁数
    End Sub

    Private Sub btn前頁_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn前頁.Click
        Call sub頁移動(-1)
    End Sub

    Private Sub btn次頁_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn次頁.Click
        Call sub頁移動(1)
    End Sub

    Private Sub btn閉じる_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn閉じる.Click
        Me.Close()
    End Sub

    Private Sub mFrmRptPrint_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.PageUp Then Call sub頁移動(-1)
        If e.KeyCode = Keys.PageDown Then Call sub頁移動(1)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
#End Region

End Class
