Imports System.Data.SqlClient
Imports wspeldedex

' The data jobs of ClsDuLieu as the forms call them, against the SQL Server stand-in.
Public Class ClsDuLieuTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own
    ''' ClsDuLieu.
    ''' </summary>
    Private ReadOnly cls As New ClsDuLieu

    <Fact>
    Public Sub CheckConnectAcceptsAGoodLoginAndRefusesAWrongPassword()
        ' Each test starts from a new database, so the row counts and next numbers below start
        ' from empty tables.
        NewDatabase(False)
        Assert.True(cls.CheckConnect(SqlServerName, databasename, Login, Password))
        Assert.False(cls.CheckConnect(SqlServerName, databasename, Login, "wrong"))
    End Sub

    <Fact>
    Public Sub CheckConnectRefusesAnUnknownDatabase()
        ' An unknown database name makes CheckConnect return False.
        Assert.False(cls.CheckConnect(BareSqlServerName, "NoSuchDb", Login, Password))
    End Sub

    <Fact>
    Public Sub NonQueryScalarReaderAndTableSeeTheSameRows()
        NewDatabase(False)
        cls.ExeCuteNonquery("insert into tbl_BacSi values('01',N'Nguyễn Văn An')")
        Assert.Equal("1", cls.ExeCuteScalar("select count(*) from tbl_bacsi"))
        Dim dtr As SqlDataReader = cls.ExeCuteReader("select mabs, tenbs from tbl_BacSi")
        Assert.True(dtr.Read())
        Assert.Equal("Nguyễn Văn An", dtr.GetString(1))
        dtr.Close()
        Dim tb As DataTable = cls.GetTable("select * from tbl_BacSi")
        Assert.Equal("01", tb.Rows(0)("mabs"))
        ' The insert supplies only mabs and tenbs, yet the first row is expected to carry stt = 1.
        Assert.Equal(1, tb.Rows(0)("stt"))
    End Sub

    <Fact>
    Public Sub NextIdsFollowTheHighestCode()
        NewDatabase(False)
        ' On an empty table NextId5 gives "00001" and NextId2 gives "01".
        Assert.Equal("00001", cls.NextId5("tbl_BenhNhan", "mabn"))
        Assert.Equal("01", cls.NextId2("tbl_BacSi", "mabs"))
        cls.ExeCuteNonquery("insert into tbl_BacSi values('42',N'A')")
        ' The highest code is taken as a number: '42' beats '7' even though '7' sorts after '42'
        ' as text, so both methods give 43, padded to five and to two digits.
        cls.ExeCuteNonquery("insert into tbl_BacSi values('7',N'B')")
        Assert.Equal("00043", cls.NextId5("tbl_BacSi", "mabs"))
        Assert.Equal("43", cls.NextId2("tbl_BacSi", "mabs"))
        cls.ExeCuteNonquery("insert into tbl_BacSi values('123456',N'C')")
        ' A code longer than five digits is not cut: 123456 gives 123457.
        Assert.Equal("123457", cls.NextId5("tbl_BacSi", "mabs"))
    End Sub

    <Fact>
    Public Sub MaxSttGivesTheNextNumber()
        NewDatabase(False)
        ' MaxStt returns the next stt, not the current maximum: 1 on an empty table and 3 after
        ' two rows.
        Assert.Equal(1, cls.MaxStt("tbl_BacSi"))
        cls.ExeCuteNonquery("insert into tbl_BacSi values('01',N'A')")
        cls.ExeCuteNonquery("insert into tbl_BacSi values('02',N'B')")
        Assert.Equal(3, cls.MaxStt("tbl_BacSi"))
    End Sub

    <Fact>
    Public Sub FindItemMatchesTheValueQuotedOrNot()
        NewDatabase(False)
        cls.ExeCuteNonquery("insert into tbl_BacSi values('01',N'O''Hara')")
        ' The value may come already quoted as N'...' with its quote doubled, or raw with a single
        ' quote and different case.
        Assert.True(cls.FindItem("N'O''Hara'", "tenbs", "tbl_BacSi"))
        Assert.True(cls.FindItem("o'hara", "tenbs", "tbl_BacSi"))
        ' A value holding a quote and statement text is matched as plain text: no row matches, and
        ' the table still holds its one row.
        Assert.False(cls.FindItem("'; delete tbl_BacSi --", "tenbs", "tbl_BacSi"))
        Assert.Equal("1", cls.ExeCuteScalar("select count(*) from tbl_BacSi"))
    End Sub

    <Fact>
    Public Sub DocThamSoAndLoadConfigReadTheSettings()
        NewDatabase()
        cls.ExeCuteNonquery("update tbl_Thamso set giatri=N'/tmp/saoluu' where mats='pathsaoluu'")
        ' DocThamSo must run after the update to copy the new giatri into ts_pathsaoluu.
        cls.DocThamSo()
        Assert.Equal("/tmp/saoluu", ts_pathsaoluu)
        Assert.NotNull(ts_tentieude)
        cls.ExeCuteNonquery("update tbl_config set gt='Tahoma' where macf='fontname'")
        cls.LoadConfig()
        Assert.Equal("Tahoma", ts_fontName)
    End Sub

    <Fact>
    Public Sub TienBangChuReadsAZeroAmount()
        Assert.Equal("Không đồng.", DoiDonVi.TienBangChu("0"))
        ' Leading zeros do not change the wording, so "000" reads like "0".
        Assert.Equal("Không đồng.", DoiDonVi.TienBangChu("000"))
    End Sub
End Class
