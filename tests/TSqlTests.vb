Imports wspeldedex

' The T-SQL rules that the jobs rest on, as the SQL Server stand-in serves them to ClsDuLieu.
Public Class TSqlTests
    Private ReadOnly cls As New ClsDuLieu

    <Fact>
    Public Sub IdentityIsSkippedAndNamesAndTextIgnoreCase()
        NewDatabase(False)
        cls.ExeCuteNonquery("insert into TBL_BACSI values('01',N'Trần Thị Bình')")
        cls.ExeCuteNonquery("INSERT INTO [dbo].[tbl_bacsi] VALUES ('02',N'LÊ VĂN C')")
        Dim tb As DataTable = cls.GetTable("select MABS, Stt from tbl_BacSi where tenbs=N'lê văn c'")
        Assert.Equal("02", tb.Rows(0)("mabs"))
        Assert.Equal(2, tb.Rows(0)("stt"))
    End Sub

    <Fact>
    Public Sub TopConvertAndDatetimeText()
        NewDatabase(False)
        cls.ExeCuteNonquery("insert into tbl_BenhNhan values('00001',N'A',30,N'HN',N'Nam','','')")
        cls.ExeCuteNonquery("insert into tbl_PhieuSieuAm values('0000000001','00001','2026/3/5 9:5:4','01','','','','01','','','','',0,0,0,0,'')")
        cls.ExeCuteNonquery("insert into tbl_PhieuSieuAm values('0000000002','00001','2026/12/14 10:0:0','01','','','','01','','','','',0,0,0,0,'')")
        Dim tb As DataTable = cls.GetTable("select top 1 ngayk, CONVERT(varchar, ngayk, 101) as d, MONTH(ngayk) as m from tbl_PhieuSieuAm order by CONVERT(int, sophieu) desc")
        Assert.Single(tb.Rows)
        Assert.Equal(New Date(2026, 12, 14, 10, 0, 0), tb.Rows(0)("ngayk"))
        Assert.Equal("12/14/2026", tb.Rows(0)("d"))
        Assert.Equal(12, CInt(tb.Rows(0)("m")))
        Assert.Equal("1", cls.ExeCuteScalar("select count(*) from tbl_PhieuSieuAm where CONVERT(varchar, ngayk, 101) between '03/01/2026' and '03/31/2026'"))
    End Sub

    <Fact>
    Public Sub IfExistsBlocksRunOnlyTheirBranch()
        NewDatabase(False)
        Dim sql As String = "if NOT exists(select * from tbl_BacSi where mabs='01') begin insert into tbl_BacSi values(N'01',N'A') end"
        cls.ExeCuteNonquery(sql)
        cls.ExeCuteNonquery(sql)
        Assert.Equal("1", cls.ExeCuteScalar("select count(*) from tbl_BacSi"))
        cls.ExeCuteNonquery("if exists(select * from INFORMATION_SCHEMA.TABLES where TABLE_NAME='tbl_bacsi') begin delete tbl_BacSi where mabs='01' end")
        Assert.Equal("0", cls.ExeCuteScalar("select count(*) from tbl_BacSi"))
    End Sub
End Class
