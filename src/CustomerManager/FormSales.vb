Namespace CustomerManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSales
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no container, so the AndAlso check is
        ' needed before calling into it. When disposing is False the call comes from finalization,
        ' where other managed objects may already be gone, so they are not touched.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container also disposes each component that was registered in it, so
            ' this one call covers all of them.
            components.Dispose()
        End If
        ' This runs whether or not disposing is True, so the base form always releases its own
        ' resources. Keep it last so the components are released before the base form tears itself
        ' down.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every field from here to the end is declared WithEvents, so methods in this class can handle
    ''' their events with Handles clauses; assigning a new object to a field moves those handlers
    ''' from the old instance to the new one.
    ''' </summary>
    Friend WithEvents lblHeaderTotal As System.Windows.Forms.Label
    Friend WithEvents lblHeaderAdjust As System.Windows.Forms.Label
    Friend WithEvents lblHeaderSubtotal As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, so renaming
    ''' or retyping one needs a check beyond this class.
    ''' </summary>
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblAdjust As System.Windows.Forms.Label
    Friend WithEvents lblSubtotal As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTantou As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' The column fields are kept apart from dgvSalesProduct so code can refer to a column through
    ''' its field instead of an index, which still holds if the columns are reordered.
    ''' </summary>
    Friend WithEvents dgvSalesProduct As System.Windows.Forms.DataGridView
    Friend WithEvents colSalesProductNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtOfficialName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSalesDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' dgvSales has twelve column fields below it, one per column. A new column needs its own field
    ''' here if code is to refer to it through a field.
    ''' </summary>
    Friend WithEvents dgvSales As System.Windows.Forms.DataGridView
    Friend WithEvents colSalesId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSubtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' uad, uap, uac and uat are typed as their own user control classes, so any public events
    ''' those classes declare can be handled in this class through these WithEvents fields.
    ''' </summary>
    Friend WithEvents uad As ucAnalyzeDay
    Friend WithEvents uap As ucAnalyzeProduct
    Friend WithEvents uac As ucAnalyzeCustomer
    Friend WithEvents uat As ucAnalyzeTantou
    ''' <summary>
    ''' A ToolStripLabel is not a Control, so it belongs to a ToolStrip's Items collection rather
    ''' than to the form's Controls.
    ''' </summary>
    Friend WithEvents tslProgress As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' pnlCustomer and pnlSearch are typed PanelEx rather than Panel, so any members PanelEx adds
    ''' can be reached through them, while Panel1 gives access only to standard Panel members.
    ''' </summary>
    Friend WithEvents pnlCustomer As PanelEx
    Friend WithEvents pnlSearch As PanelEx
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

#Region "변수"

#End Region

End Class
End Namespace
