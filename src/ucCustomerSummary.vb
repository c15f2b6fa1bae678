' Shows one customer's activity records in reportList, filtered by date range, cmbTantou
' selection, keyword, the all/not-all option and an optional row limit. It then fills the display,
' hit and total counts and the customer's last action date. Setting Customer also pushes its id
' into navi, and Search does nothing until Customer is set. Reload refreshes navi before the list.
' A reload request from navi closes the hosting form with OK.
Imports System.Web
Imports Dsr.Win
Imports Dsr.Win.Controls.CustomerSearchBox
Imports Dsr.DB

Public Class ucCustomerSummary
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        reportList.ShowContact = True
        reportList.ShowSchedule = True
        reportList.ShowEvent = True
        reportList.ShowSales = True
        chkSales.Visible = True
        reportList.ShowProject = False
        reportList.ShowEstimate = False
        chkProject.Visible = False
        chkEstimate.Visible = False
        navi.ShowProject = False

        ' The end of the range defaults to midnight one month after today.
        ctbEndDate.Value = Now.AddMonths(1).Date
    End Sub

    Private _Customer As CustomerData = Nothing
    Public Property Customer() As CustomerData
        Get
            Return _Customer
        End Get
        Set(ByVal value As CustomerData)
            _Customer = value
            If value IsNot Nothing Then
                navi.CustomerId = value.CustomerId
            End If
        End Set
    End Property
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub reportList_NeedReload(ByVal sender As Object, ByVal e As System.EventArgs) Handles reportList.NeedReload
        Reload()
        GetLastActionDateTime()
    End Sub

    Private Sub navi_NeedReload(ByVal sender As Object, ByVal e As System.EventArgs) Handles navi.NeedReload
        Me.ParentForm.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ParentForm.Close()
    End Sub

    Private Sub cmbTantou_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTantou.SelectedIndexChanged
        ' A selection change runs the search through the button, so it takes the same path as a
        ' click.
        btnSearch.PerformClick()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Customer is cleared while the filters are reset. Any PerformClick triggered by
        ' cmbTantou's SelectedIndexChanged therefore reaches Search and exits early. Customer is
        ' restored before the single final search.
        Dim c As CustomerData = Me.Customer
        Me.Customer = Nothing

        ctbStartDate.Value = Nothing
        ctbEndDate.Value = Nothing
        chkContact.Checked = True
        chkSchedule.Checked = True
        chkEvent.Checked = True
        chkSales.Checked = True
        chkProject.Checked = True
        chkEstimate.Checked = True
        rdoNotAll.Checked = True
        txtKeyword.Clear()
        cmbTantou.SelectedValue = -1
        chkUseLimit.Checked = True
        nudLimit.Value = 50

        Me.Customer = c
        btnSearch.PerformClick()
    End Sub

    Public Sub Initialize()
        reportList.Initialize()
        DataBase.Master.InitTantouComboBox(Me.cmbTantou, "")
    End Sub

    Public Sub Reload()
        navi.Search()
        Search()
    End Sub

    Private Sub Search()
        If Me.Customer Is Nothing Then Exit Sub
        reportList.ShowContact = chkContact.Visible AndAlso chkContact.Checked
        reportList.ShowSchedule = chkSchedule.Visible AndAlso chkSchedule.Checked
        reportList.ShowEvent = chkEvent.Visible AndAlso chkEvent.Checked
        reportList.ShowSales = chkSales.Visible AndAlso chkSales.Checked
        reportList.ShowProject = chkProject.Visible AndAlso chkProject.Checked
        reportList.ShowEstimate = chkEstimate.Visible AndAlso chkEstimate.Checked

        ' Saved so that focus returns to this control after the list and labels are refreshed.
        Dim ac As Control = Me.ActiveControl
        ' -1 means no limit. For example, with chkUseLimit checked and nudLimit at 50, limit
        ' becomes 50.
        Dim limit As Long = -1
        If chkUseLimit.Checked = True Then
            limit = Convert.ToInt64(nudLimit.Value)
        End If
        ' When SelectedValue is Nothing the code falls back to -1, the same value Reset assigns to
        ' clear the choice.
        Dim intTantou As Integer = If(cmbTantou.SelectedValue, -1)
        reportList.CustomerId = Me.Customer.CustomerId
        reportList.Keyword = txtKeyword.Text
        reportList.GetDailyData(intTantou, ctbStartDate.Value, ctbEndDate.Value, rdoAll.Checked, limit)

        lblDisplayCount.Text = String.Format("表示 {0:N0} 件", reportList.DisplayCount)
        lblHitCount.Text = String.Format("該当 {0:N0} 件", reportList.HitCount)
        lblAllCount.Text = String.Format("全 {0:N0} 件", reportList.AllCount)

        GetLastActionDateTime()
        If ac IsNot Nothing Then
            ac.Focus()
            ac.Select()
        End If
    End Sub

    Private Sub GetLastActionDateTime()
        ' Reads Customer.CustomerId with no null check, so Customer must be set before this runs.
        ' The connection is disposed once the label is filled.
        Using db As New MDBAssist(CType(32, MDBAssist.OpenMode))
            lblLastActionDate.Text = CustomerData.GetLastActionDateTime(db, Me.Customer.CustomerId)
        End Using
    End Sub

    Private Sub chkUseLimit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseLimit.CheckedChanged
        ' nudLimit is editable only while chkUseLimit is checked, and Search ignores nudLimit when
        ' it is unchecked.
        pLimit.Enabled = chkUseLimit.Checked
    End Sub
End Class
