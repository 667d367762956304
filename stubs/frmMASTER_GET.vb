' Stand-in for the maker's dialogs of clsCommDB (not served by any registry): the master lookup dialog,
' the password dialog and the monitor detail form that the program hands its connection to.
Imports Npgsql

Namespace clsCommDB

    ''' <summary>マスタ検索ダイアログ：mintInMaster のコードと名称を一覧し、選んだ行を返す。</summary>
    Public Class frmMASTER_GET
        Inherits Form

        Public mcnnMate As NpgsqlConnection
        Public mobjCmn As New mclsCommDB
        Public mintInMaster As Integer
        Public mintInKaisya As Integer
        Public mblnInCond1_Flag As Boolean
        Public mstrInCond1_Name As String = ""
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean
        Public mstrInCond2_Name As String = ""
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long

        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long
        Public mstrOutNM As String = ""

        Private ReadOnly lblCond1 As New Label
        Private ReadOnly dgvList As New DataGridView
        Private ReadOnly btnOK As New Button
        Private ReadOnly btnCancel As New Button

        Public Sub New()
            Text = "マスタ検索"
            ClientSize = New Size(420, 440)
            StartPosition = FormStartPosition.CenterParent
            KeyPreview = True
            lblCond1.SetBounds(8, 8, 400, 20)
            dgvList.SetBounds(8, 32, 404, 360)
            dgvList.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            dgvList.ReadOnly = True
            dgvList.AllowUserToAddRows = False
            dgvList.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvList.MultiSelect = False
            btnOK.Text = "選択"
            btnOK.SetBounds(232, 400, 88, 30)
            btnCancel.Text = "取消"
            btnCancel.SetBounds(324, 400, 88, 30)
            btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            btnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            btnCancel.DialogResult = DialogResult.Cancel
            CancelButton = btnCancel
            Controls.AddRange(New Control() {lblCond1, dgvList, btnOK, btnCancel})
            AddHandler btnOK.Click, Sub() subPick()
            AddHandler dgvList.CellDoubleClick, Sub() subPick()
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            mblnOutFlag = False
            lblCond1.Visible = mblnInCond1_Flag
            lblCond1.Text = mstrInCond1_Name & " " & mlngInCond1_From & " ～ " & mlngInCond1_To
            Dim dtb As New DataTable
            mobjCmn.mcnnMate = mcnnMate
            mobjCmn.fncSQL_Fill(fncSQL(), dtb, New NpgsqlParameter("k", mintInKaisya),
                                New NpgsqlParameter("f", mlngInCond1_From), New NpgsqlParameter("t", mlngInCond1_To))
            dgvList.DataSource = dtb
            dgvList.Focus()
        End Sub

        ''' <summary>マスタ番号の一覧 SQL。店舗別のマスタは範囲（To が 0 以外）の店舗に限る。</summary>
        Private Function fncSQL() As String
            Const C_店舗範囲 As String = " AND (@t = 0 OR {0} BETWEEN @f AND @t)"
            Select Case mintInMaster
                Case 3 : Return "SELECT CD, NM FROM DBNRI WHERE KAISYA = @k ORDER BY CD"
                Case 4 : Return "SELECT CD, NM FROM TENPO WHERE KAISYA = @k" & String.Format(C_店舗範囲, "CD") & " ORDER BY CD"
                Case 5 : Return "SELECT CD, NM FROM BUNRI WHERE KAISYA = @k ORDER BY CD"
                Case 6 : Return "SELECT CD, NM FROM BUMON WHERE KAISYA = @k ORDER BY CD"
                Case 7 : Return "SELECT CD, NM FROM CLASS WHERE KAISYA = @k ORDER BY CD"
                Case 8 : Return "SELECT CD, NM FROM SIIRE WHERE KAISYA = @k ORDER BY CD"
                Case 9 : Return "SELECT CD, NM FROM MAKER WHERE KAISYA = @k ORDER BY CD"
                Case 10 : Return "SELECT CD, MIN(NM) AS NM FROM SYOHN WHERE KAISYA = @k AND DELDATE = 0" & String.Format(C_店舗範囲, "TENPO") & " GROUP BY CD ORDER BY CD"
                Case 14 : Return "SELECT CD, NM FROM TANTO WHERE KAISYA = @k ORDER BY CD"
                Case 22 : Return "SELECT CCD AS CD, NM FROM KMF WHERE KAISYA = @k ORDER BY CCD"
                Case 23 : Return "SELECT CD, MIN(NM) AS NM FROM REGMF WHERE KAISYA = @k" & String.Format(C_店舗範囲, "TENPO") & " GROUP BY CD ORDER BY CD"
                Case Else : Return "SELECT 0 AS CD, '' AS NM WHERE FALSE AND @k = @k AND @f = @t"
            End Select
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                subPick()
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Private Sub subPick()
            If dgvList.CurrentRow Is Nothing Then Exit Sub
            mlngOutCD = CLng(dgvList.CurrentRow.Cells("CD").Value)
            mstrOutNM = dgvList.CurrentRow.Cells("NM").Value.ToString()
            mblnOutFlag = True
            DialogResult = DialogResult.OK
        End Sub

    End Class

    ''' <summary>パスワード入力ダイアログ：入力した数値を mintPassWord に置く。</summary>
    Public Class FrmPassWord
        Inherits Form

        Public mintPassWord As Integer

        Private ReadOnly txtPassWord As New TextBox

        Public Sub New()
            Text = "パスワード"
            ClientSize = New Size(260, 80)
            StartPosition = FormStartPosition.CenterParent
            txtPassWord.SetBounds(12, 12, 236, 24)
            txtPassWord.PasswordChar = "*"c
            Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            btnOK.SetBounds(160, 44, 88, 28)
            AcceptButton = btnOK
            Controls.AddRange(New Control() {txtPassWord, btnOK})
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            txtPassWord.Text = ""
            txtPassWord.Focus()
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            mintPassWord = CInt(Val(txtPassWord.Text))
            MyBase.OnFormClosed(e)
        End Sub

    End Class

    ''' <summary>モニター明細フォーム：このプログラムは接続を渡すだけで開かない。</summary>
    Public Class Frmモニター明細
        Inherits Form

        Public gcnnMate As NpgsqlConnection
    End Class

End Namespace
