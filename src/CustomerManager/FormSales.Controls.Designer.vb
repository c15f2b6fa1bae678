Namespace CustomerManager
Partial Class FormSales
    Inherits BaseForm


    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpCustomer As TabPageEx
    Friend WithEvents tpSearch As TabPageEx
    Friend WithEvents tpAnalyzeDay As TabPageEx
    Friend WithEvents tpAnalyzeProduct As TabPageEx
    Friend WithEvents tpAnalyzeCustomer As TabPageEx
    Friend WithEvents tpAnalyzeTantou As TabPageEx
    Friend WithEvents usc As ucSelectCustomer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLimit As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSearchType2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTantou1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSearchType1 As System.Windows.Forms.Panel
    Friend WithEvents dttSalesDate1S As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dttSalesDate1E As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents gbSearchCondition As System.Windows.Forms.GroupBox
    Friend WithEvents chkUnlink As System.Windows.Forms.CheckBox
    Friend WithEvents chkLink As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSpecialMaster1 As System.Windows.Forms.Label
    Friend WithEvents ltbProductCountE As Fensavex.Controls.LimitedTextBox
    Friend WithEvents ltbTotalE As Fensavex.Controls.LimitedTextBox
    Friend WithEvents ltbProductCountS As Fensavex.Controls.LimitedTextBox
    Friend WithEvents ltbTotalS As Fensavex.Controls.LimitedTextBox
    Friend WithEvents txtProductName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbProductGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTantou2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dttSalesDate2E As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents dttSalesDate2S As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents rdoSearchType3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchType2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchType1 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlSales As System.Windows.Forms.Panel
    Friend WithEvents txtSelectSummary As System.Windows.Forms.TextBox
    Friend WithEvents txtDisplaySummary As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents lblHeaderTax As System.Windows.Forms.Label

End Class
End Namespace
