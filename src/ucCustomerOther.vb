''' <summary>
''' Shows and edits a customer's three special dates, five free-text fields and three memos, with
''' label captions taken from SpecialItem. Initialize sets the captions and blanks the inputs,
''' Reload copies the values of the Customer property into the controls, and Save writes the control
''' contents back into that same object. Customer is the shared state and must be assigned before
''' Reload or Save, and calling Initialize after Reload blanks the values shown.
''' </summary>
Public Class ucCustomerOther

    ''' <summary>
    ''' Record that Reload reads and Save writes; while Nothing, Reload leaves the controls
    ''' unchanged.
    ''' </summary>
    Private _customer As CustomerData = Nothing
    Public Property Customer() As CustomerData
        Get
            Return _customer
        End Get
        Set(ByVal value As CustomerData)
            _customer = value
        End Set
    End Property

    Private Sub ucCustomerOther_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' SpecialItem is reloaded first so every caption uses its current names, each followed by a
    ''' full-width colon.
    ''' </summary>
    Public Sub Initialize()
        SpecialItem.Reload()
        lblSpecialDay1.Text = SpecialItem.Day1 + "："
        lblSpecialDay2.Text = SpecialItem.Day2 + "："
        lblSpecialDay3.Text = SpecialItem.Day3 + "："
        lblSpecialText1.Text = SpecialItem.Text1 + "："
        lblSpecialText2.Text = SpecialItem.Text2 + "："
        lblSpecialText3.Text = SpecialItem.Text3 + "："
        lblSpecialText4.Text = SpecialItem.Text4 + "："
        lblSpecialText5.Text = SpecialItem.Text5 + "："
        lblSpecialMemo1.Text = SpecialItem.Memo1 + "："
        lblSpecialMemo2.Text = SpecialItem.Memo2 + "："
        lblSpecialMemo3.Text = SpecialItem.Memo3 + "："

        ' Clears the inputs so no earlier customer's values remain shown.
        dttSpecialDay1.Text = ""
        dttSpecialDay2.Text = ""
        dttSpecialDay3.Text = ""
        txtSpecialText1.Text = ""
        txtSpecialText2.Text = ""
        txtSpecialText3.Text = ""
        txtSpecialText4.Text = ""
        txtSpecialText5.Text = ""
        txtMemo1.Text = ""
        txtMemo2.Text = ""
        txtMemo3.Text = ""
    End Sub

    ''' <summary>
    ''' A date shows in year年month月day日 form only when the stored string parses as a date; any other
    ''' value, empty included, shows blank.
    ''' </summary>
    Public Sub Reload()
        If Customer Is Nothing Then
            Return
        End If

        ' 日付１
        dttSpecialDay1.Text = _
            If(IsDate(Customer.SpecialDay1), CDate(Customer.SpecialDay1).ToString("yyyy年MM月dd日"), "")

        ' 日付２
        dttSpecialDay2.Text = _
            If(IsDate(Customer.SpecialDay2), CDate(Customer.SpecialDay2).ToString("yyyy年MM月dd日"), "")

        ' 日付３
        dttSpecialDay3.Text = _
            If(IsDate(Customer.SpecialDay3), CDate(Customer.SpecialDay3).ToString("yyyy年MM月dd日"), "")

        ' 自由入力１～５
        txtSpecialText1.Text = Customer.SpecialText1
        txtSpecialText2.Text = Customer.SpecialText2
        txtSpecialText3.Text = Customer.SpecialText3
        txtSpecialText4.Text = Customer.SpecialText4
        txtSpecialText5.Text = Customer.SpecialText5

        ' メモ1～3
        txtMemo1.Text = Customer.Memo1
        txtMemo2.Text = Customer.Memo2
        txtMemo3.Text = Customer.Memo3
    End Sub

    ''' <summary>
    ''' Dates are stored in yyyy/MM/dd form, or as an empty string when the control reports no date;
    ''' text fields are trimmed of surrounding spaces.
    ''' </summary>
    Public Sub Save()
        Customer.SpecialDay1 = If(dttSpecialDay1.IsDate, CDate(dttSpecialDay1.Text).ToString("yyyy/MM/dd"), "")
        Customer.SpecialDay2 = If(dttSpecialDay2.IsDate, CDate(dttSpecialDay2.Text).ToString("yyyy/MM/dd"), "")
        Customer.SpecialDay3 = If(dttSpecialDay3.IsDate, CDate(dttSpecialDay3.Text).ToString("yyyy/MM/dd"), "")
        Customer.SpecialText1 = txtSpecialText1.Text.Trim()
        Customer.SpecialText2 = txtSpecialText2.Text.Trim()
        Customer.SpecialText3 = txtSpecialText3.Text.Trim()
        Customer.SpecialText4 = txtSpecialText4.Text.Trim()
        Customer.SpecialText5 = txtSpecialText5.Text.Trim()
        Customer.Memo1 = txtMemo1.Text.Trim()
        Customer.Memo2 = txtMemo2.Text.Trim()
        Customer.Memo3 = txtMemo3.Text.Trim()
    End Sub

End Class
