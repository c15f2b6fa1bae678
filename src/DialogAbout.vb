Public Class DialogAbout

    Sub New()
        InitializeComponent()

        Dim productName = My.Application.Info.ProductName
        Dim version = My.Application.Info.Version
        Dim copyright = My.Application.Info.Copyright

        Me.Text = String.Format(Me.Text, productName)
        Dim msg = Me.lblMessage.Text
        ' The serial slot gets "{0}" back, so a second Format can fill it. Version.ToString(3)
        ' gives three parts, e.g. "1.2.3".
        msg = String.Format(msg, productName, version.ToString(3), "{0}", copyright)

        Dim serialCode = Utility.Ini.Basic.SerialCode
        ' An empty or missing serial shows the fixed placeholder text.
        Dim isExistsSerial = Not String.IsNullOrEmpty(serialCode)
        Me.lblMessage.Text = String.Format( _
                                msg, _
                                If(isExistsSerial, serialCode, "未取得"))

    End Sub
    Private Sub DialogAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
