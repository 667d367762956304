Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Viewer.Win


Partial Public Class mFrmSYOHN_Out_KC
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
End Class
