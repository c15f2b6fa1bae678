Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports TelreLin.Utility

''' <summary>
''' The maker's web services through stubs/VendorServer: update check, serial, licence refusal.
''' </summary>
Public Class VendorServerTests
    Implements IDisposable

    ''' <summary>
    ''' Every server process started during a test; Dispose kills all of them.
    ''' </summary>
    Private ReadOnly servers As New List(Of Process)

    ''' <summary>Starts the stand-in with the given latest version (and download link) and sends the program's requests through it.</summary>
    Private Sub StartServer(ByVal latest As String, Optional ByVal link As String = "")
        ' Binding to port 0 lets the system choose a free loopback port; the listener stops at
        ' once so the server can bind that port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VendorServer.exe")
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} {2} {3}", exe, port, latest, link)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        servers.Add(p)
        ' Reading one line of output blocks until the server has printed its first line, which is
        ' taken as the sign that it is ready.
        p.StandardOutput.ReadLine()
        ' With the default proxy pointing at the server, the program's web requests reach it while
        ' keeping the URLs they ask for.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p As Process In servers
            p.Kill()
        Next
        ' Clearing the proxy keeps later tests from sending requests to processes that are now
        ' killed.
        WebRequest.DefaultWebProxy = Nothing
    End Sub

    <Fact>
    Public Sub CheckUpdateOffersOnlyANewerVersion()
        TestDb.Fresh()
        ' The program's version is read through its My.MyProject Application property, which is
        ' not public, so reflection is used.
        Dim app As Object = GetType(ComUpdate).Assembly.GetType("TelreLin.My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim current As Version = CType(app, ApplicationServices.ApplicationBase).Info.Version
        Dim newer As String = New Version(current.Major, current.Minor, current.Build, current.Revision + 1).ToString()
        StartServer(newer)
        Assert.Equal(CheckUpdateResult.Update, ComUpdate.CheckUpdate())
        ' With no link given, the default http download address is kept.
        Assert.Equal("http://www.vendor-site.example/products/customer/download.html", ComUpdate.DownLoadUrl)

        ' The maker's secure link is offered; a link to another site is not.
        StartServer(newer, "https://www.vendor-site.example/products/customer/download.html")
        Assert.Equal(CheckUpdateResult.Update, ComUpdate.CheckUpdate())
        Assert.Equal("https://www.vendor-site.example/products/customer/download.html", ComUpdate.DownLoadUrl)
        StartServer(newer, "http://other-site.example/setup.exe")
        Assert.Equal(CheckUpdateResult.None, ComUpdate.CheckUpdate())

        ' Offering exactly the current version gives None.
        StartServer(current.ToString())
        Assert.Equal(CheckUpdateResult.None, ComUpdate.CheckUpdate())
    End Sub

    <Fact>
    Public Sub GetNewSerialCodeStoresASerialInTheHiddenSettings()
        StartServer("1.0.0.0")
        Ini.Basic.SerialCode = ""
        ComUpdate.GetNewSerialCode()
        Dim serial As String = Ini.Basic.SerialCode
        Assert.False(String.IsNullOrEmpty(serial))
        Ini.Basic.SerialCode = ""
        ' Reloading the hidden settings brings the serial back, so GetNewSerialCode must have
        ' saved it there as well as in memory.
        Ini.HiddenLoad()
        Assert.Equal(serial, Ini.Basic.SerialCode)
    End Sub

    <Fact>
    Public Sub LicenceKeyIsRefusedAndTrialStays()
        StartServer("1.0.0.0")
        ' IsTrial and LicenseCode are shared state, set here so the test can check that the
        ' refusal leaves them unchanged.
        MySetting.IsTrial = True
        Ini.Basic.LicenseCode = ""
        Using dlg As New DialogManualActivate()
            dlg.Show()
            dlg.Controls.Find("txtLicense1", True)(0).Text = "ABCD-EFGH-IJKL-MNOP-QRST-UVWX"
            ' Answering presses OK on every message box raised by the click and returns their
            ' texts; only the refusal message is expected.
            Dim texts As List(Of String) = TestDb.Answering(DialogResult.OK, Sub() CType(dlg.Controls.Find("btnOK", True)(0), Button).PerformClick())
            Assert.Equal(New String() {"このライセンスキーは登録できません。"}, texts)
            Assert.NotEqual(DialogResult.OK, dlg.DialogResult)
        End Using
        Assert.True(MySetting.IsTrial)
        Assert.Equal("", Ini.Basic.LicenseCode)
    End Sub

    <Fact>
    Public Sub RefusedLicenceReleaseKeepsTheCodeAndTheProgram()
        TestDb.Fresh()
        StartServer("1.0.0.0")
        Ini.Basic.LicenseCode = "ABCD-EFGH-IJKL-MNOP-QRST-UVWX"
        ' The code is saved in the hidden settings first, so the test can check that a refused
        ' release keeps it.
        Ini.HiddenSave()
        Using f As New FormCustomer()
            ' releaseLicense is private, so it is invoked by reflection; Yes answers every box,
            ' and of the two boxes expected, the last must be the refusal.
            Dim texts As List(Of String) = TestDb.Answering(DialogResult.Yes, Sub() GetType(FormCustomer).GetMethod("releaseLicense", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing))
            Assert.Equal("ライセンスを解除できません。", texts.Last())
            Assert.Equal(2, texts.Count)
        End Using
        ' ForceExit staying false shows that a refused release does not end the program.
        Assert.False(MySetting.ForceExit)
        Assert.Equal("ABCD-EFGH-IJKL-MNOP-QRST-UVWX", Ini.Basic.LicenseCode)
        Ini.Basic.LicenseCode = ""
        ' Deleting the licence file leaves later tests without this saved code.
        File.Delete(MySetting.LicenseFileName)
    End Sub

End Class
