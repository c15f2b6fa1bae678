''' <summary>
''' Wraps the usc customer picker in a modal dialog that reports which customers were chosen.
''' Double-clicking a customer presses OK, and the OK handler closes the dialog with
''' DialogResult.OK. In multi-select mode, that handler first copies each selected customer's id
''' into an array exposed through SelectedCustomerIds. In single-select mode no ids are gathered,
''' and callers read SelectedCustomerData instead.
''' </summary>
Public Class DialogSelectCustomer



#Region " Public Properties "

    Public Property MultiSelect() As Boolean
        Get
            Return usc.MultiSelect
        End Get
        Set(ByVal value As Boolean)
            usc.MultiSelect = value
        End Set
    End Property

    Public ReadOnly Property SelectedCustomerData() As ucSelectCustomer.CustomerData
        Get
            Return usc.SelectionCustomerData
        End Get
    End Property

    Public ReadOnly Property SelectedCustomerIds() As Long()
        Get
            ' Stays Nothing unless OK was accepted while MultiSelect was on.
            Return _customerIds
        End Get
    End Property

#End Region


#Region " Consutructor "
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region


#Region " Privates "
    Private _customerIds() As Long = Nothing
#End Region


#Region " Event Handlers "
    Private Sub DialogSelectCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
              Handles MyBase.Load

    End Sub
    Private Sub usc_CustomerDoubleClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles usc.CustomerDoubleClicked
        Me.btnOK.PerformClick()
    End Sub


    Private Sub _btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnOK.Click
        If (Me.usc.MultiSelect) Then
            ' Without a selection list the handler returns early, so the dialog stays open and
            ' DialogResult is left unset.
            If (usc.SelectionCustomersData Is Nothing) Then Return
            Dim ids As New List(Of Long)
            For Each c As ucSelectCustomer.CustomerData In usc.SelectionCustomersData
                ids.Add(c.CustomerId)
            Next
            _customerIds = ids.ToArray()
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class
