''' <summary>
''' Shows the enabled M_TANTOU rows in a grid with checkboxes, lets the user tick one or more, and
''' returns the ticks as the TantouId string. The constructor parses the incoming ids. Load fills
''' the grid and pre-ticks the matching rows. The click handler keeps the optional first 全員 row (id
''' -1) exclusive of the individual rows. OK runs Save, which validates the ticks and builds the
''' string. CanSelectAll must be set before the form loads to affect the first row.
''' </summary>
Public Class DialogSelectCustomerTantou
    Inherits BaseForm

    Private thisCustomerId As Long = -1
    ''' <summary>
    ''' Stays "&lt;-1&gt;" unless Save succeeds, in which case it becomes a "&lt;id&gt;&lt;id&gt;"
    ''' string built from the ticked rows.
    ''' </summary>
    Private _tantouId As String = "<-1>"
    Public Property TantouId() As String
        Get
            Return _tantouId
        End Get
        Set(ByVal value As String)
            _tantouId = value
        End Set
    End Property

    ''' <summary>
    ''' Ids to pre-tick in the grid, taken from the constructor's tantou_id by
    ''' SplitTantouIdToIntegers.
    ''' </summary>
    Private tantouIdArray As Integer() = Nothing

    Public Sub New(ByVal customer_id As Long, ByVal tantou_id As String)
        InitializeComponent()
        thisCustomerId = customer_id
        tantouIdArray = DataBase.Master.SplitTantouIdToIntegers(tantou_id)
    End Sub

    Private Sub DialogSelectCustomerTantou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getCustomerTantouData()
    End Sub

    Private Sub getCustomerTantouData()
        ' The {0} placeholder is filled with -999, so only the row with that id is excluded, and
        ' rows come out ordered by the numeric value of their code.
        Dim sql As String = "SELECT * FROM M_TANTOU WHERE ENABLED = 1 AND TANTOU_ID <> {0} ORDER BY VAL(TANTOU_CODE) ASC"
        sql = String.Format(sql, -999)

        '条件:顧客ID
        Dim params As New Dictionary(Of String, Object)
        params.Item("@wh_ID") = thisCustomerId

        dgv.Rows.Clear()

        '全員
        dgv.Rows(dgv.Rows.Add(-1, CanSelectAll, "----", "全員")).Visible = CanSelectAll

        Dim db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
        Using db

            db.ExecuteReader(sql)
            Dim id As Integer, code As String, name As String
            Do While db.Read()
                id = db("TANTOU_ID", -1)
                code = db("TANTOU_CODE", "")
                name = db("TANTOU_NAME", "")
                dgv.Rows.Add(id, False, code, name)
            Loop

            If CanSelectAll Then
                ' Row 0 starts unticked. It is ticked again below only if the incoming ids include
                ' -1.
                dgv.Rows(0).Cells(colChecked.Index).Value = False
            End If

            '担当者チェックボックスON項目
            Dim element As Integer
            For Each element In tantouIdArray
                Dim row As DataGridViewRow

                For Each row In dgv.Rows
                    ' Stops at the first row whose id cell equals the wanted id, so an id with no
                    ' row is silently ignored.
                    If row.Cells(colTantouId.Index).Value = element Then
                        row.Cells(colChecked.Index).Value = True
                        Exit For
                    End If
                Next
            Next
        End Using
    End Sub

    Private _canSelectAll As Boolean = True
    Public Property CanSelectAll() As Boolean
        Get
            Return _canSelectAll
        End Get
        Set(ByVal value As Boolean)
            _canSelectAll = value
        End Set
    End Property

    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex <> colChecked.Index Then Return

        If Me.CanSelectAll Then
            '全員が許される場合

            If e.RowIndex = 0 Then
                ' The click has not yet been committed to Value, so the pending edited value is
                ' read to learn the box's new state.
                Dim nowState As Boolean = CBool(dgv(e.ColumnIndex, e.RowIndex).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display))
                ' Ticking 全員 clears every individual row. Unticking it changes nothing else.
                If nowState Then
                    Dim i As Integer
                    For i = 1 To dgv.Rows.Count - 1
                        Dim state As Boolean = CBool(dgv(e.ColumnIndex, i).Value)

                        If state Then
                            dgv.Rows(i).Cells(colChecked.Index).Value = False
                        End If
                    Next
                End If
            Else
                Dim i As Integer
                Dim state As Boolean
                Dim isChecked As Boolean = False

                ' Also reads pending values because the clicked cell is not committed yet. Any
                ' ticked individual row clears 全員. If unticking leaves none ticked, 全員 is ticked
                ' again, so the selection is never left empty.
                For i = 1 To dgv.Rows.Count - 1
                    state = CBool(dgv(e.ColumnIndex, i).GetEditedFormattedValue(i, DataGridViewDataErrorContexts.Display))
                    If state Then
                        isChecked = True
                        dgv.Rows(0).Cells(colChecked.Index).Value = False

                        Exit For
                    End If
                Next

                If Not isChecked Then
                    dgv.Rows(0).Cells(colChecked.Index).Value = True
                End If
            End If
        Else
            '全員が許可されない場合は処理なし
        End If
    End Sub

    Private Sub _btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Save()
    End Sub

    Private Sub Save()
        _tantouId = Nothing
        Dim candList As New List(Of String)

        ' Sorting first makes the ids in the result follow the order of the code column.
        dgv.Sort(colTantouCode, System.ComponentModel.ListSortDirection.Ascending)

        For Each row As DataGridViewRow In dgv.Rows
            If CBool(row.Cells(colChecked.Index).Value) Then
                Dim tantou_id As Integer = row.Cells(colTantouId.Index).Value
                ' The Integer id is stored as text, which is why the 全員 row is later found by the
                ' string "-1".
                candList.Add(tantou_id)
            End If
        Next

        ' With nothing ticked, the dialog stays open and TantouId is left Nothing.
        If candList.Count <= 0 Then
            Dim msg As String = "担当者が選択されていません。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return
        End If

        ' 全員 must be the only tick. For example, "-1" with "5" is refused and the dialog stays
        ' open.
        If candList.Contains("-1") Then
            If 1 < candList.Count Then
                '全員一覧は一つしか選択できない
                Dim msg As String = "全員と担当者は同時に設定できません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                Return
            End If
        End If

        ' Ticked ids 3 and 7 become "<3><7>", and 全員 alone becomes "<-1>".
        _tantouId = String.Format("<{0}>", String.Join("><", candList.ToArray))

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
