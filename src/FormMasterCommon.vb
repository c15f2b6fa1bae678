''' <summary>
''' コードマスター（グループ、業種、担当者、関係者区分、商品グループ）の一覧画面
''' </summary>
Public Class FormMasterCommon
    Inherits BaseForm

    ''' <summary>対象マスター種別</summary>
    Private thisMasterType As MasterType = MasterType.Group

    ''' <summary>編集ダイアログがOKを返したらOKになる</summary>
    Private editResult As DialogResult = DialogResult.Cancel

    Public Sub New(ByVal master_type As MasterType)
        MyBase.New()
        InitializeComponent()
        Me.EscapeButton = tsbExit
        ' Picks the title, the query and the type passed to the edit form.
        Me.thisMasterType = master_type
    End Sub

    Private Sub FormMasterCommon_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Whatever route closes the form, the result is OK only after some edit dialog returned
        ' OK.
        Me.DialogResult = editResult
    End Sub

    Private Sub FormMasterCommon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim master_name As String = ""
        ' Group and Job use the configurable special item names; the others use fixed names.
        Select Case thisMasterType
            Case MasterType.Group
                master_name = SpecialItem.Master1
            Case MasterType.Job
                master_name = SpecialItem.Master2
            Case MasterType.Tantou
                master_name = "担当者"
            Case MasterType.OfficialType
                master_name = "関係者区分"
            Case MasterType.ProductGroup
                master_name = "商品グループ"
        End Select
        Me.Text = String.Format(Me.Text, master_name)
        Call getList()
    End Sub

    ''' <summary>
    ''' 有効なマスターをコード順に一覧表示します。
    ''' </summary>
    Private Sub getList()
        Dim query As String = ""
        Select Case thisMasterType
            Case MasterType.Group
                ' Every query aliases its columns to ID, CODE and NAME so one loop can fill the
                ' grid. VAL orders codes numerically, so "10" sorts after "9".
                query = "SELECT GROUP_ID AS ID, GROUP_CODE AS CODE, GROUP_NAME AS NAME FROM M_GROUP WHERE ENABLED = 1 ORDER BY VAL(GROUP_CODE) ASC"
            Case MasterType.Job
                query = "SELECT JOB_ID AS ID, JOB_CODE AS CODE, JOB_NAME AS NAME FROM M_JOB WHERE ENABLED = 1 ORDER BY VAL(JOB_CODE) ASC"
            Case MasterType.Tantou
                ' The tantou query also leaves out the row with id -999.
                query = "SELECT TANTOU_ID AS ID, TANTOU_CODE AS CODE, TANTOU_NAME AS NAME FROM M_TANTOU WHERE ENABLED = 1 AND TANTOU_ID <> -999 ORDER BY VAL(TANTOU_CODE) ASC"
            Case MasterType.OfficialType
                query = "SELECT OFFICIAL_TYPE_ID AS ID, OFFICIAL_TYPE_CODE AS CODE, OFFICIAL_TYPE_NAME AS NAME FROM M_OFFICIAL_TYPE WHERE ENABLED = 1 ORDER BY VAL(OFFICIAL_TYPE_CODE) ASC"
            Case MasterType.ProductGroup
                query = "SELECT GROUP_ID AS ID, GROUP_CODE AS CODE, GROUP_NAME AS NAME FROM M_PRODUCT_GROUP WHERE ENABLED = 1 ORDER BY VAL(GROUP_CODE) ASC"
        End Select

        ' The grid is cleared before refilling, so rows are not doubled after an edit.
        dgv.Rows.Clear()
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(query)
            While db.Read
                dgv.Rows.Add(CInt(db.Item("ID", -1)), CStr(db.Item("CODE", "")), CStr(db.Item("NAME", "")))
            End While
        End Using

        Utility.Format.SetLabelCount(lblCount, dgv.Rows.Count)
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbExit.Click
        Dim edit_form As Form = Nothing
        Dim target_id As Integer = -1

        Select Case True
            Case sender Is tsbInsert
                edit_form = New FormEditMasterCommon(thisMasterType, EditMode.Insert)
            Case sender Is tsbUpdate, sender Is tsbDelete
                ' Update and Delete need a selected row; without one nothing happens.
                If dgv.SelectedRows.Count = 0 Then Return
                target_id = CInt(dgv.SelectedRows(0).Cells(colId.Index).Value)
                edit_form = New FormEditMasterCommon(thisMasterType, If(sender Is tsbUpdate, EditMode.Update, EditMode.Delete), target_id)
            Case sender Is tsbExit
                Me.Close()
                Return
        End Select

        Using edit_form
            ' Using disposes the edit form. Any result but OK returns without reloading.
            If edit_form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        End Using
        editResult = Windows.Forms.DialogResult.OK

        ' After reloading, the edited row is selected again. target_id stays -1 for Insert, and a
        ' deleted id is no longer listed.
        Call getList()
        For Each row As DataGridViewRow In dgv.Rows
            If CInt(row.Cells(colId.Index).Value) = target_id Then
                row.Selected = True
                Exit For
            End If
        Next
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A negative row index means the header was double-clicked.
        If e.RowIndex < 0 Then Return
        tsbUpdate.PerformClick()
    End Sub

End Class
