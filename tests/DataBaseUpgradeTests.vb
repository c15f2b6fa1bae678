Imports System.Reflection
Imports Mono.Data.Sqlite
Imports TelreLin.Utility

''' <summary>
''' The database: the template, the 2.x upgrade, the 1.x migration and the refusal of a broken file.
''' </summary>
Public Class DataBaseUpgradeTests

    ''' <summary>A version 1.0.1 database with the tables and columns the 1.x steps and dataCopy1To2 read.</summary>
    Private Const Version1Sql As String = "
CREATE TABLE M_INFO (INFO_ID INTEGER PRIMARY KEY, DATABASE_VERSION TEXT(25), DL_TYPE INTEGER);
CREATE TABLE M_SYSTEM (SYSTEM_ID INT PRIMARY KEY);
CREATE TABLE M_GROUP (GROUP_ID INT PRIMARY KEY, GROUP_NAME TEXT(30), LST_ADD_DATE DATETIME, LST_UPD_DATE DATETIME);
CREATE TABLE M_JOB (JOB_ID INT PRIMARY KEY, JOB_NAME TEXT(50), LST_ADD_DATE DATETIME, LST_UPD_DATE DATETIME);
CREATE TABLE M_CUSTOMER (CUSTOMER_ID INT PRIMARY KEY, CUSTOMER_NAME TEXT(200), CUSTOMER_KANA TEXT(200), GENDER INT,
  BIRTH_YEAR TEXT(4), BIRTH_MONTH TEXT(4), TEL TEXT(30), MAIL TEXT(100), GROUP_ID INT, LST_ADD_DATE DATETIME, LST_UPD_DATE DATETIME);
CREATE TABLE M_CUSTOMER_DETAIL (CUSTOMER_ID INT PRIMARY KEY, JOB_ID INT, ZIPCODE TEXT(10), PREF INT, ADDRESS1 TEXT(200),
  ADDRESS2 TEXT(200), MEMO1 TEXT, MEMO2 TEXT, MEMO3 TEXT);
CREATE TABLE T_CONTACT (CONTACT_ID INT PRIMARY KEY, CUSTOMER_ID INT, SDATE TEXT(8), TITLE TEXT(255), DETAIL TEXT,
  FILE_PATH TEXT(255), LST_ADD_DATE DATETIME, LST_UPD_DATE DATETIME);
CREATE TABLE T_SCHEDULE (SCHEDULE_ID INTEGER PRIMARY KEY, START_DATE TEXT(12), CUSTOMER_ID INT, CUSTOMER_NAME TEXT(200),
  PLACE TEXT(255), DETAIL TEXT, STATUS INT, LST_ADD_DATE DATETIME, LST_UPD_DATE DATETIME);
