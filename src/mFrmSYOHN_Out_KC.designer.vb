Partial Class mFrmSYOHN_Out_KC
    Inherits System.Windows.Forms.Form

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

#End Region

End Class
