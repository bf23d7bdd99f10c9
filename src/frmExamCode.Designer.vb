<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExamCode
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tabCode As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabiCode약수가코드 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabiCode묶음코드 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabiCode등록코드 As DevComponents.DotNetBar.TabItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents tabExam As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents sprList0 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList0_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tabiExam단일코드 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel5 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabiExam묶음코드 As DevComponents.DotNetBar.TabItem
    Friend WithEvents sprYs As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprYs_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSearch0 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtSearch0 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sprMc As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMc_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents sprSubCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSubCode_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSearch1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtSearch1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sprCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCode_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSearch2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtSearch2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sprList1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
