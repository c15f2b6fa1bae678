Imports TelreLin.Utility

Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingsComeBackAfterLoadAndHiddenCodesStayOutOfTheSettingsFile()
        ' Each value differs from the one set before Load, so a passing round trip cannot come
        ' from what is still in memory.
        Ini.Customer.RowsLimit = 123
        Ini.Schedule.WeekWidth = "0111110"
        Ini.Contact.DefaultSearchType = SearchTypes.Recent
        Ini.Basic.ConfirmBackup = False
        Ini.Basic.SerialCode = "SERIAL-4711"
        Ini.Basic.LicenseCode = "LICENSE-0815"
        ' Save and HiddenSave write separate stores, the second one holding the serial and licence
        ' codes, so both are needed for all six values to come back.
        Ini.Save()
        Ini.HiddenSave()
        ' a fresh start: other values in memory, then read back from the files
        Ini.Customer.RowsLimit = 1
        Ini.Schedule.WeekWidth = ""
        Ini.Contact.DefaultSearchType = SearchTypes.Condition
        Ini.Basic.ConfirmBackup = True
        Ini.Basic.SerialCode = ""
        Ini.Basic.LicenseCode = ""
        ' Load and HiddenLoad are likewise separate; skipping HiddenLoad would leave both codes
        ' empty.
        Ini.Load()
        Ini.HiddenLoad()
        Assert.Equal(123, Ini.Customer.RowsLimit)
        Assert.Equal("0111110", Ini.Schedule.WeekWidth)
        Assert.Equal(SearchTypes.Recent, Ini.Contact.DefaultSearchType)
        Assert.False(Ini.Basic.ConfirmBackup)
        Assert.Equal("SERIAL-4711", Ini.Basic.SerialCode)
        Assert.Equal("LICENSE-0815", Ini.Basic.LicenseCode)
        ' Reading both files as raw text checks that neither code is stored verbatim in either.
        Dim plain As String = File.ReadAllText(MySetting.IniFilename) & File.ReadAllText(MySetting.LicenseFileName)
        Assert.DoesNotContain("SERIAL-4711", plain)
        Assert.DoesNotContain("LICENSE-0815", plain)
        ' Clearing the licence code and saving again keeps it from reaching later tests.
        Ini.Basic.LicenseCode = ""
        Ini.HiddenSave()
    End Sub

    <Fact>
    Public Sub MainWindowPlaceIsKept()
        Using f1 As New Form(), f2 As New Form()
            f1.Bounds = New System.Drawing.Rectangle(40, 50, 700, 500)
            ' The place stored by SaveProperty must survive Load and be applied to a second form
            ' by LoadProperty.
            Ini.Windows.Customer.SaveProperty(f1)
            Ini.Load()
            Ini.Windows.Customer.LoadProperty(f2)
            Assert.Equal(f1.Bounds, f2.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptIsReversedOnlyWithTheSameKey()
        ' The same key must restore the text exactly, and any other key string must not.
        Dim secret As String = Encrypt.Encrypt("2030/01/15", Encrypt.NormalKey)
        Assert.DoesNotContain("2030", secret)
        Assert.Equal("2030/01/15", Encrypt.Decrypt(secret, Encrypt.NormalKey))
        Assert.NotEqual("2030/01/15", Encrypt.Decrypt(secret, "another key"))
    End Sub

    <Fact>
    Public Sub PasswordDialogAcceptsOnlyTheStoredPassword()
        TestDb.Fresh()
        ' After Fresh there is no password, so HasPassword stays false until M_INFO gets one and
        ' ReloadPassword reads it again.
        DialogConfirmPassword.ReloadPassword()
        Assert.False(DialogConfirmPassword.HasPassword)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ma.UpdateData("M_INFO", New Dictionary(Of String, Object) From {{"PASSWORD", "himitsu"}}, "", True, False)
            ma.Commit()
        End Using
        DialogConfirmPassword.ReloadPassword()
        Assert.True(DialogConfirmPassword.HasPassword)
        Using dlg As New DialogConfirmPassword()
            dlg.Show()
            Dim txt As TextBox = CType(dlg.Controls.Find("txtPassword", True)(0), TextBox)
            Dim ok As Button = CType(dlg.Controls.Find("btnOK", True)(0), Button)
            txt.Text = "wrong"
            ' A wrong password leaves DialogResult at None, so the dialog stays open, and shows
            ' lblError; only the stored password sets OK.
            ok.PerformClick()
            Assert.Equal(DialogResult.None, dlg.DialogResult)
            Assert.True(dlg.Controls.Find("lblError", True)(0).Visible)
            txt.Text = "himitsu"
            ok.PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
    End Sub

End Class
