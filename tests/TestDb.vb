Imports System.Globalization
Imports System.Reflection
Imports TelreLin.Utility

''' <summary>
''' A fresh database for a test: the program's template, upgraded once by its own ComUpdate and filled with
''' the sample data of a first start, copied for each test and made the current database.
''' </summary>
Public Module TestDb

    Private upgraded As String

    Public Function Fresh() As String
        ' Money is shown and read back as on Japanese Windows, as the program's start sets it.
        Dim ja As CultureInfo = CType(CultureInfo.GetCultureInfo("ja-JP").Clone(), CultureInfo)
        ja.NumberFormat.CurrencySymbol = "\"
        Threading.Thread.CurrentThread.CurrentCulture = ja
        If upgraded Is Nothing Then
            Dim dir As String = Path.Combine(Path.GetTempPath(), "telrelin_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            upgraded = Path.Combine(dir, "base.mdb")
            File.Copy(MySetting.WhiteDataBaseFilename, upgraded)
            MakeCurrent(upgraded)
            ' The upgrade asks once whether to go on; a test has no one to answer it.
            GetType(ComUpdate).GetField("shownCautionMessage", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, True)
            ComUpdate.UpdateDataBase()
            ComFunction.SetInitialData()
        End If
        Dim p As String = Path.Combine(Path.GetDirectoryName(upgraded), Guid.NewGuid().ToString("N") & ".mdb")
        File.Copy(upgraded, p)
        MakeCurrent(p)
        Return p
    End Function

    ''' <summary>
    ''' Runs a path that asks with message boxes, answering each of them with the given button; returns their texts.
    ''' </summary>
    Public Function Answering(reply As DialogResult, action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       If field IsNot Nothing AndAlso f.Visible Then
                                           texts.Add(CStr(field.GetValue(f)))
                                           f.DialogResult = reply
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return texts
    End Function

    Public Function Ctl(Of T As Control)(f As Control, name As String) As T
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    Public Sub MakeCurrent(p As String)
        Ini.Basic.DataBasePath = p
        MDBAssist.SetConnectionString(p, "Admin", MySetting.DataBasePassword)
    End Sub

End Module
