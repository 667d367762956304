' Rebuilds the columns of the dgvBody grid from scratch to follow the field list of gDBTable,
' showing only fields whose switch is True in gbln有効 or gbln有効_Syohn_H. subデータグリッド編集 first removes
' every existing column. It then walks the table's fields in order, builds one bound text column
' for each recognised and enabled field, and appends it at the position held in intspc. Each
' column takes its header text from a slot of gstr帳票ヘッダ項目Data, along with a fixed width,
' alignments and a display format. The switch arrays, header array, gDBTable, gintEOSCD and
' gblnMultiTax must all be filled before the call, and mblnDataGridSet is set True only once the
' rebuild finishes.
Imports GrapeCity.ActiveReports

Imports clsCommDB
Imports clsCommDB.clsCONSTANS
Imports clsTENPO = clsCommDB.clsTENPO
Imports clsDBNRI = clsCommDB.clsDBNRI
Imports clsBUNRI = clsCommDB.clsBUNRI
Imports clsBUMON = clsCommDB.clsBUMON
Imports clsSIIRE = clsCommDB.clsSIIRE
Imports clsMAKER = clsCommDB.clsMAKER
Imports clsCLASS = clsCommDB.clsCLASS
Imports clsSYOHN_KC = clsCommDB.clsSYOHN_KC
Imports clsTANTO = clsCommDB.clsTANTO
Imports clsREGMF = clsCommDB.clsREGMF
Imports clsKMF = clsCommDB.clsKMF
Imports clsSNAME = clsCommDB.clsSNAME
Imports clsSYSTM = clsCommDB.clsSYSTM
Imports cls画面 = clsCommDB.cls画面
Imports clsEOSCD = clsCommDB.clsEOSCD
Imports cls共通処理 = clsCommDB.cls共通処理
Imports frmMASTER_GET = clsCommDB.frmMASTER_GET
Imports Frmモニター明細 = clsCommDB.Frmモニター明細


