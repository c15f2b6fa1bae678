' Prints a customer detail sheet for exactly one customer record. The constructor wraps that
' record in a one-item list, registers an extra report field and fills the caption labels from
' SpecialItem after reloading it. When the report starts, that list becomes the data source, so
' the detail section formats once. Detail_Format then builds display text from the label values
' the section holds: the combined code and name, the parenthesised phone memos and the assignee
' names. The Other* properties let a caller read or overwrite caption labels after construction.
Partial Public Class rptCustomerDetail
    Inherits DataDynamics.ActiveReports.ActiveReport3

    Friend WithEvents lblCustomerCode As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCustomerName As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTel1Memo As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTel2Memo As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTel3Memo As DataDynamics.ActiveReports.Label
    Friend WithEvents lblSpecialMaster1 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblSpecialMaster2 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherDate1 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherDate2 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherDate3 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherText1 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherText2 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherText3 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label78 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherText4 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label80 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblOtherText5 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label82 As DataDynamics.ActiveReports.Label
    Friend WithEvents Shape3 As DataDynamics.ActiveReports.Shape
    Friend WithEvents lblSpecialMemo1 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label84 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblSpecialMemo2 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label86 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblSpecialMemo3 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label88 As DataDynamics.ActiveReports.Label
    Friend WithEvents Shape4 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape5 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Shape6 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label65 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCustomerCodeName As DataDynamics.ActiveReports.Label
    Friend WithEvents Label2 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label4 As DataDynamics.ActiveReports.Label
    Friend WithEvents Shape7 As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label21 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTantouNames As DataDynamics.ActiveReports.Label

#Region "プロパティ"

#Region "その他"
    ''' <summary>
    ''' Each Other* property reads and writes its caption label's Text directly, so setting one
    ''' after New replaces the caption built from SpecialItem, including its trailing colon.
    ''' </summary>
    Public Property OtherDate1() As String
        Set(ByVal value As String)
            lblOtherDate1.Text = value
        End Set
        Get
            Return lblOtherDate1.Text
        End Get
    End Property
    Public Property OtherDate2() As String
        Set(ByVal value As String)
            lblOtherDate2.Text = value
        End Set
        Get
            Return lblOtherDate2.Text
        End Get
    End Property
    Public Property OtherDate3() As String
        Set(ByVal value As String)
            lblOtherDate3.Text = value
        End Set
        Get
            Return lblOtherDate3.Text
        End Get
    End Property
    Public Property OtherText1() As String
        Set(ByVal value As String)
            lblOtherText1.Text = value
        End Set
        Get
            Return lblOtherText1.Text
        End Get
    End Property
    Public Property OtherText2() As String
        Set(ByVal value As String)
            lblOtherText2.Text = value
        End Set
        Get
            Return lblOtherText2.Text
        End Get
    End Property
    Public Property OtherText3() As String
        Set(ByVal value As String)
            lblOtherText3.Text = value
        End Set
        Get
            Return lblOtherText3.Text
        End Get
    End Property
    Public Property OtherText4() As String
        Set(ByVal value As String)
            lblOtherText4.Text = value
        End Set
        Get
            Return lblOtherText4.Text
        End Get
    End Property
    Public Property OtherText5() As String
        Set(ByVal value As String)
            lblOtherText5.Text = value
        End Set
        Get
            Return lblOtherText5.Text
        End Get
    End Property
#End Region

#End Region

#Region "フィールド"
    ''' <summary>
    ''' The list is kept as a field because it is only assigned as the report's DataSource in
    ''' ReportStart, not in the constructor.
    ''' </summary>
    Private printDataSource As List(Of CustomerData)
#End Region

#Region "初期化"

    Public Sub New(ByVal cd As CustomerData)

        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.printDataSource = New List(Of CustomerData)
        ' The list only ever holds this one CustomerData, so the detail section is formatted once
        ' per report.
        Me.printDataSource.Add(cd)
        ' The CustomerTantouIds field is added to the report's Fields collection here, before
        ' ReportStart binds the data source.
        Me.Fields.Add("CustomerTantouIds")

        'その他項目
        SpecialItem.Reload()
        'その他項目
        lblOtherDate1.Text = SpecialItem.Day1 + "："
        ' SpecialItem.Reload has already run, so each caption reflects current values; the
        ' full-width colon is appended, and an empty SpecialItem value leaves a caption of just
        ' "：".
        lblOtherDate2.Text = SpecialItem.Day2 + "："
        lblOtherDate3.Text = SpecialItem.Day3 + "："
        lblOtherText1.Text = SpecialItem.Text1 + "："
        lblOtherText2.Text = SpecialItem.Text2 + "："
        lblOtherText3.Text = SpecialItem.Text3 + "："
        lblOtherText4.Text = SpecialItem.Text4 + "："
        lblOtherText5.Text = SpecialItem.Text5 + "："
        'その他項目
        lblSpecialMemo1.Text = SpecialItem.Memo1 + "："
        ' The memo captions follow the same pattern as the date and text captions above:
        ' SpecialItem value plus a full-width colon.
        lblSpecialMemo2.Text = SpecialItem.Memo2 + "："
        lblSpecialMemo3.Text = SpecialItem.Memo3 + "："
        'その他項目
        lblSpecialMaster1.Text = SpecialItem.Master1 + "："
        ' The master captions are set last; nothing in this class reads them back.
        lblSpecialMaster2.Text = SpecialItem.Master2 + "："

    End Sub

    Private Sub rptCustomerDetail_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The DataSource is assigned at report start, after InitializeComponent and the caption
        ' setup in New have finished.
        Me.DataSource = Me.printDataSource
    End Sub

#End Region

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        ' The combined label uses whatever the code and name labels hold when the section is
        ' formatted; for example, "A01" and "Shop" give "A01 Shop".
        lblCustomerCodeName.Text = lblCustomerCode.Text + " " + lblCustomerName.Text

        ' 電話番号
        lblTel1Memo.Text = "(" + lblTel1Memo.Text + ")"
        ' Each memo label is wrapped in its own text, so an empty memo prints as "()".
        lblTel2Memo.Text = "(" + lblTel2Memo.Text + ")"
        lblTel3Memo.Text = "(" + lblTel3Memo.Text + ")"

        ' 担当者名をセット
        Dim work As String = CStr(Fields("TantouNames").Value)
        ' The names come from the TantouNames field's current value converted with CStr, not from
        ' any label on the report.
        lblTantouNames.Text = work
    End Sub

End Class
