Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Viewer.Win

Partial Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Private WithEvents txt03店舗From As NnsTextBox.NnsTextBox
    Private WithEvents txt03店舗To As NnsTextBox.NnsTextBox
    Private WithEvents txt06部門From As NnsTextBox.NnsTextBox
    Private WithEvents txt06部門To As NnsTextBox.NnsTextBox
    Private WithEvents txt08メーカーFrom As NnsTextBox.NnsTextBox
    Private WithEvents txt08メーカーTo As NnsTextBox.NnsTextBox
    Private WithEvents txt09クラスFrom As NnsTextBox.NnsTextBox
    Private WithEvents txt09クラスTo As NnsTextBox.NnsTextBox
    Private WithEvents txt04大分類From As NnsTextBox.NnsTextBox
    Private WithEvents txt04大分類To As NnsTextBox.NnsTextBox
    Private WithEvents txt05分類From As NnsTextBox.NnsTextBox
    Private WithEvents txt05分類To As NnsTextBox.NnsTextBox

#End Region

#Region " Windows フォーム デザイナで必要です。 "

    Friend WithEvents lblMemo1 As System.Windows.Forms.Label
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents dgvBody As System.Windows.Forms.DataGridView
    Private WithEvents txt20伝票番号To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl12顧客Note As System.Windows.Forms.Label
    Friend WithEvents lbl24年月Note As System.Windows.Forms.Label
    Friend WithEvents lbl13客層Note As System.Windows.Forms.Label
    Friend WithEvents lbl17端末番号Note As System.Windows.Forms.Label
    Friend WithEvents lbl18区分Note As System.Windows.Forms.Label
    Friend WithEvents lbl27発注日付Note As System.Windows.Forms.Label
    Friend WithEvents lbl21特売Note As System.Windows.Forms.Label
    Friend WithEvents lbl26入荷日付Note As System.Windows.Forms.Label
    Friend WithEvents lbl20伝票番号Note As System.Windows.Forms.Label
    Friend WithEvents lbl25伝票日付Note As System.Windows.Forms.Label
    Private WithEvents txt20伝票番号From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl20伝票番号NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl19振替区分Note As System.Windows.Forms.Label
    Friend WithEvents lbl16棚番号Note As System.Windows.Forms.Label
    Friend WithEvents lbl15レジ番号Note As System.Windows.Forms.Label
    Friend WithEvents lbl14酒級Note As System.Windows.Forms.Label
    Friend WithEvents lbl11担当Note As System.Windows.Forms.Label
    Private WithEvents txt27発注日付From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl27発注日付NmFrom As System.Windows.Forms.Label
    Private WithEvents txt27発注日付To As NnsTextBox.NnsTextBox
    Private WithEvents txt11担当From As NnsTextBox.NnsTextBox
    Private WithEvents txt12顧客From As NnsTextBox.NnsTextBox
    Private WithEvents txt13客層From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl23移動先店舗Note As System.Windows.Forms.Label
    Private WithEvents txt14酒級From As NnsTextBox.NnsTextBox
    Private WithEvents txt25伝票日付From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl25伝票日付NmFrom As System.Windows.Forms.Label
    Private WithEvents txt17端末番号From As NnsTextBox.NnsTextBox
    Private WithEvents txt15レジ番号From As NnsTextBox.NnsTextBox
    Private WithEvents txt18区分From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl17端末番号NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl22委託Note As System.Windows.Forms.Label
    Friend WithEvents lbl20伝票番号NmFrom As System.Windows.Forms.Label
    Private WithEvents txt24年月From As NnsTextBox.NnsTextBox
    Private WithEvents txt26入荷日付From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl24年月NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl29ダミー2Note As System.Windows.Forms.Label
    Friend WithEvents lbl28ダミー1Note As System.Windows.Forms.Label
    Friend WithEvents lbl30ダミー3Note As System.Windows.Forms.Label
    Friend WithEvents lbl10商品Note As System.Windows.Forms.Label
    Friend WithEvents lbl09クラスNote As System.Windows.Forms.Label
    Friend WithEvents lbl02時間Note As System.Windows.Forms.Label
    Friend WithEvents lbl04大分類Note As System.Windows.Forms.Label
    Friend WithEvents lbl04大分類NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl04大分類NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl05分類Note As System.Windows.Forms.Label
    Friend WithEvents lbl01日付Note As System.Windows.Forms.Label
    Friend WithEvents lbl08メーカーNote As System.Windows.Forms.Label
    Friend WithEvents lbl06部門Note As System.Windows.Forms.Label
    Friend WithEvents lbl29ダミー2 As System.Windows.Forms.Label
    Friend WithEvents lbl03店舗Note As System.Windows.Forms.Label
    Friend WithEvents lbl03店舗NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl03店舗NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl28ダミー1 As System.Windows.Forms.Label
    Friend WithEvents lbl06部門 As System.Windows.Forms.Label
    Friend WithEvents lbl03店舗から As System.Windows.Forms.Label
    Friend WithEvents lbl03店舗 As System.Windows.Forms.Label
    Friend WithEvents lbl06部門から As System.Windows.Forms.Label
    Friend WithEvents lbl06部門NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl06部門NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl08メーカー As System.Windows.Forms.Label
    Friend WithEvents lbl08メーカーNmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl08メーカーから As Label
    Friend WithEvents lbl08メーカーNmTo As Label
    Friend WithEvents lbl09クラス As Label
    Friend WithEvents lbl09クラスNmFrom As Label
    Friend WithEvents lbl09クラスから As Label
    Friend WithEvents lbl09クラスNmTo As Label
    Friend WithEvents lbl01日付 As Label
    Friend WithEvents lbl01日付から As Label
    Friend WithEvents lbl01日付NmTo As Label
    Friend WithEvents lbl01日付NmFrom As Label
    Friend WithEvents lbl05分類 As Label
    Friend WithEvents lbl05分類から As Label
    Friend WithEvents lbl05分類NmFrom As Label
    Friend WithEvents lbl05分類NmTo As Label
    Friend WithEvents lbl04大分類 As Label
    Friend WithEvents lbl04大分類から As Label
    Friend WithEvents lbl02時間 As Label
    Friend WithEvents lbl02時間から As Label
    Friend WithEvents lbl02時間NmFrom As Label
    Friend WithEvents lbl02時間NmTo As Label
    Friend WithEvents lbl10商品 As Label
    Private WithEvents txt10商品From As NnsTextBox.NnsTextBox
    Private WithEvents txt10商品To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl10商品から As Label
    Friend WithEvents lbl10商品NmFrom As Label
    Friend WithEvents lbl10商品NmTo As Label
    Friend WithEvents lbl07仕入 As Label
    Private WithEvents txt07仕入From As NnsTextBox.NnsTextBox
    Private WithEvents txt07仕入To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl07仕入から As Label
    Friend WithEvents lbl07仕入NmFrom As Label
    Friend WithEvents lbl07仕入NmTo As Label
    Friend WithEvents lbl30ダミー3 As Label
    Private WithEvents txt30ダミー3From As NnsTextBox.NnsTextBox
    Private WithEvents txt29ダミー2From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl29ダミー2NmFrom As Label
    Friend WithEvents lbl27発注日付 As Label
    Friend WithEvents lbl25伝票日付 As Label
    Friend WithEvents lbl24年月 As Label
    Friend WithEvents lbl22委託 As Label
    Friend WithEvents lbl28ダミー1NmFrom As Label
    Private WithEvents txt28ダミー1From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl21特売 As Label
    Friend WithEvents lbl16棚番号 As Label
    Friend WithEvents lbl26入荷日付NmFrom As Label
    Friend WithEvents lbl30ダミー3NmFrom As Label
    Private WithEvents txt30ダミー3To As NnsTextBox.NnsTextBox
    Private WithEvents txt29ダミー2To As NnsTextBox.NnsTextBox
    Private WithEvents txt28ダミー1To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl13客層 As Label
    Friend WithEvents lbl30ダミー3NmTo As Label
    Friend WithEvents lbl29ダミー2NmTo As Label
    Friend WithEvents lbl27発注日付から As Label
    Friend WithEvents lbl28ダミー1NmTo As Label
    Friend WithEvents lbl12顧客 As Label
    Friend WithEvents lbl11担当 As Label
    Private WithEvents txt22委託From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl22委託NmFrom As Label
    Friend WithEvents lbl18区分NmFrom As Label
    Friend WithEvents lbl16棚番号NmFrom As Label
    Friend WithEvents lbl15レジ番号NmFrom As Label
    Friend WithEvents lbl14酒級NmFrom As Label
    Friend WithEvents lbl13客層NmFrom As Label
    Friend WithEvents lbl12顧客NmFrom As Label
    Friend WithEvents lbl11担当NmFrom As Label
    Private WithEvents txt19振替区分From As NnsTextBox.NnsTextBox
    Private WithEvents txt16棚番号From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl30ダミー3から As System.Windows.Forms.Label
    Friend WithEvents lbl29ダミー2から As System.Windows.Forms.Label
    Friend WithEvents lbl28ダミー1から As System.Windows.Forms.Label
    Friend WithEvents lbl27発注日付NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl26入荷日付から As System.Windows.Forms.Label
    Friend WithEvents lbl25伝票日付から As System.Windows.Forms.Label
    Friend WithEvents lbl22委託から As System.Windows.Forms.Label
    Friend WithEvents lbl24年月から As System.Windows.Forms.Label
    Friend WithEvents lbl18区分から As System.Windows.Forms.Label
    Friend WithEvents lbl15レジ番号から As System.Windows.Forms.Label
    Friend WithEvents lbl17端末番号から As System.Windows.Forms.Label
    Friend WithEvents lbl16棚番号から As System.Windows.Forms.Label
    Friend WithEvents lbl14酒級から As System.Windows.Forms.Label
    Friend WithEvents lbl13客層から As System.Windows.Forms.Label
    Friend WithEvents lbl12顧客から As System.Windows.Forms.Label
    Friend WithEvents lbl11担当から As System.Windows.Forms.Label
    Private WithEvents txt25伝票日付To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl25伝票日付NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl20伝票番号 As System.Windows.Forms.Label
    Private WithEvents txt24年月To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl24年月NmTo As System.Windows.Forms.Label
    Private WithEvents txt22委託To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl22委託NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl18区分 As System.Windows.Forms.Label
    Private WithEvents txt18区分To As NnsTextBox.NnsTextBox
    Private WithEvents txt15レジ番号To As NnsTextBox.NnsTextBox
    Private WithEvents txt17端末番号To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl14酒級 As System.Windows.Forms.Label
    Private WithEvents txt16棚番号To As NnsTextBox.NnsTextBox
    Private WithEvents txt14酒級To As NnsTextBox.NnsTextBox
    Private WithEvents txt13客層To As NnsTextBox.NnsTextBox
    Private WithEvents txt12顧客To As NnsTextBox.NnsTextBox
    Private WithEvents txt11担当To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl19振替区分NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl18区分NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl19振替区分NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl17端末番号NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl15レジ番号 As System.Windows.Forms.Label
    Friend WithEvents lbl16棚番号NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl15レジ番号NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl14酒級NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl13客層NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl12顧客NmTo As System.Windows.Forms.Label
    Private WithEvents txt19振替区分To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl26入荷日付 As System.Windows.Forms.Label
    Private WithEvents txt21特売From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl20伝票番号から As System.Windows.Forms.Label
    Friend WithEvents lbl19振替区分から As System.Windows.Forms.Label
    Friend WithEvents lbl21特売NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl21特売から As System.Windows.Forms.Label
    Private WithEvents txt21特売To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl21特売NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl23移動先店舗 As System.Windows.Forms.Label
    Private WithEvents txt23移動先店舗From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl23移動先店舗NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl23移動先店舗から As System.Windows.Forms.Label
    Private WithEvents txt23移動先店舗To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl23移動先店舗NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl17端末番号 As System.Windows.Forms.Label
    Friend WithEvents lbl19振替区分 As System.Windows.Forms.Label
    Private WithEvents txt26入荷日付To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl26入荷日付NmTo As System.Windows.Forms.Label
    Friend WithEvents lbl11担当NmTo As System.Windows.Forms.Label
    Private WithEvents txt01日付From As NnsTextBox.NnsTextBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    '条件行の各項目は pnlHead 内に非表示で作成し、位置・表示・Tag・TabIndex は sub画面項目セット処理 でXMLより設定する。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlHead = New System.Windows.Forms.Panel
        Me.dgvBody = New System.Windows.Forms.DataGridView
        Me.lblTITLE = New System.Windows.Forms.Label
        Me.lblMemo1 = New System.Windows.Forms.Label
        Me.CntFP = New cntFkeyPanel86.cntFkeyPanel86
        Me.gbxMain1 = New System.Windows.Forms.GroupBox
        Me.gbxMain2 = New System.Windows.Forms.GroupBox
        CType(Me.dgvBody, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHead.SuspendLayout()
        Me.SuspendLayout()
        '
        '抽出条件行（テキストボックス From/To・項目名・から・名称 From/To・注記）
        '
        sub条件行作成(txt01日付From, txt01日付To, lbl01日付, lbl01日付から, lbl01日付NmFrom, lbl01日付NmTo, lbl01日付Note, "01日付")
        sub条件行作成(txt02時間From, txt02時間To, lbl02時間, lbl02時間から, lbl02時間NmFrom, lbl02時間NmTo, lbl02時間Note, "02時間")
        sub条件行作成(txt03店舗From, txt03店舗To, lbl03店舗, lbl03店舗から, lbl03店舗NmFrom, lbl03店舗NmTo, lbl03店舗Note, "03店舗")
        sub条件行作成(txt04大分類From, txt04大分類To, lbl04大分類, lbl04大分類から, lbl04大分類NmFrom, lbl04大分類NmTo, lbl04大分類Note, "04大分類")
        sub条件行作成(txt05分類From, txt05分類To, lbl05分類, lbl05分類から, lbl05分類NmFrom, lbl05分類NmTo, lbl05分類Note, "05分類")
        sub条件行作成(txt06部門From, txt06部門To, lbl06部門, lbl06部門から, lbl06部門NmFrom, lbl06部門NmTo, lbl06部門Note, "06部門")
        sub条件行作成(txt07仕入From, txt07仕入To, lbl07仕入, lbl07仕入から, lbl07仕入NmFrom, lbl07仕入NmTo, lbl07仕入Note, "07仕入")
        sub条件行作成(txt08メーカーFrom, txt08メーカーTo, lbl08メーカー, lbl08メーカーから, lbl08メーカーNmFrom, lbl08メーカーNmTo, lbl08メーカーNote, "08メーカー")
        sub条件行作成(txt09クラスFrom, txt09クラスTo, lbl09クラス, lbl09クラスから, lbl09クラスNmFrom, lbl09クラスNmTo, lbl09クラスNote, "09クラス")
        sub条件行作成(txt10商品From, txt10商品To, lbl10商品, lbl10商品から, lbl10商品NmFrom, lbl10商品NmTo, lbl10商品Note, "10商品")
        sub条件行作成(txt11担当From, txt11担当To, lbl11担当, lbl11担当から, lbl11担当NmFrom, lbl11担当NmTo, lbl11担当Note, "11担当")
        sub条件行作成(txt12顧客From, txt12顧客To, lbl12顧客, lbl12顧客から, lbl12顧客NmFrom, lbl12顧客NmTo, lbl12顧客Note, "12顧客")
        sub条件行作成(txt13客層From, txt13客層To, lbl13客層, lbl13客層から, lbl13客層NmFrom, lbl13客層NmTo, lbl13客層Note, "13客層")
        sub条件行作成(txt14酒級From, txt14酒級To, lbl14酒級, lbl14酒級から, lbl14酒級NmFrom, lbl14酒級NmTo, lbl14酒級Note, "14酒級")
        sub条件行作成(txt15レジ番号From, txt15レジ番号To, lbl15レジ番号, lbl15レジ番号から, lbl15レジ番号NmFrom, lbl15レジ番号NmTo, lbl15レジ番号Note, "15レジ番号")
        sub条件行作成(txt16棚番号From, txt16棚番号To, lbl16棚番号, lbl16棚番号から, lbl16棚番号NmFrom, lbl16棚番号NmTo, lbl16棚番号Note, "16棚番号")
        sub条件行作成(txt17端末番号From, txt17端末番号To, lbl17端末番号, lbl17端末番号から, lbl17端末番号NmFrom, lbl17端末番号NmTo, lbl17端末番号Note, "17端末番号")
        sub条件行作成(txt18区分From, txt18区分To, lbl18区分, lbl18区分から, lbl18区分NmFrom, lbl18区分NmTo, lbl18区分Note, "18区分")
        sub条件行作成(txt19振替区分From, txt19振替区分To, lbl19振替区分, lbl19振替区分から, lbl19振替区分NmFrom, lbl19振替区分NmTo, lbl19振替区分Note, "19振替区分")
        sub条件行作成(txt20伝票番号From, txt20伝票番号To, lbl20伝票番号, lbl20伝票番号から, lbl20伝票番号NmFrom, lbl20伝票番号NmTo, lbl20伝票番号Note, "20伝票番号")
        sub条件行作成(txt21特売From, txt21特売To, lbl21特売, lbl21特売から, lbl21特売NmFrom, lbl21特売NmTo, lbl21特売Note, "21特売")
        sub条件行作成(txt22委託From, txt22委託To, lbl22委託, lbl22委託から, lbl22委託NmFrom, lbl22委託NmTo, lbl22委託Note, "22委託")
        sub条件行作成(txt23移動先店舗From, txt23移動先店舗To, lbl23移動先店舗, lbl23移動先店舗から, lbl23移動先店舗NmFrom, lbl23移動先店舗NmTo, lbl23移動先店舗Note, "23移動先店舗")
        sub条件行作成(txt24年月From, txt24年月To, lbl24年月, lbl24年月から, lbl24年月NmFrom, lbl24年月NmTo, lbl24年月Note, "24年月")
        sub条件行作成(txt25伝票日付From, txt25伝票日付To, lbl25伝票日付, lbl25伝票日付から, lbl25伝票日付NmFrom, lbl25伝票日付NmTo, lbl25伝票日付Note, "25伝票日付")
        sub条件行作成(txt26入荷日付From, txt26入荷日付To, lbl26入荷日付, lbl26入荷日付から, lbl26入荷日付NmFrom, lbl26入荷日付NmTo, lbl26入荷日付Note, "26入荷日付")
        sub条件行作成(txt27発注日付From, txt27発注日付To, lbl27発注日付, lbl27発注日付から, lbl27発注日付NmFrom, lbl27発注日付NmTo, lbl27発注日付Note, "27発注日付")
        sub条件行作成(txt28ダミー1From, txt28ダミー1To, lbl28ダミー1, lbl28ダミー1から, lbl28ダミー1NmFrom, lbl28ダミー1NmTo, lbl28ダミー1Note, "28ダミー1")
        sub条件行作成(txt29ダミー2From, txt29ダミー2To, lbl29ダミー2, lbl29ダミー2から, lbl29ダミー2NmFrom, lbl29ダミー2NmTo, lbl29ダミー2Note, "29ダミー2")
        sub条件行作成(txt30ダミー3From, txt30ダミー3To, lbl30ダミー3, lbl30ダミー3から, lbl30ダミー3NmFrom, lbl30ダミー3NmTo, lbl30ダミー3Note, "30ダミー3")
        txt31歩積みフラグFrom = fnc条件Txt作成("txt31歩積みフラグFrom")
        txt31歩積みフラグTo = fnc条件Txt作成("txt31歩積みフラグTo")
        '
        '抽出条件コンボボックス（コード欄と名称欄の間のドロップダウン）
        '
        sub条件コンボ作成(cbo03店舗_F, cbo03店舗_T, "03店舗")
        sub条件コンボ作成(cbo04大分類_F, cbo04大分類_T, "04大分類")
        sub条件コンボ作成(cbo05分類_F, cbo05分類_T, "05分類")
        sub条件コンボ作成(cbo06部門_F, cbo06部門_T, "06部門")
        sub条件コンボ作成(cbo07仕入_F, cbo07仕入_T, "07仕入")
        sub条件コンボ作成(cbo08メーカー_F, cbo08メーカー_T, "08メーカー")
        sub条件コンボ作成(cbo09クラス_F, cbo09クラス_T, "09クラス")
        '
        'ラジオボタン（gbxMain1 に rbnN_1、gbxMain2 に rbnN_2）
        '
        sub条件グループ作成(gbxMain1, rbn1_1, rbn2_1, rbn3_1, rbn4_1, "1")
        sub条件グループ作成(gbxMain2, rbn1_2, rbn2_2, rbn3_2, rbn4_2, "2")
        '
        'lblTITLE
        '
        Me.lblTITLE.Font = New System.Drawing.Font(Me.lblTITLE.Font.FontFamily, 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTITLE.Location = New System.Drawing.Point(0, 0)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(800, 30)
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHead（高さは sub画面項目セット処理 で設定）
        '
        Me.pnlHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHead.Location = New System.Drawing.Point(4, 34)
        Me.pnlHead.Name = "pnlHead"
        Me.pnlHead.Size = New System.Drawing.Size(792, 230)
        Me.pnlHead.TabIndex = 0
        '
        'dgvBody（Top・Height は sub画面項目セット処理 で設定）
        '
        Me.dgvBody.AllowUserToAddRows = False
        Me.dgvBody.AllowUserToDeleteRows = False
        Me.dgvBody.Location = New System.Drawing.Point(4, 269)
        Me.dgvBody.Name = "dgvBody"
        Me.dgvBody.ReadOnly = True
        Me.dgvBody.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBody.Size = New System.Drawing.Size(792, 243)
        Me.dgvBody.TabIndex = 1
        '
        'lblMemo1
        '
        Me.lblMemo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMemo1.Location = New System.Drawing.Point(4, 517)
        Me.lblMemo1.Name = "lblMemo1"
        Me.lblMemo1.Size = New System.Drawing.Size(792, 20)
        Me.lblMemo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(2, 541)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(796, 99)
        Me.CntFP.TabIndex = 2
        '
        'mFrmSYOHN_Out_KC
        '
        Me.ClientSize = New System.Drawing.Size(800, 640)
        Me.Controls.Add(Me.lblTITLE)
        Me.Controls.Add(Me.pnlHead)
        Me.Controls.Add(Me.dgvBody)
        Me.Controls.Add(Me.lblMemo1)
        Me.Controls.Add(Me.CntFP)
        Me.KeyPreview = True
        Me.Name = "mFrmSYOHN_Out_KC"
        Me.Text = "商品マスタ出力処理"
        CType(Me.dgvBody, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHead.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    '条件行の部品を pnlHead に非表示で作成する（名前は "txt"/"lbl" & strKey & 接尾辞）
    Private Sub sub条件行作成(ByRef txtFrom As NnsTextBox.NnsTextBox, ByRef txtTo As NnsTextBox.NnsTextBox, ByRef lblName As System.Windows.Forms.Label, _
                             ByRef lblKara As System.Windows.Forms.Label, ByRef lblNmFrom As System.Windows.Forms.Label, _
                             ByRef lblNmTo As System.Windows.Forms.Label, ByRef lblNote As System.Windows.Forms.Label, ByVal strKey As String)
        txtFrom = fnc条件Txt作成("txt" & strKey & "From")
        txtTo = fnc条件Txt作成("txt" & strKey & "To")
        lblName = fnc条件Lbl作成("lbl" & strKey, 115)
        lblKara = fnc条件Lbl作成("lbl" & strKey & "から", 20)
        lblKara.Text = "～"
        lblKara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblNmFrom = fnc条件Lbl作成("lbl" & strKey & "NmFrom", 180)
        lblNmTo = fnc条件Lbl作成("lbl" & strKey & "NmTo", 180)
        lblNote = fnc条件Lbl作成("lbl" & strKey & "Note", 400)
    End Sub

    Private Function fnc条件Txt作成(ByVal strName As String) As NnsTextBox.NnsTextBox
        fnc条件Txt作成 = New NnsTextBox.NnsTextBox
        fnc条件Txt作成.Name = strName
        fnc条件Txt作成.Width = 100
        fnc条件Txt作成.Visible = False
        Me.pnlHead.Controls.Add(fnc条件Txt作成)
    End Function

    Private Function fnc条件Lbl作成(ByVal strName As String, ByVal intWidth As Integer) As System.Windows.Forms.Label
        fnc条件Lbl作成 = New System.Windows.Forms.Label
        fnc条件Lbl作成.Name = strName
        fnc条件Lbl作成.Size = New System.Drawing.Size(intWidth, 20)
        fnc条件Lbl作成.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        fnc条件Lbl作成.Visible = False
        Me.pnlHead.Controls.Add(fnc条件Lbl作成)
    End Function

    'From/To のコンボボックス（幅20、DropDown 時にハンドラが左へ広げる）
    Private Sub sub条件コンボ作成(ByRef cboF As System.Windows.Forms.ComboBox, ByRef cboT As System.Windows.Forms.ComboBox, ByVal strKey As String)
        cboF = New System.Windows.Forms.ComboBox
        cboT = New System.Windows.Forms.ComboBox
        For Each cbo As System.Windows.Forms.ComboBox In New System.Windows.Forms.ComboBox() {cboF, cboT}
            cbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            cbo.Width = 20
            cbo.TabStop = False
            cbo.Visible = False
            Me.pnlHead.Controls.Add(cbo)
        Next
        cboF.Name = "cbo" & strKey & "_F"
        cboT.Name = "cbo" & strKey & "_T"
    End Sub

    'ラジオボタングループ（位置・大きさ・表示は sub画面項目セット処理 でXMLより設定）
    Private Sub sub条件グループ作成(ByVal gbx As System.Windows.Forms.GroupBox, ByRef rbn1 As System.Windows.Forms.RadioButton, ByRef rbn2 As System.Windows.Forms.RadioButton, _
                                 ByRef rbn3 As System.Windows.Forms.RadioButton, ByRef rbn4 As System.Windows.Forms.RadioButton, ByVal strNo As String)
        gbx.Name = "gbxMain" & strNo
        gbx.TabIndex = 90
        gbx.Visible = False
        Me.pnlHead.Controls.Add(gbx)
        rbn1 = New System.Windows.Forms.RadioButton
        rbn2 = New System.Windows.Forms.RadioButton
        rbn3 = New System.Windows.Forms.RadioButton
        rbn4 = New System.Windows.Forms.RadioButton
        Dim intI As Integer = 0
        For Each rbn As System.Windows.Forms.RadioButton In New System.Windows.Forms.RadioButton() {rbn1, rbn2, rbn3, rbn4}
            intI = intI + 1
            rbn.Name = "rbn" & intI & "_" & strNo
            rbn.SetBounds(10 + (intI - 1) * 110, 15, 105, 20)
            rbn.Visible = False
            gbx.Controls.Add(rbn)
        Next
    End Sub


#End Region

End Class