Partial Public Class mFrmSYOHN_Out_KC
    Inherits Form

    'データグリッドの編集
    Private Sub subデータグリッド編集()

        ' intspc is the grid index where the next column goes. It starts at 0 once the grid is
        ' empty and rises by one per inserted column, so it always equals dgvBody.Columns.Count.
        ' That means every Insert below acts as an append at the right-hand end.
        Dim intspc As Integer '列ID
        ' intClm is used twice. During deletion it is a grid column index, counting down. During
        ' the build it is a field index into gDBTable.Columns, counting up.
        Dim intClm As Integer
        ' txt holds the column being built for the current field. It must be Nothing whenever a
        ' field produces no column, because the check after the Select Case uses Nothing to decide
        ' whether anything gets inserted.
        Dim txt As DataGridViewTextBoxColumn = Nothing
        '******************************
        '列の削除
        '******************************
        For intClm = dgvBody.Columns.Count - 1 To 0 Step -1
            ' Deleting from the last index down keeps the remaining indexes valid. A forward loop
            ' calling RemoveAt(intClm) would skip a column after each shift and then run past the
            ' shrinking count. Emptying the grid first lets this method run again after the
            ' switches change without leaving stale or duplicate columns.
            dgvBody.Columns.RemoveAt(intClm)
        Next
        '*********************************************************************************************************************
        '実際の各行データに対し、データグリッドに登録
        'データグリッドは、対象としているデータのフィールド数という前提
        'intClmはデータのフィールドID
        '*********************************************************************************************************************
        intspc = 0

        ' Fields are visited in gDBTable's own column order, so the grid's left-to-right order is
        ' that order with disabled or unrecognised fields dropped. Example: with fields CD, NM and
        ' KANA, switches 3 and 6 on and switch 5 off, CD lands at index 0, NM is skipped, and KANA
        ' lands at index 1.
        For intClm = 0 To gDBTable.Columns.Count - 1

            ' A field name with no matching Case builds nothing, so txt stays Nothing and no
            ' column is inserted for it. Each Case label is also used as the column's Name and
            ' DataPropertyName, so renaming a field in the data needs the same change here.
            Select Case gDBTable.Columns(intClm).ColumnName
                ' CD is read from switch 3 and header slot 1. A field that is present but switched
                ' off is simply absent from the grid; it is not hidden.
                Case "CD"
                    ' Only four columns in this method use SortMode Automatic: CD, SCD, the extra
                    ' EOSCD column and NM. Every other column is NotSortable, so clicking its
                    ' header does not reorder the rows.
                    If gbln有効(3) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "CD"                 'Column名称
                        ' DataPropertyName binds the column to the field of that name in the data
                        ' the grid is bound to. Name is the key that dgvBody.Columns("CD") and
                        ' similar lookups use.
                        txt.DataPropertyName = "CD"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.Automatic
                        ' Widths are in pixels. The grid does not resize these columns from their
                        ' content unless another setting elsewhere tells it to.
                        txt.Width = 90
                        ' "#0" always shows at least one digit and no thousands separators: 12345
                        ' shows as 12345 and 0 as 0. A cell Format only takes effect when the
                        ' bound value is a formattable number. A text value is shown exactly as
                        ' stored.
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(1)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    End If

                ' SCD is read from switch 4 and header slot 2. When gintEOSCD is 1, this branch
                ' also adds a second column for EOSCD directly after SCD.
                Case "SCD"
                    If gbln有効(4) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SCD"                    'Column名称
                        ' SCD gets the same width, format, sorting and right alignment as CD, so
                        ' the two code columns look the same side by side.
                        txt.DataPropertyName = "SCD"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.Automatic
                        txt.Width = 90
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(2)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                    'EOSCD
                    If gintEOSCD = 1 Then
                        ' The SCD column is inserted here, early, because the shared insert after
                        ' the Select Case handles only one column per field. Inserting now,
                        ' clearing txt and advancing intspc repeats that shared step by hand,
                        ' which frees txt to carry the EOSCD column out of this Case.
                        dgvBody.Columns.Insert(intspc, txt)
                        ' Clearing txt stops the SCD column object from being inserted a second
                        ' time. The grid refuses a column that already belongs to it.
                        txt = Nothing
                        ' intspc has to advance along with this manual insert. Otherwise EOSCD
                        ' would go to the same index and push SCD one place right. Example: SCD
                        ' goes in at 1, intspc becomes 2, and the shared insert then places EOSCD
                        ' at 2.
                        intspc = intspc + 1
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "EOSCD"                 'Column名称
                        ' No Case "EOSCD" exists, so this branch is the only way an EOSCD column
                        ' appears, however the table orders its fields. Its cells still fill only
                        ' if the bound data has an EOSCD field.
                        txt.DataPropertyName = "EOSCD"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.Automatic
                        txt.Width = 90
                        ' The header of this column is the literal text EOSCD and does not come
                        ' from gstr帳票ヘッダ項目Data. Changing the header array therefore never renames
                        ' it.
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = "EOSCD"
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' NM is read from switch 5 and header slot 3. It is the last column that allows
                ' header-click sorting.
                Case "NM"
                    If gbln有効(5) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "NM"                 'Column名称
                        ' No Format is set for NM, so each value is shown in its default text
                        ' form.
                        txt.DataPropertyName = "NM"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.Automatic
                        ' At 320 pixels NM is the widest column this method builds; MEMO comes
                        ' next at 300.
                        txt.Width = 320
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(3)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' KANA is read from switch 6 and header slot 4. It uses the text-column layout:
                ' header centred, data left aligned, no Format.
                Case "KANA"
                    If gbln有効(6) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KANA"                 'Column名称
                        txt.DataPropertyName = "KANA"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        ' Unlike NM, the name column just before it in the Case order, KANA cannot
                        ' be sorted from its header.
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 130
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(4)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' KIKAKU is read from switch 7 and header slot 5. It is laid out as left-aligned
                ' text, 100 pixels wide, with no Format.
                Case "KIKAKU"
                    If gbln有効(7) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KIKAKU"                 'Column名称
                        txt.DataPropertyName = "KIKAKU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(5)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' CLASS is read from switch 10 and header slot 6. It is a narrow centred code
                ' column.
                Case "CLASS"
                    If gbln有効(10) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "CLASS"                 'Column名称
                        txt.DataPropertyName = "CLASS"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        ' At 40 pixels CLASS, BUMON, ITAK, SYUKYU and DOSUU are the narrowest
                        ' columns here. Longer values are cut off in the cell unless the user
                        ' widens the column.
                        txt.Width = 40
                        ' Example for "#0": a CLASS value of 3 shows as 3, and 12 shows as 12. The
                        ' format adds no padding zeros, unlike the fixed-digit codes further down.
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(6)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                'BUMON追加
                Case "BUMON"
                    ' BUMON is read from switch 8 and header slot 7. Its layout matches CLASS: 40
                    ' pixels, "#0", centred.
                    If gbln有効(8) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "BUMON"                 'Column名称
                        txt.DataPropertyName = "BUMON"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 40
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(7)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                ' MAKER is read from switch 9 and header slot 8. It is a 60-pixel centred code
                ' shown with "#0".
                Case "MAKER"
                    If gbln有効(9) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "MAKER"                 'Column名称
                        txt.DataPropertyName = "MAKER"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(8)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' TEIKA starts the group of amount columns: right aligned, 100 pixels wide, shown
                ' with a currency-style format.
                Case "TEIKA"
                    ' The header uses index 9. The switch and the header are not related.
                    If gbln有効(30) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TEIKA"                 'Column名称
                        txt.DataPropertyName = "TEIKA"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        ' The VB literal "\\#,##0.00" holds two backslashes. In a .NET numeric
                        ' format the first one escapes the second, so every value gets a leading
                        ' backslash character and then grouped digits with two decimals. Example:
                        ' 1234.5 shows as \1,234.50.
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(9)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' IDKIN is read from switch 31 and header slot 10. Its width, alignment and format
                ' match TEIKA, so the two read as a pair.
                Case "IDKIN"
                    ' The header index here is the number that CLASS uses as its
                    ' switch. Switch and heading values are drawn from one pool of numbers and
                    ' do not pair up by field.
                    If gbln有効(31) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "IDKIN"                 'Column名称
                        txt.DataPropertyName = "IDKIN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        ' The same escaped-backslash amount format appears on every money column
                        ' from here through HUKIN10S. Change it in all of them together if the
                        ' display style changes.
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(10)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' URITAX is read from switch 15 and header slot 11. It is a 60-pixel centred flag
                ' column.
                Case "URITAX"
                    If gbln有効(15) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "URITAX"                 'Column名称
                        txt.DataPropertyName = "URITAX"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' "0" sets a minimum of one digit and does not limit the width. Example: 3
                        ' shows as 3 and 12 shows as 12.
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(11)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SIRTAX is read from switch 16 and header slot 12. Its layout is the same as
                ' URITAX directly above it.
                Case "SIRTAX"
                    If gbln有効(16) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIRTAX"                 'Column名称
                        txt.DataPropertyName = "SIRTAX"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(12)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' ITAK is read from switch 17 and header slot 13. It is a 40-pixel centred
                ' single-digit style column using "0".
                Case "ITAK"
                    If gbln有効(17) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "ITAK"                 'Column名称
                        txt.DataPropertyName = "ITAK"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 40
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(13)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SETKUB is read from switch 18 and header slot 14. At 50 pixels it is the only
                ' column of that width.
                Case "SETKUB"
                    If gbln有効(18) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SETKUB"                 'Column名称
                        txt.DataPropertyName = "SETKUB"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 50
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(14)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' MIX is read from switch 22 and header slot 15.
                Case "MIX"
                    If gbln有効(22) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "MIX"                 'Column名称
                        txt.DataPropertyName = "MIX"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' "000" pads to three digits. Example: 7 shows as 007, while 1234 shows
                        ' all four digits as 1234.
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(15)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' TANABAN is read from switch 23 and header slot 16.
                Case "TANABAN"
                    If gbln有効(23) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TANABAN"                 'Column名称
                        txt.DataPropertyName = "TANABAN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' The eight-zero format left-pads to eight digits. Example: 123 shows as
                        ' 00000123. At 60 pixels a full eight-digit value may be cut off.
                        txt.DefaultCellStyle.Format = "00000000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(16)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SYUKYU is read from switch 25 and header slot 17.
                Case "SYUKYU"
                    If gbln有効(25) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SYUKYU"                 'Column名称
                        txt.DataPropertyName = "SYUKYU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 40
                        ' "00" pads to two digits. Example: 5 shows as 05 and 12 stays 12.
                        txt.DefaultCellStyle.Format = "00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(17)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' DOSUU is read from switch 26 and header slot 18. It is right aligned as a
                ' decimal quantity.
                Case "DOSUU"
                    If gbln有効(26) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "DOSUU"                  'Column名称
                        txt.DataPropertyName = "DOSUU"      'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 40
                        ' "#0.00" gives exactly two decimals and no grouping. Example: 3.456 shows
                        ' as 3.46 and 0.5 shows as 0.50.
                        txt.DefaultCellStyle.Format = "#0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(18)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' YOURYOU is read from switch 27 and header slot 19.
                Case "YOURYOU"
                    If gbln有効(27) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "YOURYOU"                 'Column名称
                        txt.DataPropertyName = "YOURYOU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' "#,##0.00" groups thousands and keeps two decimals, with no leading
                        ' symbol. Example: 1234.5 shows as 1,234.50.
                        txt.DefaultCellStyle.Format = "#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(19)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' IRISUU is read from switch 28 and header slot 20. Its width and format are the
                ' same as YOURYOU.
                Case "IRISUU"
                    If gbln有効(28) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "IRISUU"                 'Column名称
                        txt.DataPropertyName = "IRISUU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(20)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' TANI is read from switch 29 and header slot 21. It is right aligned using "#0".
                Case "TANI"
                    If gbln有効(29) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TANI"                 'Column名称
                        txt.DataPropertyName = "TANI"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(21)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' TANTO is read from switch 24 and header slot 22.
                Case "TANTO"
                    If gbln有効(24) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TANTO"                 'Column名称
                        txt.DataPropertyName = "TANTO"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' "00000" pads to five digits. Example: 42 shows as 00042.
                        txt.DefaultCellStyle.Format = "00000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(22)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' REPOT is read from switch 11 and header slot 23.
                Case "REPOT"
                    If gbln有効(11) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "REPOT"                 'Column名称
                        txt.DataPropertyName = "REPOT"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' "0000" pads to four digits. Example: 7 shows as 0007.
                        txt.DefaultCellStyle.Format = "0000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(23)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If


                ' SIIRE1, SIIRENM1 and EOSCD1 are each read from switch 32, so they appear or
                ' disappear together.
                Case "SIIRE1"
                    If gbln有効(32) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIIRE1"                 'Column名称
                        txt.DataPropertyName = "SIIRE1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' "000000" pads to six digits. Example: 123 shows as 000123. The same
                        ' format is used for SIIRE2 and SIIRE3.
                        txt.DefaultCellStyle.Format = "000000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(24)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SIIRENM1 is text: 120 pixels, left aligned, no Format. Its header comes from
                ' slot 25.
                Case "SIIRENM1"
                    If gbln有効(32) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIIRENM1"                 'Column名称
                        txt.DataPropertyName = "SIIRENM1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        ' The 120-pixel width is shared by SIIRENM1, SIIRENM2 and SIIRENM3, so the
                        ' name columns of the three sets line up.
                        txt.Width = 120
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(25)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' EOSCD1 takes header slot 26. Unlike the EOSCD column added in the SCD branch, it
                ' is an ordinary field with its own Case.
                Case "EOSCD1"
                    ' This is the third field on switch 32.
                    If gbln有効(32) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "EOSCD1"                 'Column名称
                        txt.DataPropertyName = "EOSCD1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        ' The fourteen-zero format left-pads to fourteen digits. Example: 123
                        ' shows as 00000000000123. A value with more digits is shown in full.
                        txt.DefaultCellStyle.Format = "00000000000000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(26)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' UKINS1 is read from the switch at index C_発注_T, a constant from clsCONSTANS. The
                ' same constant is used further down as the header slot for TDKINS, so changing it
                ' moves both.
                Case "UKINS1"
                    If gbln有効(C_発注_T) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKINS1"                 'Column名称
                        txt.DataPropertyName = "UKINS1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(27)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' UKIN1 is read from the switch at index C_売上_T. That constant is also the header
                ' slot of TDKIN.
                Case "UKIN1"
                    If gbln有効(C_売上_T) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKIN1"                 'Column名称
                        txt.DataPropertyName = "UKIN1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(28)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' DKINS1 is read from literal switch 35 and header slot 29. It sits between two
                ' columns whose switches are named constants.
                Case "DKINS1"
                    If gbln有効(35) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "DKINS1"                 'Column名称
                        txt.DataPropertyName = "DKINS1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(29)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' DKIN1 is read from the switch at index C_仕入_T. The same constant gives the
                ' header slot of SIIRENM2.
                Case "DKIN1"
                    If gbln有効(C_仕入_T) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "DKIN1"                 'Column名称
                        txt.DataPropertyName = "DKIN1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(30)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' TUKINS is read from switch 37 and header slot 31.
                Case "TUKINS"
                    If gbln有効(37) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TUKINS"                 'Column名称
                        txt.DataPropertyName = "TUKINS"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(31)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' TUKIN is read from the switch at index C_移動_T. That constant is also the header
                ' slot of UKINS2.
                Case "TUKIN"
                    If gbln有効(C_移動_T) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TUKIN"                 'Column名称
                        txt.DataPropertyName = "TUKIN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(32)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' TDKINS is read from the switch at index C_棚卸_T, while its header comes from slot
                ' C_発注_T. C_棚卸_T is also the header slot of UKIN2.
                Case "TDKINS"
                    If gbln有効(C_棚卸_T) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TDKINS"                 'Column名称
                        txt.DataPropertyName = "TDKINS"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(C_発注_T)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' TDKIN is read from literal switch 40 and header slot C_売上_T. Slot 40 of the
                ' header array is used by DKINS2 further down.
                Case "TDKIN"
                    If gbln有効(40) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TDKIN"                 'Column名称
                        txt.DataPropertyName = "TDKIN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(C_売上_T)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If


                ' SIIRE2, SIIRENM2 and EOSCD2 are each read from switch 41, so these three columns
                ' show or hide as one set.
                Case "SIIRE2"
                    If gbln有効(41) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIIRE2"                 'Column名称
                        txt.DataPropertyName = "SIIRE2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' SIIRE2 takes header slot 35. The number 35 is also the switch index of
                        ' DKINS1 above.
                        txt.DefaultCellStyle.Format = "000000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(35)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SIIRENM2 takes its header from slot C_仕入_T, the same constant used as DKIN1's
                ' switch.
                Case "SIIRENM2"
                    If gbln有効(41) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIIRENM2"                 'Column名称
                        txt.DataPropertyName = "SIIRENM2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 120
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(C_仕入_T)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' EOSCD2 is read from switch 41 and header slot 37. It pads to fourteen digits
                ' like EOSCD1.
                Case "EOSCD2"
                    If gbln有効(41) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "EOSCD2"                 'Column名称
                        txt.DataPropertyName = "EOSCD2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "00000000000000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(37)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' UKINS2 is read from switch 42, and its header slot is the constant C_移動_T.
                Case "UKINS2"
                    If gbln有効(42) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKINS2"                 'Column名称
                        txt.DataPropertyName = "UKINS2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(C_移動_T)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' UKIN2 is read from switch 43, and its header slot is the constant C_棚卸_T.
                Case "UKIN2"
                    If gbln有効(43) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKIN2"                 'Column名称
                        txt.DataPropertyName = "UKIN2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(C_棚卸_T)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' DKINS2 is read from switch 44 and header slot 40.
                Case "DKINS2"
                    If gbln有効(44) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "DKINS2"                 'Column名称
                        txt.DataPropertyName = "DKINS2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(40)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' DKIN2 is read from switch 45 and header slot 41.
                Case "DKIN2"
                    If gbln有効(45) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "DKIN2"                 'Column名称
                        txt.DataPropertyName = "DKIN2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(41)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' SIIRE3, SIIRENM3 and EOSCD3 are each read from switch 46. Their header slots are
                ' 42, 43 and 44.
                Case "SIIRE3"
                    If gbln有効(46) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIIRE3"                 'Column名称
                        txt.DataPropertyName = "SIIRE3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "000000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(42)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                Case "SIIRENM3"
                    If gbln有効(46) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIIRENM3"                 'Column名称
                        txt.DataPropertyName = "SIIRENM3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 120
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(43)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' EOSCD3 uses the same fourteen-digit zero padding and 100-pixel width as EOSCD1
                ' and EOSCD2.
                Case "EOSCD3"
                    If gbln有効(46) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "EOSCD3"                 'Column名称
                        txt.DataPropertyName = "EOSCD3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "00000000000000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(44)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' UKINS3, UKIN3, DKINS3 and DKIN3 are read from switches 47 to 50. Their header
                ' slots are 45 to 48, two below each switch.
                Case "UKINS3"
                    If gbln有効(47) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKINS3"                 'Column名称
                        txt.DataPropertyName = "UKINS3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(45)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                Case "UKIN3"
                    If gbln有効(48) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKIN3"                 'Column名称
                        txt.DataPropertyName = "UKIN3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(46)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                Case "DKINS3"
                    If gbln有効(49) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "DKINS3"                 'Column名称
                        txt.DataPropertyName = "DKINS3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(47)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                Case "DKIN3"
                    If gbln有効(50) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "DKIN3"                 'Column名称
                        txt.DataPropertyName = "DKIN3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(48)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If


                ' HINBAN is read from switch 12 and header slot 49. With no Format it is shown as
                ' stored, centred.
                Case "HINBAN"
                    If gbln有効(12) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HINBAN"                 'Column名称
                        txt.DataPropertyName = "HINBAN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(49)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' COLOR is read from switch 13 and header slot 50. It is centred text with no
                ' Format.
                Case "COLOR"
                    If gbln有効(13) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "COLOR"                 'Column名称
                        txt.DataPropertyName = "COLOR"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(50)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SSIZE is read from switch 14 and header slot 51. It is 60 pixels of centred
                ' text.
                Case "SSIZE"
                    If gbln有効(14) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SSIZE"                 'Column名称
                        txt.DataPropertyName = "SSIZE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(51)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' COLONO is read from switch 57 and header slot 52.
                Case "COLONO"
                    If gbln有効(57) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "COLONO"                 'Column名称
                        txt.DataPropertyName = "COLONO"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' Example for "0000": a COLONO of 12 shows as 0012. SIZENO uses the same
                        ' padding.
                        txt.DefaultCellStyle.Format = "0000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(52)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SIZENO is read from switch 58 and header slot 53.
                Case "SIZENO"
                    If gbln有効(58) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SIZENO"                 'Column名称
                        txt.DataPropertyName = "SIZENO"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        ' At 65 pixels SIZENO is the only column of that width.
                        txt.Width = 65
                        txt.DefaultCellStyle.Format = "0000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(53)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' KISETU is read from switch 59 and header slot 54.
                Case "KISETU"
                    If gbln有効(59) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KSETU"                 'Column名称
                        txt.DataPropertyName = "KISETU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' The column Name on the line above is KSETU while the binding property is
                        ' KISETU. Lookups in dgvBody.Columns by name need the Name value. The "00"
                        ' format pads to two digits, so 3 shows as 03.
                        txt.DefaultCellStyle.Format = "00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(54)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' GENKA is read from switch 60 and header slot 55.
                Case "GENKA"
                    If gbln有効(60) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "GENKA"                 'Column名称
                        txt.DataPropertyName = "GENKA"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        ' This amount format has no decimal places. Example: 1234.4 shows as
                        ' \1,234 with the same leading backslash as the two-decimal amounts.
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(55)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' PRES is read from switch 61 and header slot 56. It shares GENKA's whole-number
                ' amount format.
                Case "PRES"
                    If gbln有効(61) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "PRES"                 'Column名称
                        txt.DataPropertyName = "PRES"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(56)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' NKUBN1 is read from switch 19 and header slot 57. It is right aligned even
                ' though it uses the single-digit "0" format that other code columns show centred.
                Case "NKUBN1"
                    If gbln有効(19) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "NKUBN1"                 'Column名称
                        txt.DataPropertyName = "NKUBN1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(57)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' NKUBN2 is read from switch 20 and header slot 58. Its layout matches NKUBN1.
                Case "NKUBN2"
                    If gbln有効(20) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "NKUBN2"                 'Column名称
                        txt.DataPropertyName = "NKUBN2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(58)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' PBAISU is read from switch 21 and header slot 59. It is 70 pixels wide, right
                ' aligned, using "#0".
                Case "PBAISU"
                    If gbln有効(21) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "PBAISU"                 'Column名称
                        txt.DataPropertyName = "PBAISU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(59)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If


                ' KIKAKCD1 to KIKAKCD6 are read from switches 62 to 67 and header slots 60 to 65.
                ' Each header slot is two below its switch.
                Case "KIKAKCD1"
                    If gbln有効(62) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KIKAKCD1"                 'Column名称
                        txt.DataPropertyName = "KIKAKCD1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        ' "000" pads to three digits. Example: 5 shows as 005. All six KIKAKCD
                        ' columns share this format and width.
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(60)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                Case "KIKAKCD2"
                    If gbln有効(63) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KIKAKCD2"                 'Column名称
                        txt.DataPropertyName = "KIKAKCD2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(61)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                Case "KIKAKCD3"
                    If gbln有効(64) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KIKAKCD3"                 'Column名称
                        txt.DataPropertyName = "KIKAKCD3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(62)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                Case "KIKAKCD4"
                    If gbln有効(65) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KIKAKCD4"                 'Column名称
                        txt.DataPropertyName = "KIKAKCD4"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(63)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                Case "KIKAKCD5"
                    If gbln有効(66) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KIKAKCD5"                 'Column名称
                        txt.DataPropertyName = "KIKAKCD5"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(64)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                Case "KIKAKCD6"
                    If gbln有効(67) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KIKAKCD6"                 'Column名称
                        txt.DataPropertyName = "KIKAKCD6"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 60
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(65)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' KUKIN1, KUKIN2 and KUKIN3 are read from switches 51, 52 and 53. Their header
                ' slots are 66, 67 and 68.
                Case "KUKIN1"
                    If gbln有効(51) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KUKIN1"                 'Column名称
                        txt.DataPropertyName = "KUKIN1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(66)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                Case "KUKIN2"
                    If gbln有効(52) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KUKIN2"                 'Column名称
                        txt.DataPropertyName = "KUKIN2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(67)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                Case "KUKIN3"
                    If gbln有効(53) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KUKIN3"                 'Column名称
                        txt.DataPropertyName = "KUKIN3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(68)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HINKUBN1 and HINKUBN2 are each read from switch 69, so they appear together.
                ' Their header slots are 69 and 70.
                Case "HINKUBN1"
                    If gbln有効(69) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HINKUBN1"                 'Column名称
                        txt.DataPropertyName = "HINKUBN1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        ' Example for "000": 7 shows as 007. HINKUBN2 uses the same format.
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(69)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                Case "HINKUBN2"
                    If gbln有効(69) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HINKUBN2"                 'Column名称
                        txt.DataPropertyName = "HINKUBN2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        txt.DefaultCellStyle.Format = "000"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(70)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' UDATE is read from switch 54 and header slot 71.
                Case "UDATE"
                    If gbln有効(54) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UDATE"                 'Column名称
                        txt.DataPropertyName = "UDATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        ' In a numeric format the slash is copied as a literal and the zeros fill
                        ' from the right. Example: the number 12345678 shows as 1234/56/78. A
                        ' value stored as text is not reformatted.
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(71)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SSDATE is read from switch 55 and header slot 72. It uses the same
                ' slash-separated eight-digit format as UDATE.
                Case "SSDATE"
                    If gbln有効(55) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SSDATE"                 'Column名称
                        txt.DataPropertyName = "SSDATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(72)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' ESDATE is read from switch 56 and header slot 73.
                Case "ESDATE"
                    If gbln有効(56) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "ESDATE"                 'Column名称
                        txt.DataPropertyName = "ESDATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(73)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' From OPEN1 through GAZOU, every header slot is one more than its switch index.
                ' Example: OPEN1 reads switch 73 and slot 74, and GAZOU reads switch 102 and slot
                ' 103.
                Case "OPEN1"
                    If gbln有効(73) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "OPEN1"                 'Column名称
                        txt.DataPropertyName = "OPEN1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(74)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' KINKYU is read from switch 74 and header slot 75. It is centred with no Format.
                Case "KINKYU"
                    If gbln有効(74) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KINKYU"                 'Column名称
                        txt.DataPropertyName = "KINKYU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(75)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' KDATE is read from switch 75 and header slot 76.
                Case "KDATE"
                    ' From here on, many headers pass through Format with an empty style, which
                    ' returns the header entry as text.
                    If gbln有効(75) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KDATE"                 'Column名称
                        txt.DataPropertyName = "KDATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(76), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' HUKIN1 to HUKIN10S alternate between a plain and an S field for each number. The
                ' switches run 76 to 95 and the header slots run 77 to 96. Example: HUKIN3 reads
                ' switch 80 and slot 81.
                Case "HUKIN1"
                    ' Each HUKIN column has its own switch, so a plain column and its S partner
                    ' can be shown or hidden separately.
                    If gbln有効(76) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN1"                 'Column名称
                        txt.DataPropertyName = "HUKIN1"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(77), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN1S is read from switch 77 and header slot 78.
                Case "HUKIN1S"
                    If gbln有効(77) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN1S"                 'Column名称
                        txt.DataPropertyName = "HUKIN1S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(78), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN2 is read from switch 78 and header slot 79.
                Case "HUKIN2"
                    If gbln有効(78) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN2"                 'Column名称
                        txt.DataPropertyName = "HUKIN2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(79), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN2S is read from switch 79 and header slot 80.
                Case "HUKIN2S"
                    If gbln有効(79) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN2S"                 'Column名称
                        txt.DataPropertyName = "HUKIN2S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(80), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN3 is read from switch 80 and header slot 81.
                Case "HUKIN3"
                    If gbln有効(80) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN3"                 'Column名称
                        txt.DataPropertyName = "HUKIN3"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(81), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN3S is read from switch 81 and header slot 82.
                Case "HUKIN3S"
                    If gbln有効(81) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN3S"                 'Column名称
                        txt.DataPropertyName = "HUKIN3S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(82), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN4 is read from switch 82 and header slot 83.
                Case "HUKIN4"
                    If gbln有効(82) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN4"                 'Column名称
                        txt.DataPropertyName = "HUKIN4"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(83), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN4S is read from switch 83 and header slot 84.
                Case "HUKIN4S"
                    If gbln有効(83) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN4S"                 'Column名称
                        txt.DataPropertyName = "HUKIN4S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(84), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN5 is read from switch 84 and header slot 85.
                Case "HUKIN5"
                    If gbln有効(84) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN5"                 'Column名称
                        txt.DataPropertyName = "HUKIN5"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(85), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN5S is read from switch 85 and header slot 86.
                Case "HUKIN5S"
                    If gbln有効(85) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN5S"                 'Column名称
                        txt.DataPropertyName = "HUKIN5S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(86), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN6 is read from switch 86 and header slot 87.
                Case "HUKIN6"
                    If gbln有効(86) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN6"                 'Column名称
                        txt.DataPropertyName = "HUKIN6"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(87), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN6S is read from switch 87 and header slot 88.
                Case "HUKIN6S"
                    If gbln有効(87) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN6S"                 'Column名称
                        txt.DataPropertyName = "HUKIN6S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(88), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN7 is read from switch 88 and header slot 89.
                Case "HUKIN7"
                    If gbln有効(88) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN7"                 'Column名称
                        txt.DataPropertyName = "HUKIN7"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(89), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN7S is read from switch 89 and header slot 90.
                Case "HUKIN7S"
                    If gbln有効(89) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN7S"                 'Column名称
                        txt.DataPropertyName = "HUKIN7S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(90), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN8 is read from switch 90 and header slot 91.
                Case "HUKIN8"
                    If gbln有効(90) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN8"                 'Column名称
                        txt.DataPropertyName = "HUKIN8"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(91), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN8S is read from switch 91 and header slot 92.
                Case "HUKIN8S"
                    If gbln有効(91) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN8S"                 'Column名称
                        txt.DataPropertyName = "HUKIN8S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(92), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN9 is read from switch 92 and header slot 93.
                Case "HUKIN9"
                    If gbln有効(92) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN9"                 'Column名称
                        txt.DataPropertyName = "HUKIN9"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(93), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN9S is read from switch 93 and header slot 94.
                Case "HUKIN9S"
                    If gbln有効(93) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN9S"                 'Column名称
                        txt.DataPropertyName = "HUKIN9S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(94), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN10 is read from switch 94 and header slot 95.
                Case "HUKIN10"
                    If gbln有効(94) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN10"                 'Column名称
                        txt.DataPropertyName = "HUKIN10"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(95), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HUKIN10S is read from switch 95 and header slot 96. It is the last column with
                ' the two-decimal amount format.
                Case "HUKIN10S"
                    If gbln有効(95) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HUKIN10S"                 'Column名称
                        txt.DataPropertyName = "HUKIN10S"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 100
                        txt.DefaultCellStyle.Format = "\\#,##0.00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(96), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HTDATE is read from switch 96 and header slot 97. It uses the slash-separated
                ' eight-digit format.
                Case "HTDATE"
                    If gbln有効(96) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HTDATE"                 'Column名称
                        txt.DataPropertyName = "HTDATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        ' Example: 87654321 shows as 8765/43/21. A value with fewer digits is
                        ' zero-padded on the left first, so 1234 shows as 0000/12/34.
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(97), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' SMDATE is read from switch 97 and header slot 98. It has the same date-style
                ' format as HTDATE.
                Case "SMDATE"
                    If gbln有効(97) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "SMDATE"                 'Column名称
                        txt.DataPropertyName = "SMDATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(98), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                    'MEMO
                Case "MEMO"
                    ' MEMO is read from switch 98 and header slot 99. It is one of the few columns
                    ' whose header is left aligned, matching its free-text data.
                    If gbln有効(98) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "MEMO"                 'Column名称
                        txt.DataPropertyName = "MEMO"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        ' At 300 pixels MEMO is second only to NM in width.
                        txt.Width = 300
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(99), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' NBRITU is read from switch 99 and header slot 100. It is right aligned using
                ' "#0".
                Case "NBRITU"
                    If gbln有効(99) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "NBRITU"                 'Column名称
                        txt.DataPropertyName = "NBRITU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(100), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HMINSUU and HMAXSUU are read from switches 100 and 101 and header slots 101 and
                ' 102. They share width, format and alignment so the pair lines up.
                Case "HMINSUU"
                    If gbln有効(100) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HMINSUU"                 'Column名称
                        txt.DataPropertyName = "HMINSUU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(101), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                Case "HMAXSUU"
                    If gbln有効(101) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HMAXSUU"                 'Column名称
                        txt.DataPropertyName = "HMAXSUU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(102), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' GAZOU is read from switch 102 and header slot 103. It is shown as plain
                ' left-aligned text with no Format.
                Case "GAZOU"
                    If gbln有効(102) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "GAZOU"                 'Column名称
                        txt.DataPropertyName = "GAZOU"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 130
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(103), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End If

                ' HKUBN through HATDATE are gated by the separate gbln有効_Syohn_H array at indexes
                ' 4 to 9, not by gbln有効. Their header slots are that index plus 100. Example:
                ' HKUBN reads index 4 and slot 104.
                Case "HKUBN"
                    ' gbln有効_Syohn_H needs at least ten entries, since index 9 is the highest
                    ' read. Otherwise reaching HATDATE throws an index error.
                    If gbln有効_Syohn_H(4) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HKUBN"                 'Column名称
                        txt.DataPropertyName = "HKUBN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(104), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HATEN is read from gbln有効_Syohn_H(5) and header slot 105. It is right aligned
                ' using "#0".
                Case "HATEN"
                    If gbln有効_Syohn_H(5) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HATEN"                 'Column名称
                        txt.DataPropertyName = "HATEN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(105), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' HALOT is read from gbln有効_Syohn_H(6) and header slot 106.
                Case "HALOT"
                    If gbln有効_Syohn_H(6) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "HALOT"                 'Column名称
                        txt.DataPropertyName = "HALOT"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(106), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' TZAIKO is read from gbln有効_Syohn_H(7) and header slot 107.
                Case "TZAIKO"
                    If gbln有効_Syohn_H(7) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TZAIKO"                 'Column名称
                        txt.DataPropertyName = "TZAIKO"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "#0"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(107), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                ' ZHADATE is read from gbln有効_Syohn_H(8) and header slot 108. It uses the
                ' slash-separated eight-digit format.
                Case "ZHADATE"
                    If gbln有効_Syohn_H(8) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "ZHADATE"                 'Column名称
                        txt.DataPropertyName = "ZHADATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(108), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' HATDATE is read from gbln有効_Syohn_H(9) and header slot 109.
                Case "HATDATE"
                    If gbln有効_Syohn_H(9) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        ' HATDATE's Name, DataPropertyName and header slot all follow the same
                        ' pattern as ZHADATE, so the two columns line up as a pair.
                        txt.Name = "HATDATE"                 'Column名称
                        txt.DataPropertyName = "HATDATE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 80
                        txt.DefaultCellStyle.Format = "0000/00/00"
                        '表示項目名
                        txt.HeaderText = Format(gstr帳票ヘッダ項目Data(109), "")
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                    'メニュー
                Case "MENKUBN"
                    ' MENKUBN is read from switch 108 and header slot 110. It goes back to the
                    ' main gbln有効 array after the gbln有効_Syohn_H block.
                    If gbln有効(108) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "MENKUBN"                 'Column名称
                        txt.DataPropertyName = "MENKUBN"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(110)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If

                ' TAXNO_D is read from switch 138 and header slot 113. Its header slot is above
                ' those of TAXNO and TAXNO2, even though it comes first in the Case order.
                Case "TAXNO_D"
                    ' On the TAXNO and _K2 columns, the switch decides whether the column is built
                    ' at all, and gblnMultiTax only decides whether it is visible. A hidden column
                    ' still takes a grid index, so the indexes of the columns after it do not
                    ' change.
                    If gbln有効(138) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TAXNO_D"                 'Column名称
                        txt.DataPropertyName = "TAXNO_D"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(113)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' TAXNO is read from switch 139 and header slot 111. It is hidden along with the
                ' others when gblnMultiTax is False.
                Case "TAXNO"
                    If gbln有効(139) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TAXNO"                 'Column名称
                        txt.DataPropertyName = "TAXNO"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(111)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' TAXNO2 is read from switch 140 and header slot 112.
                Case "TAXNO2"
                    If gbln有効(140) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "TAXNO2"                 'Column名称
                        txt.DataPropertyName = "TAXNO2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(112)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' UKINS_K2 to UKIN2_K2 are read from switches 141 to 146 and header slots 114 to
                ' 119. Each slot is 27 below its switch. Example: UKINS1_K2 reads switch 143 and
                ' slot 116.
                Case "UKINS_K2"
                    If gbln有効(141) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKINS_K2"                 'Column名称
                        txt.DataPropertyName = "UKINS_K2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 90
                        ' These _K2 amounts show whole numbers with the leading backslash: 1234.4
                        ' shows as \1,234. Their headers are centred while the data is right
                        ' aligned.
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(114)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' UKIN_K2 is read from switch 142 and header slot 115. It is hidden unless
                ' gblnMultiTax is True.
                Case "UKIN_K2"
                    If gbln有効(142) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKIN_K2"                 'Column名称
                        txt.DataPropertyName = "UKIN_K2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 90
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(115)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' UKINS1_K2 is read from switch 143 and header slot 116.
                Case "UKINS1_K2"
                    If gbln有効(143) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKINS1_K2"                 'Column名称
                        txt.DataPropertyName = "UKINS1_K2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 90
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(116)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' UKIN1_K2 is read from switch 144 and header slot 117.
                Case "UKIN1_K2"
                    If gbln有効(144) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKIN1_K2"                 'Column名称
                        txt.DataPropertyName = "UKIN1_K2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 90
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(117)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' UKINS2_K2 is read from switch 145 and header slot 118.
                Case "UKINS2_K2"
                    If gbln有効(145) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKINS2_K2"                 'Column名称
                        txt.DataPropertyName = "UKINS2_K2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 90
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(118)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' UKIN2_K2 is read from switch 146 and header slot 119. It is the last of the
                ' columns tied to gblnMultiTax.
                Case "UKIN2_K2"
                    If gbln有効(146) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "UKIN2_K2"                 'Column名称
                        txt.DataPropertyName = "UKIN2_K2"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 90
                        txt.DefaultCellStyle.Format = "\\#,##0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(119)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        '消費税対応
                        txt.Visible = gblnMultiTax
                    End If

                ' KC_TAISYO_FLG is read from switch 161 and header slot 120. It is a centred
                ' single-digit value with "0", always visible once built.
                Case "KC_TAISYO_FLG"
                    ' The Cases for switches 161 and 162 read the highest indexes in gbln有効. The
                    ' array needs at least 163 entries, or reaching the KC_HATYU_TYPE Case throws
                    ' an index error.
                    If gbln有効(161) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KC_TAISYO_FLG"                 'Column名称
                        txt.DataPropertyName = "KC_TAISYO_FLG"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        txt.Width = 70
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(120)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                Case "KC_HATYU_TYPE"
                    ' KC_HATYU_TYPE is the final Case. A field added to the table after it still
                    ' needs its own Case here before it can appear in the grid.
                    If gbln有効(162) = True Then
                        ''grid列作成
                        txt = New DataGridViewTextBoxColumn
                        '幅
                        txt.Name = "KC_HATYU_TYPE"                 'Column名称
                        txt.DataPropertyName = "KC_HATYU_TYPE"     'データバインディング用名称(dsのテーブルフィールドと一致)
                        txt.SortMode = DataGridViewColumnSortMode.NotSortable
                        ' At 70 pixels this column matches KC_TAISYO_FLG, MENKUBN and the TAXNO
                        ' group.
                        txt.Width = 70
                        ' This is a centred "0" flag on switch 162. Its header is slot 121.
                        txt.DefaultCellStyle.Format = "0"
                        '表示項目名
                        txt.HeaderText = gstr帳票ヘッダ項目Data(121)
                        'ヘッダー位置
                        txt.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        'データ位置
                        txt.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
            End Select

            ' This single insert serves every Case. It runs only when the Case just handled built
            ' a column, and relies on txt having been cleared after the previous insert.
            If txt IsNot Nothing Then
                ' Because every column was removed at the start and intspc rises with each insert,
                ' the index here always equals the current column count. Each field's column
                ' therefore lands after everything already added.
                dgvBody.Columns.Insert(intspc, txt)
                ' Resetting txt keeps this column from being inserted again for the next field. If
                ' that field builds nothing, txt is still Nothing and the check above skips it.
                txt = Nothing
                ' Example: if CD and NM are inserted at 0 and 1, intspc reaches 2, so the next
                ' enabled field goes to index 2.
                intspc = intspc + 1
            End If
        Next

        ' The flag is set only after the loop finishes. If an exception is thrown partway through
        ' the rebuild, it keeps its earlier value.
        mblnDataGridSet = True
    End Sub


End Class