INSERT INTO M_INFO VALUES (1, '1.0.1.0', 1);
INSERT INTO M_SYSTEM VALUES (1);
INSERT INTO M_GROUP VALUES (1, '得意先', '2008-01-01 00:00:00', '2008-01-01 00:00:00');
INSERT INTO M_CUSTOMER VALUES (1, '山田太郎', 'ﾔﾏﾀﾞﾀﾛｳ', 1, '1970', '5', '03-1111-2222', '', 1, '2008-01-01 00:00:00', '2008-01-01 00:00:00');
INSERT INTO M_CUSTOMER VALUES (2, '鈴木花子', 'ｽｽﾞｷﾊﾅｺ', 2, '', '', '06-3333-4444', '', 1, '2008-01-02 00:00:00', '2008-01-02 00:00:00');
INSERT INTO M_CUSTOMER_DETAIL (CUSTOMER_ID, JOB_ID, ZIPCODE, PREF, ADDRESS1, ADDRESS2) VALUES (1, -1, '100-0001', 13, '千代田区', '');
INSERT INTO M_CUSTOMER_DETAIL (CUSTOMER_ID, JOB_ID, ZIPCODE, PREF, ADDRESS1, ADDRESS2) VALUES (2, -1, '530-0001', 27, '大阪市', '');
INSERT INTO T_CONTACT VALUES (1, 1, '20080110', '見積依頼', '電話あり', '', '2008-01-10 00:00:00', '2008-01-10 00:00:00');
"

    ''' <summary>
    ''' Sets ComUpdate's private static shownCautionMessage flag to true by reflection before the
    ''' upgrade. Being static, it stays set for the rest of the test run.
    ''' </summary>
    Private Shared Sub SkipCautionMessage()
        GetType(ComUpdate).GetField("shownCautionMessage", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, True)
    End Sub

    <Fact>
    Public Sub FreshTemplateReachesCurrentVersionWithSampleData()
        ' A fresh database must already be at the current version and carry the sample data. That
        ' means one enabled customer, eight contact folders, one contact and a latest tax value of
        ' 8.
        TestDb.Fresh()
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Assert.Equal("2.7.0.5", CStr(ma.ExecuteScalar("DATABASE_VERSION", "M_INFO", "", "", "")))
            Assert.Equal(1, CInt(ma.ExecuteScalar("COUNT(*)", "M_CUSTOMER", "ENABLED = 1", "", 0)))
            Assert.Equal(8, CInt(ma.ExecuteScalar("COUNT(*)", "M_CONTACT_FOLDER", "", "", 0)))
            Assert.Equal(1, CInt(ma.ExecuteScalar("COUNT(*)", "T_CONTACT_HEAD", "", "", 0)))
            ' Ordering by TAX_DATE DESC makes the first value the newest rate.
            Assert.Equal(8, CInt(ma.ExecuteScalar("TAX_VALUE", "M_TAX", "", "TAX_DATE DESC", 0)))
        End Using
    End Sub

    <Fact>
    Public Sub Version1DataBaseIsMigratedWithItsCustomers()
        ' A unique folder per run keeps the old file apart from the other tests' databases.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "telrelin_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim p As String = Path.Combine(dir, "old.mdb")
        ' Opening the connection creates the file. The whole script then runs as one command,
        ' building the 1.0.1 tables and rows.
        Using con As New SqliteConnection("Data Source=" & p)
            con.Open()
            Using cmd As New SqliteCommand(Version1Sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' UpdateDataBase takes no path, so the old file must first be made the current database.
        TestDb.MakeCurrent(p)
        SkipCautionMessage()

        ComUpdate.UpdateDataBase()

        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Assert.Equal("2.7.0.5", CStr(ma.ExecuteScalar("DATABASE_VERSION", "M_INFO", "", "", "")))
            Dim names As New List(Of String)
            ma.ExecuteReader("SELECT CUSTOMER_NAME FROM M_CUSTOMER ORDER BY CUSTOMER_ID")
            While ma.Read()
                names.Add(CStr(ma("CUSTOMER_NAME", "")))
            End While
            Assert.Equal(New String() {"山田太郎", "鈴木花子"}, names)
            ' The old TEL value must land in TEL1, and the T_CONTACT row in T_CONTACT_HEAD with
            ' its title.
            Assert.Equal("03-1111-2222", CStr(ma.ExecuteScalar("TEL1", "M_CUSTOMER", "CUSTOMER_ID = 1", "", "")))
            Assert.Equal("見積依頼", CStr(ma.ExecuteScalar("TITLE", "T_CONTACT_HEAD", "CUSTOMER_ID = 1", "", "")))
            ' The customer counter must equal the highest migrated id, which is 2.
            Assert.Equal(2, CInt(ma.ExecuteScalar("CUSTOMER_ID", "M_SEQUENCE", "", "", 0)))
        End Using
    End Sub

    <Fact>
    Public Sub UnreadableFileIsRefused()
        Dim p As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        ' Plain text under a .mdb name. The check must return False and put the version-read
        ' message into msg rather than throw.
        File.WriteAllText(p, "これはデータベースではありません")
        Dim msg As String = ""
        Assert.False(ComUpdate.CheckDataBaseNormalization(p, msg))
        Assert.StartsWith("データベースのバージョン情報が読み取れません。", msg)
    End Sub

End Class
