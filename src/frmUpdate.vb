' Brings the SQL Server schema and its seed data up to the version of the running application when
' the form loads. Load compares the stored version in ts_FileVersion with the product version,
' renames two sheet tables, and then calls the step methods version0, version1 and so on by name,
' in ascending order, for each version not yet applied. After each step that is found, the single
' counter in tbl_update goes up by one. The steps send their statements through a ClsDuLieu helper
' and guard changes with existence tests or drop-and-recreate, so a step can run again without
' duplicating objects or rows.
Imports System.Data.SqlClient

''' <summary>
''' Everything happens inside Load, which ends by closing the form, so the upgrade runs once each
''' time the form is loaded and there is no user interaction apart from a message box for a missing
''' step.
''' </summary>
Public Class frmUpdate
    ''' <summary>
    ''' Target version for the loop in Load. Steps from the stored version up to vs - 1 are applied,
    ''' so a product version of 10 means version9 is the last step run.
    ''' </summary>
    Dim vs As Integer
    ''' <summary>
    ''' Command text shared by Load and by the steps that don't declare their own. Each assignment
    ''' replaces the previous statement before it is sent, so nothing accumulates between calls.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Helper used by Load and by steps version0 to version3, version8 and version9. Steps version4
    ''' to version7 declare a local cl and sql that hide these fields, so their commands go through
    ''' a separate ClsDuLieu instance.
    ''' </summary>
    Dim cl As New ClsDuLieu
    ''' <summary>
    ''' Applies the optional font settings, renames the legacy sheet tables, runs the missing
    ''' version steps in order, records each applied step in tbl_update, and closes the form. When
    ''' the stored version already equals or exceeds the target, only the font setup and the close
    ''' take place.
    ''' </summary>
    Private Sub frmUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The font override applies only when a font name has been configured. Otherwise the
        ' designer fonts on the form and the progress panel stay as they are.
        If Not ts_fontName = "" Then
            Me.Font = ts_myFont
            ProgressPanel1.Font = ts_myFont
            ProgressPanel1.AppearanceCaption.Font = ts_myFont
            ' The description line uses the configured face two points smaller and in bold. For
            ' example, a configured size of 9 gives a 7-point bold description.
            ProgressPanel1.AppearanceDescription.Font = New Font(ts_fontName, ts_fontsize - 2, FontStyle.Bold)
        End If
        ' The product version string is assigned to an Integer field, so the assembly's product
        ' version has to read as a single whole number equal to the newest step number plus one.
        ' For example, "10" makes version9 the final step.
        vs = Application.ProductVersion
        ' ts_FileVersion is the number of the first step not yet applied. When it is equal to or
        ' above vs, the renames and the whole loop are skipped.
        If ts_FileVersion < vs Then
            ' An older database keeps the sheet tables under their first names until version8
            ' renames them, but version1 and version4 already build views on the new names, so
            ' the names are moved before any step runs.
            sql = "if exists(select * from sys.tables where name='tbl_ChiTietPhieuKham') and not exists(select * from sys.tables where name='tbl_ChiTietPhieuSieuAm') exec sp_rename 'tbl_ChiTietPhieuKham', 'tbl_ChiTietPhieuSieuAm'"
            ' Each rename runs only when the old name exists and the new name does not. A second
            ' run is therefore a no-op, and a database that somehow holds both names is left
            ' untouched.
            cl.ExeCuteNonquery(sql)
            sql = "if exists(select * from sys.tables where name='tbl_PhieuKham') and not exists(select * from sys.tables where name='tbl_PhieuSieuAm') exec sp_rename 'tbl_PhieuKham', 'tbl_PhieuSieuAm'"
            cl.ExeCuteNonquery(sql)
            ' The loop starts at the stored version itself. For example, a stored 3 with vs 6 runs
            ' version3, version4 and version5. If all three are found, the counter goes from 3 to
            ' 6 and matches vs on the next start.
            For i As Integer = ts_FileVersion To vs - 1
                ' The name is built by concatenation, so the step for version n has to be a
                ' parameterless Sub on this form named exactly "version" followed by n.
                Dim upd As String = "version" & i
                ' A missing step only shows a message box and the loop carries on with the next
                ' number. The counter is not bumped for that number, so a stored 3, vs 6 and an
                ' absent version4 leave the counter at 5.
                If Not MethodExist(Me, upd) Then
                    MsgBox("Không tìm thấy hàm update: " & upd)
                Else
                    ' MethodExist has already run this step once as its probe, so this call runs
                    ' the same body a second time. The existence guards inside the steps are what
                    ' keep the second pass from creating duplicate objects or rows.
                    CallByName(Me, upd, CallType.Method)
                    ' The increment is relative rather than set to i + 1, so the stored value
                    ' grows by the number of steps applied. The update has no WHERE clause and
                    ' therefore changes every row of tbl_update. Today's date goes into the
                    ' statement text through Visual Basic's implicit Date-to-String conversion,
                    ' which follows the current culture.
                    sql = "update tbl_update set FileVersion=FileVersion+1, ngay='" & Now.Date & "'"
                    ' The update goes through the form's cl field, the same helper that the
                    ' earlier steps and the renames use.
                    cl.ExeCuteNonquery(sql)
                End If
            Next
        End If
        ' Load closes the form as soon as the loop ends, whether any step ran or not.
        Me.Close()

    End Sub
    ''' <summary>
    ''' Checks whether frm has a member by this name by invoking it with no arguments, not by
    ''' looking it up. Only error 438, the code Visual Basic reports when an object has no such
    ''' member, counts as missing. Any other error raised inside the invoked step is swallowed and
    ''' the function still returns True, so a step that fails part-way is reported as present.
    ''' </summary>
    Function MethodExist(frm As Form, MethodName As String) As Boolean
        ' On Error Resume Next lets the missing-member error fall through to the test below
        ' instead of leaving Load with an exception.
        On Error Resume Next
        CallByName(frm, MethodName, CallType.Method)
        ' Err.Number stays 0 after a successful call, which gives True.
        MethodExist = Not (Err.Number = 438)
    End Function
    ''' <summary>
    ''' Creates a sheet header table keyed by sophieu and a one-column detail table, each only while
    ''' its name is absent. The header's mabn references tbl_BenhNhan with cascading update and
    ''' delete. That needs tbl_BenhNhan with a key on mabn to exist already, and it means deleting a
    ''' patient removes that patient's rows here.
    ''' </summary>
    Sub version0()
        ' CREATE TABLE and ALTER TABLE sit in one BEGIN...END, so the foreign key is added only in
        ' the same run that creates the table. On any later run the whole block is skipped.
        sql = "if NOT exists(select * from INFORMATION_SCHEMA.TABLES where table_name='tbl_PhieuKhamBenh') " & _
                 " begin " & _
                 "CREATE TABLE [dbo].[tbl_PhieuKhamBenh](" & _
                 "[stt] [int] NOT NULL," & _
                 "[sophieu] [nvarchar](5) NOT NULL," & _
                 "[mabn] [nvarchar](5) NULL," & _
                 "[ngaylap] [datetime] NULL," & _
                 "[trieuchung] [nvarchar](50) NULL," & _
                 "[chandoan] [nvarchar](100) NULL," & _
                 "[bacsi] [nvarchar](50) NULL," & _
                 "[ghichu] [nvarchar](100) NULL," & _
                 " CONSTRAINT [PK_tbl_PhieuKhamBenh] PRIMARY KEY CLUSTERED " & _
                 "(" & _
                 "[sophieu] ASC" & _
                 ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                 ") ON [PRIMARY] " & _
                 "ALTER TABLE [dbo].[tbl_PhieuKhamBenh]  WITH CHECK ADD  CONSTRAINT [FK_tbl_PhieuKhamBenh_tbl_BenhNhan] FOREIGN KEY([mabn]) " & _
                 "REFERENCES [dbo].[tbl_BenhNhan] ([mabn]) ON UPDATE CASCADE ON DELETE CASCADE " & _
                 "end"

        cl.ExeCuteNonquery(sql)
        ' The detail's sophieu column is nullable, and SQL Server checks a foreign key only on
        ' rows where the column has a value. Updates and deletes of a header's sophieu cascade
        ' into this table. The trailing CHECK CONSTRAINT turns on enforcement for the constraint
        ' that was just added WITH CHECK.
        sql = "if NOT exists(select * from INFORMATION_SCHEMA.TABLES where table_name='tbl_ChiTietPhieuKhamBenh') " & _
                " begin " & _
                "CREATE TABLE [dbo].[tbl_ChiTietPhieuKhamBenh](" & _
                "[sophieu] [nvarchar](5) NULL" & _
                ") ON [PRIMARY] " & _
                "ALTER TABLE [dbo].[tbl_ChiTietPhieuKhamBenh]  WITH CHECK ADD  CONSTRAINT [FK_tbl_ChiTietPhieuKhamBenh_tbl_PhieuKhamBenh] FOREIGN KEY([sophieu])" & _
                "REFERENCES [dbo].[tbl_PhieuKhamBenh] ([sophieu])" & _
                "ON UPDATE CASCADE " & _
                "ON DELETE CASCADE " & _
                "ALTER TABLE [dbo].[tbl_ChiTietPhieuKhamBenh] CHECK CONSTRAINT [FK_tbl_ChiTietPhieuKhamBenh_tbl_PhieuKhamBenh] " & _
                "end"
        cl.ExeCuteNonquery(sql)
    End Sub
    ''' <summary>
    ''' Replaces the patient statistics view, which joins patients, sheets, sheet details and
    ''' templates under the renamed sheet table names.
    ''' </summary>
    Sub version1()
        ' The view is dropped first because CREATE VIEW fails when the view already exists. This
        ' lets the step run on fresh databases and on already-upgraded ones alike.
        sql = "IF  EXISTS (SELECT * FROM sys.views WHERE object_id = OBJECT_ID(N'[dbo].[vTKBenhNhan]')) " & _
                 "DROP VIEW [dbo].[vTKBenhNhan]"
        cl.ExeCuteNonquery(sql)
        ' Sent as its own command because SQL Server requires CREATE VIEW to start its batch. The
        ' inner joins keep only sheets that have at least one detail row and a matching template.
        ' The GROUP BY over every selected column then folds the rows back to one per sheet: a
        ' sheet with three detail rows yields three joined rows but one view row. Style 101
        ' renders the exam date as mm/dd/yyyy text, while Tháng and Năm give the month and year as
        ' numbers.
        sql = "CREATE VIEW [dbo].[vTKBenhNhan] AS " & _
                        "SELECT bn.mabn AS [Mã BN], bn.hoten AS [Họ tên], bn.tuoi AS Tuổi, bn.gioitinh AS [Giới tính], bn.diachi AS [Địa chỉ], bn.dienthoai AS [Điện thoại], " & _
                        "CONVERT(varchar, p.ngayk, 101) AS [Ngày khám], p.sophieu AS [Số phiếu], bn.stt, MONTH(p.ngayk) AS Tháng, YEAR(p.ngayk) AS Năm, m.ten AS [Chỉ định], " & _
                        "p.ketluan AS [Kết luận] " & _
"FROM dbo.tbl_BenhNhan AS bn INNER JOIN " & _
  "dbo.tbl_PhieuSieuAm AS p ON bn.mabn = p.mabn INNER JOIN dbo.tbl_ChiTietPhieuSieuAm AS ct ON p.sophieu = ct.sophieu INNER JOIN" & _
  " dbo.tbl_MauSieuAm AS m ON p.mamau = m.maso " & _
"GROUP BY bn.mabn, bn.hoten, bn.tuoi, bn.gioitinh, bn.diachi, bn.dienthoai, CONVERT(varchar, p.ngayk, 101), p.sophieu, bn.stt, " & _
"MONTH(p.ngayk), YEAR(p.ngayk), m.ten, p.ketluan"
        cl.ExeCuteNonquery(sql)
    End Sub
    ''' <summary>
    ''' Seeds fourteen keys into tbl_thamso, each inserted only when its mats key is absent, so a
    ''' value a user has already changed is kept. Each insert passes five values by position: key,
    ''' label, default value, a type name of 'string' or 'int', and a final 1. This relies on
    ''' tbl_thamso having exactly that column order and count.
    ''' </summary>
    Sub version2()
        ' The first three keys hold the unit's name, address and phone, and the seeded name and
        ' address are only starting defaults for a user to change.
        sql = "if NOT exists(select * from tbl_thamso where mats='tendv') " & _
                " begin " & _
                "insert into tbl_thamso values('tendv',N'Tên đơn vị',N'Phòng khám ngoài giờ ABC','string',1) " & _
                "end"

        cl.ExeCuteNonquery(sql)

        sql = "if NOT exists(select * from tbl_thamso where mats='diachidv') " & _
                " begin " & _
                "insert into tbl_thamso values('diachidv',N'Địa chỉ đơn vị',N'Gò Quao, Kiên Giang','string',1) " & _
                "end"

        cl.ExeCuteNonquery(sql)

        sql = "if NOT exists(select * from tbl_thamso where mats='dienthoaidv') " & _
                " begin " & _
                "insert into tbl_thamso values('dienthoaidv',N'Điện thoại đơn vị',N'','string',1) " & _
                "end"

        cl.ExeCuteNonquery(sql)

        ' The place-name key gets a default here as well, under the same guard.
        sql = "if NOT exists(select * from tbl_thamso where mats='diadanh') " & _
                " begin " & _
                "insert into tbl_thamso values('diadanh',N'Địa danh',N'Gò Quao','string',1) " & _
                "end"

        cl.ExeCuteNonquery(sql)

        ' Label text printed on the ultrasound result sheet, stored as a 'string' parameter.
        sql = "if NOT exists(select * from tbl_thamso where mats='nhankqsieuam') " & _
              " begin " & _
              "insert into tbl_thamso values('nhankqsieuam',N'Dòng chữ kết quả hiễn thị trên phiếu siêu âm',N'Kết quả siêu âm','string',1) " & _
              "end"

        cl.ExeCuteNonquery(sql)

        ' The image folder default is a fixed path on drive C. This step only stores the path and
        ' does not create the folder.
        sql = "if NOT exists(select * from tbl_thamso where mats='duongdanluuhinh') " & _
             " begin " & _
             "insert into tbl_thamso values('duongdanluuhinh',N'Đường dẫn lưu hình siêu âm',N'C:\Hinhsieuam','string',1) " & _
             "end"

        cl.ExeCuteNonquery(sql)

        sql = "if NOT exists(select * from tbl_thamso where mats='duongdanhinhnen') " & _
               " begin " & _
               "insert into tbl_thamso values('duongdanhinhnen',N'Đường dẫn lưu hình nền',N'','string',1) " & _
               "end"

        cl.ExeCuteNonquery(sql)

        ' The logo and background-image path keys are created here with empty defaults, to be
        ' filled in later through the parameter table.
        sql = "if NOT exists(select * from tbl_thamso where mats='logo') " & _
             " begin " & _
             "insert into tbl_thamso values('logo',N'Đường dẫn lưu hình logo',N'','string',1) " & _
             "end"

        cl.ExeCuteNonquery(sql)

        sql = "if NOT exists(select * from tbl_thamso where mats='nhanin') " & _
            " begin " & _
            "insert into tbl_thamso values('nhanin',N'Nhãn in dưới ngày tháng',N'Bác sĩ chỉ định','string',1) " & _
            "end"

        cl.ExeCuteNonquery(sql)

        sql = "if NOT exists(select * from tbl_thamso where mats='tensogan4d') " & _
        " begin " & _
        "insert into tbl_thamso values('tensogan4d',N'Tên dòng chữ dưới hình kết quả',N'4D - DIGITAL ULTRASOUND','string',1) " & _
        "end"

        cl.ExeCuteNonquery(sql)

        ' Chooses the ultrasound mode from the codes listed in its label, with a default of 2. As
        ' with every 'int' key in this step, the number is written as text and typed by the fourth
        ' value.
        sql = "if NOT exists(select * from tbl_thamso where mats='loaisieuam') " & _
      " begin " & _
      "insert into tbl_thamso values('loaisieuam',N'Chức năng siêu âm (1: Trắng đen bình thường, 2: 2D, 3: 3D, 4: 4D)',N'2','int',1) " & _
      "end"

        cl.ExeCuteNonquery(sql)

        ' Switch for image capture from the input device. The default 0 is the off code according
        ' to its label.
        sql = "if NOT exists(select * from tbl_thamso where mats='sudunginput') " & _
" begin " & _
"insert into tbl_thamso values('sudunginput',N'Sử dụng chức năng thu ảnh màu 4D theo thiết bị đầu vào (0: Không sử dụng, 1: Sử dụng)',N'0','int',1) " & _
"end"

        cl.ExeCuteNonquery(sql)

        ' Capture device kind. The default 0 is the first option named in its label.
        sql = "if NOT exists(select * from tbl_thamso where mats='inputvideo') " & _
" begin " & _
"insert into tbl_thamso values('inputvideo',N'Kiểu bắt thiết bị siêu âm (0: S-video, siêu âm màu 4d, 1: thiết bị tivi)',N'0','int',1) " & _
"end"

        cl.ExeCuteNonquery(sql)

        ' Zoom percentage for report preview, written as the text '75'.
        sql = "if NOT exists(select * from tbl_thamso where mats='phantramviewrp') " & _
                   " begin " & _
                   "insert into tbl_thamso values('phantramviewrp',N'% zoom report (Mặc định là 75%)',N'75','int',1) " & _
                   "end"

        cl.ExeCuteNonquery(sql)


    End Sub

    ''' <summary>
    ''' Adds two display parameters using the same guarded five-value insert as version2. The first
    ''' is the number of result images, default 1, with its label allowing 1 or 2. The second is
    ''' which side of the sheet holds the doctor's name and signature, default 1, the right side
    ''' according to its label.
    ''' </summary>
    Sub version3()
        sql = "if NOT exists(select * from tbl_thamso where mats='sohinhkq') " & _
                  " begin " & _
                  "insert into tbl_thamso values('sohinhkq',N'Số hình kết quả siêu âm (1: Kết quả siêu âm chỉ ra 1 hình, 2: Kết quả siêu âm ra 2 hình, mặc định giá trị số 1)',N'1','int',1) " & _
                  "end"

        cl.ExeCuteNonquery(sql)

        sql = "if NOT exists(select * from tbl_thamso where mats='vitribacsi') " & _
                 " begin " & _
                 "insert into tbl_thamso values('vitribacsi',N'Vị trí tên và chữ ký bác sĩ (0: Nằm bên tai trái phiếu, 1: Nằm bên tay phải phiếu)',N'1','int',1) " & _
                 "end"

        cl.ExeCuteNonquery(sql)
    End Sub
    ''' <summary>
    ''' Seeds screen display settings into tbl_config, creating the table when it is missing, and
    ''' then replaces the two patient lookup views. The local cl and sql hide the form's fields, so
    ''' this step issues its commands through its own ClsDuLieu instance.
    ''' </summary>
    Sub version4()
        Dim cl As New ClsDuLieu
        ' sys.tables lists user tables and 'U' is the user-table type code, so a row coming back
        ' means tbl_config already exists.
        Dim sql As String = "SELECT * FROM sys.tables WHERE name = 'tbl_config' AND type = 'U'"
        Dim rd As SqlDataReader = cl.ExeCuteReader(sql)
        ' Existing table: each of the twelve keys is inserted only if missing, with 255 for every
        ' color and size value and Arial at 9 for the font.
        If rd.Read Then
            ' The reader is closed in both branches before cl sends the next command.
            rd.Close()
            ' Three values go into a four-column table because stt is an IDENTITY column, which an
            ' INSERT without a column list skips. The values therefore land in macf, mota and gt.
            sql = "if NOT exists(select * from tbl_config where macf='colortexta') " & _
                             " begin " & _
                             "insert into tbl_config values(N'colortexta',N'Hệ màu A cho textbox','255') " & _
                             "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='colortextb') " & _
                             " begin " & _
                             "insert into tbl_config values(N'colortextb',N'Hệ màu B cho textbox','255') " & _
                             "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='colortextg') " & _
                            " begin " & _
                            "insert into tbl_config values(N'colortextg',N'Hệ màu G cho textbox','255') " & _
                            "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='colortextr') " & _
                            " begin " & _
                            "insert into tbl_config values(N'colortextr',N'Hệ màu R cho textbox','255') " & _
                            "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='colorgrida') " & _
              " begin " & _
              "insert into tbl_config values(N'colorgrida',N'Hệ màu A cho grid','255') " & _
              "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='colorgridb') " & _
                           " begin " & _
                           "insert into tbl_config values(N'colorgridb',N'Hệ màu B cho grid','255') " & _
                           "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='colorgridg') " & _
                            " begin " & _
                            "insert into tbl_config values(N'colorgridg',N'Hệ màu G cho grid','255') " & _
                            "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='colorgridr') " & _
                            " begin " & _
                            "insert into tbl_config values(N'colorgridr',N'Hệ màu R cho grid','255') " & _
                            "end"
            cl.ExeCuteNonquery(sql)
            ' The size defaults in this branch are 255 by 255, whereas the branch that creates the
            ' table writes 350 by 300. Which pair a database ends up with depends on whether
            ' tbl_config existed when this step first ran.
            sql = "if NOT exists(select * from tbl_config where macf='sizewith') " & _
                            " begin " & _
                            "insert into tbl_config values(N'sizewith',N'Chiều rộng của hình kết quả','255') " & _
                            "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='sizeheight') " & _
                            " begin " & _
                            "insert into tbl_config values(N'sizeheight',N'Chiều cao của hình kết quả','255') " & _
                            "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='fontname') " & _
                              " begin " & _
                              "insert into tbl_config values(N'fontname',N'Font chữ hệ thống','Arial') " & _
                              "end"
            cl.ExeCuteNonquery(sql)
            sql = "if NOT exists(select * from tbl_config where macf='fontsize') " & _
                              " begin " & _
                              "insert into tbl_config values(N'fontsize',N'Cở chữ hệ thống','9') " & _
                              "end"
            cl.ExeCuteNonquery(sql)
        Else
            ' Missing table: the table is created and the same twelve keys are inserted without
            ' guards. This relies on the table having just been created empty. When the probe in
            ' MethodExist and the call in Load run this step twice, the second pass finds the
            ' table and takes the guarded branch above, which skips every key.
            rd.Close()
            ' macf is the clustered primary key, so each setting key can occur only once. The
            ' server numbers stt from 1 upward.
            sql = "if NOT exists(select * from INFORMATION_SCHEMA.TABLES where table_name='tbl_config') " & _
                  " begin " & _
                  "CREATE TABLE [dbo].[tbl_Config](" & _
                  "[stt] [int] IDENTITY(1,1) NOT NULL," & _
                  "[macf] [nvarchar](50) NOT NULL," & _
                  "[mota] [nvarchar](max) NULL," & _
                  "[gt] [nvarchar](100) NULL," & _
                  "CONSTRAINT [PK_tbl_Config] PRIMARY KEY CLUSTERED " & _
                  "(" & _
                  "[macf] Asc" & _
                  ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " & _
                  "ON [PRIMARY]" & _
                  ") ON [PRIMARY] " & _
                  "end"
            cl.ExeCuteNonquery(sql)
            ' No guard is needed on this path, because the key cannot be present in a table
            ' created a moment ago.
            sql = "insert into tbl_config values(N'colortexta',N'Hệ màu A cho textbox','255')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'colortextb',N'Hệ màu B cho textbox','255')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'colortextg',N'Hệ màu G cho textbox','255')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'colortextr',N'Hệ màu R cho textbox','255')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'colorgrida',N'Hệ màu A cho grid','255')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'colorgridb',N'Hệ màu B cho grid','255')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'colorgridg',N'Hệ màu G cho grid','255')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'colorgridr',N'Hệ màu R cho grid','255')"
            cl.ExeCuteNonquery(sql)
            ' A freshly created table gets a result image of 350 wide by 300 high.
            sql = "insert into tbl_config values(N'sizewith',N'Chiều rộng của hình kết quả','350')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'sizeheight',N'Chiều cao của hình kết quả','300')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'fontname',N'Tên font hệ thống','Arial')"
            cl.ExeCuteNonquery(sql)
            sql = "insert into tbl_config values(N'fontsize',N'Cở chữ hệ thống','9')"
            cl.ExeCuteNonquery(sql)
        End If
        ' The view is dropped and recreated as in version1, so its definition is replaced on every
        ' run.
        sql = "IF  EXISTS (SELECT * FROM sys.views WHERE object_id = OBJECT_ID(N'[dbo].[vLoadBN]')) " & _
                 "DROP VIEW [dbo].[vLoadBN]"
        cl.ExeCuteNonquery(sql)
        ' vLoadBN gives one row per tbl_BenhNhan row with display column names. It reads
        ' tiensubenh, so that column must already exist in tbl_BenhNhan.
        sql = "CREATE VIEW [dbo].[vLoadBN] AS " & _
                        "SELECT mabn AS [Mã BN], hoten AS [Họ tên], tuoi AS Tuổi, gioitinh AS GT, diachi AS [Địa chỉ], " & _
                        "dienthoai AS [Điện thoại], tiensubenh AS [Tiền sử], stt " & _
"FROM dbo.tbl_BenhNhan AS bn"
        cl.ExeCuteNonquery(sql)
        sql = "IF  EXISTS (SELECT * FROM sys.views WHERE object_id = OBJECT_ID(N'[dbo].[vLocBN]')) " & _
                 "DROP VIEW [dbo].[vLocBN]"
        cl.ExeCuteNonquery(sql)
        ' vLocBN gives one row per patient per sheet in tbl_PhieuSieuAm. A patient with two sheets
        ' appears twice and one with no sheet does not appear. The exam date is text in style 101,
        ' as in version1's view.
        sql = "CREATE VIEW [dbo].[vLocBN] AS " & _
                        "SELECT bn.mabn AS [Mã BN], bn.hoten AS [Họ tên], bn.tuoi AS Tuổi, bn.gioitinh AS GT, bn.diachi AS [Địa chỉ], bn.dienthoai AS [Điện thoại], " & _
                           "bn.tiensubenh AS [Tiền sử], CONVERT(varchar, dbo.tbl_PhieuSieuAm.ngayk, 101) AS [Ngày khám], bn.stt " & _
"FROM dbo.tbl_BenhNhan AS bn INNER JOIN " & _
                         "dbo.tbl_PhieuSieuAm ON bn.mabn = dbo.tbl_PhieuSieuAm.mabn"
        cl.ExeCuteNonquery(sql)

    End Sub
    ''' <summary>
    ''' Adds three report switches to tbl_config, each only if missing. One controls whether the
    ''' text line under the result image is shown (default 1); the other two control whether the
    ''' sheet number is blurred or hidden (both default 0), following the codes in each label. The
    ''' step assumes tbl_config exists, which version4 ensures when run before it.
    ''' </summary>
    Sub version5()
        Dim cl As New ClsDuLieu
        Dim sql As String = "if NOT exists(select * from tbl_config where macf='sogan4d') " & _
                       " begin " & _
                       "insert into tbl_config values(N'sogan4d',N'Hiển thị dòng chữ dưới hình kết quả (0: Không hiển thị, 1: Hiển thị)','1') " & _
                       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='mosophieurp') " & _
                       " begin " & _
                       "insert into tbl_config values(N'mosophieurp',N'Làm mờ số phiếu trên kết quả siêu âm (0: Không mờ, 1: Cho mờ)','0') " & _
                       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='ansophieurp') " & _
                       " begin " & _
                       "insert into tbl_config values(N'ansophieurp',N'Ẩn số phiếu trên kết quả siêu âm (0: Không ẩn, 1: Cho ẩn)','0') " & _
                       "end"
        cl.ExeCuteNonquery(sql)
    End Sub
    ''' <summary>
    ''' Adds the report font keys, Arial at 14, separate from the screen font keys (Arial at 9) that
    ''' version4 seeds. Each key is guarded on macf as before.
    ''' </summary>
    Sub version6()
        Dim cl As New ClsDuLieu
        Dim sql As String = "if NOT exists(select * from tbl_config where macf='fontnamerp') " & _
                     " begin " & _
                     "insert into tbl_config values(N'fontnamerp',N'Tên Font chữ cho trang in','Arial') " & _
                     "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='fontsizerp') " & _
                     " begin " & _
                     "insert into tbl_config values(N'fontsizerp',N'Cở chữ cho trang in','14') " & _
                     "end"
        cl.ExeCuteNonquery(sql)

    End Sub
    ''' <summary>
    ''' Adds seven groups of four color component keys, 28 guarded inserts in all. The groups cover
    ''' the sheet title, sheet name, patient text, result details, conclusion, the text under the
    ''' result image, and the doctor's name. Every group gets the same components: A 0, R 84, G 141,
    ''' B 212.
    ''' </summary>
    Sub version7()
        Dim cl As New ClsDuLieu

        ' Values here are Unicode literals, unlike the plain literals in version4, but both are
        ' stored as text in gt.
        Dim sql As String = "if NOT exists(select * from tbl_config where macf='colortieudeA') " & _
                       " begin " & _
                       "insert into tbl_config values(N'colortieudeA',N'Màu A tiêu đề phiếu siêu âm',N'0') " & _
                       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colortieudeR') " & _
                    " begin " & _
                    "insert into tbl_config values(N'colortieudeR',N'Màu R tiêu đề phiếu siêu âm',N'84') " & _
                    "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colortieudeG') " & _
               " begin " & _
               "insert into tbl_config values(N'colortieudeG',N'Màu G tiêu đề phiếu siêu âm',N'141') " & _
               "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colortieudeB') " & _
           " begin " & _
           "insert into tbl_config values(N'colortieudeB',N'Màu B tiêu đề phiếu siêu âm',N'212') " & _
           "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colortenphieuA') " & _
                      " begin " & _
                      "insert into tbl_config values(N'colortenphieuA',N'Màu A tên phiếu siêu âm',N'0') " & _
                      "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colortenphieuR') " & _
                    " begin " & _
                    "insert into tbl_config values(N'colortenphieuR',N'Màu R tên phiếu siêu âm',N'84') " & _
                    "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colortenphieuG') " & _
               " begin " & _
               "insert into tbl_config values(N'colortenphieuG',N'Màu G tên phiếu siêu âm',N'141') " & _
               "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colortenphieuB') " & _
           " begin " & _
           "insert into tbl_config values(N'colortenphieuB',N'Màu B tên phiếu siêu âm',N'212') " & _
           "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbnA') " & _
                     " begin " & _
                     "insert into tbl_config values(N'colorbnA',N'Màu A chữ bệnh nhân',N'0') " & _
                     "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbnR') " & _
                   " begin " & _
                   "insert into tbl_config values(N'colorbnR',N'Màu R chữ bệnh nhân',N'84') " & _
                   "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbnG') " & _
              " begin " & _
              "insert into tbl_config values(N'colorbnG',N'Màu G chữ bệnh nhân',N'141') " & _
              "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbnB') " & _
          " begin " & _
          "insert into tbl_config values(N'colorbnB',N'Màu B chữ bệnh nhân',N'212') " & _
          "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colordetailA') " & _
                    " begin " & _
                    "insert into tbl_config values(N'colordetailA',N'Màu A nội dung kết quả',N'0') " & _
                    "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colordetailR') " & _
                  " begin " & _
                  "insert into tbl_config values(N'colordetailR',N'Màu R nội dung kết quả',N'84') " & _
                  "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colordetailG') " & _
             " begin " & _
             "insert into tbl_config values(N'colordetailG',N'Màu G nội dung kết quả',N'141') " & _
             "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colordetailB') " & _
         " begin " & _
         "insert into tbl_config values(N'colordetailB',N'Màu B nội dung kết quả',N'212') " & _
         "end"
        cl.ExeCuteNonquery(sql)
        ' All four conclusion keys share one label text, so only the A, R, G or B suffix of macf
        ' tells the components apart.
        sql = "if NOT exists(select * from tbl_config where macf='colorketluanA') " & _
                   " begin " & _
                   "insert into tbl_config values(N'colorketluanA',N'Màu chữ kết luận',N'0') " & _
                   "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorketluanR') " & _
                  " begin " & _
                  "insert into tbl_config values(N'colorketluanR',N'Màu chữ kết luận',N'84') " & _
                  "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorketluanG') " & _
             " begin " & _
             "insert into tbl_config values(N'colorketluanG',N'Màu chữ kết luận',N'141') " & _
             "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorketluanB') " & _
          " begin " & _
          "insert into tbl_config values(N'colorketluanB',N'Màu chữ kết luận',N'212') " & _
          "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorsoganA') " & _
                  " begin " & _
                  "insert into tbl_config values(N'colorsoganA',N'Màu A chữ sogan dưới hình kết quả',N'0') " & _
                  "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorsoganR') " & _
                 " begin " & _
                 "insert into tbl_config values(N'colorsoganR',N'Màu R chữ sogan dưới hình kết quả',N'84') " & _
                 "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorsoganG') " & _
             " begin " & _
             "insert into tbl_config values(N'colorsoganG',N'Màu G chữ sogan dưới hình kết quả',N'141') " & _
             "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorsoganB') " & _
         " begin " & _
         "insert into tbl_config values(N'colorsoganB',N'Màu B chữ sogan dưới hình kết quả',N'212') " & _
         "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbsA') " & _
                 " begin " & _
                 "insert into tbl_config values(N'colorbsA',N'Màu A tên bác sĩ',N'0') " & _
                 "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbsR') " & _
                  " begin " & _
                  "insert into tbl_config values(N'colorbsR',N'Màu R tên bác sĩ',N'84') " & _
                  "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbsG') " & _
             " begin " & _
             "insert into tbl_config values(N'colorbsG',N'Màu G tên bác sĩ',N'141') " & _
             "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_config where macf='colorbsB') " & _
         " begin " & _
         "insert into tbl_config values(N'colorbsB',N'Màu B tên bác sĩ',N'212') " & _
         "end"
        cl.ExeCuteNonquery(sql)

    End Sub
    ''' <summary>
    ''' Adds an address shortcut table with eleven seeded entries and four new patient columns with
    ''' values for existing rows. It also renames the sheet tables if they still carry their first
    ''' names.
    ''' </summary>
    Sub version8()
        ' stt is an IDENTITY primary key, so nothing at table level makes tenviettat unique. The
        ' guard on each insert below is what keeps a shortcut from being added twice.
        sql = "if NOT exists(select * from INFORMATION_SCHEMA.TABLES where table_name='tbl_diachi') " & _
          " begin " & _
          "CREATE TABLE [dbo].[tbl_diachi](" & _
          "[stt] [int] IDENTITY(1,1) NOT NULL," & _
          "[tenviettat] [nvarchar](50) NOT NULL," & _
          "[tendiachi] [nvarchar](max) NULL," & _
          "CONSTRAINT [PK_tbl_diachi] PRIMARY KEY CLUSTERED " & _
          "(" & _
          "[stt] Asc" & _
          ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " & _
          "ON [PRIMARY]" & _
          ") ON [PRIMARY] " & _
          "end"
        ' The table is created first so the guarded inserts below have a table to query.
        cl.ExeCuteNonquery(sql)
        ' Two values fill tenviettat and tendiachi, since the identity column stt is skipped. Each
        ' shortcut maps a short code to a full address line used as a seed value.
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='ttgq') " & _
                       " begin " & _
                       "insert into tbl_diachi values(N'ttgq',N'TT. Gò Quao, H. Gò Quao, T. Kiên Giang') " & _
                       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='vpa') " & _
                      " begin " & _
                      "insert into tbl_diachi values(N'vpa',N'Vĩnh Phước A, H. Gò Quao, T. Kiên Giang') " & _
                      "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='vpb') " & _
                     " begin " & _
                     "insert into tbl_diachi values(N'vpb',N'Vĩnh Phước B, H. Gò Quao, T. Kiên Giang') " & _
                     "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='vt') " & _
                    " begin " & _
                    "insert into tbl_diachi values(N'vt',N'Vĩnh Thắng, H. Gò Quao, T. Kiên Giang') " & _
                    "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='vty') " & _
                   " begin " & _
                   "insert into tbl_diachi values(N'vty',N'Vĩnh Tuy, H. Gò Quao, T. Kiên Giang') " & _
                   "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='vhhn') " & _
                  " begin " & _
                  "insert into tbl_diachi values(N'vhhn',N'VHH Nam, H. Gò Quao, T. Kiên Giang') " & _
                  "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='da') " & _
                 " begin " & _
                 "insert into tbl_diachi values(N'da',N'Định An, H. Gò Quao, T. Kiên Giang') " & _
                 "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='vhhb') " & _
                " begin " & _
                "insert into tbl_diachi values(N'vhhb',N'VHH Bắc, H. Gò Quao, T. Kiên Giang') " & _
                "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='dh') " & _
                   " begin " & _
                   "insert into tbl_diachi values(N'dh',N'Định Hòa, H. Gò Quao, T. Kiên Giang') " & _
                   "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='tl') " & _
                   " begin " & _
                   "insert into tbl_diachi values(N'tl',N'Thủy Liễu, H. Gò Quao, T. Kiên Giang') " & _
                   "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_diachi where tenviettat='tq') " & _
                  " begin " & _
                  "insert into tbl_diachi values(N'tq',N'Thới Quản, H. Gò Quao, T. Kiên Giang') " & _
                  "end"
        cl.ExeCuteNonquery(sql)
        ' Each column is added in its own command and guarded through INFORMATION_SCHEMA.COLUMNS.
        ' The UPDATE below therefore compiles only after the columns exist, since SQL Server
        ' rejects a batch that refers to a column added earlier in that same batch.
        sql = "IF NOT EXISTS(SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
               "WHERE TABLE_NAME = 'tbl_benhnhan' AND (COLUMN_NAME = 'dvtuoi')) " & _
               "BEGIN " & _
               "ALTER TABLE tbl_benhnhan ADD " & _
                     "dvtuoi nvarchar(10) " & _
               "END"
        cl.ExeCuteNonquery(sql)
        sql = "IF NOT EXISTS(SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
               "WHERE TABLE_NAME = 'tbl_benhnhan' AND (COLUMN_NAME = 'sothe')) " & _
               "BEGIN " & _
               "ALTER TABLE tbl_benhnhan ADD " & _
                     "sothe nvarchar(20) " & _
               "END"
        cl.ExeCuteNonquery(sql)
        sql = "IF NOT EXISTS(SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
               "WHERE TABLE_NAME = 'tbl_benhnhan' AND (COLUMN_NAME = 'nghenghiep')) " & _
               "BEGIN " & _
               "ALTER TABLE tbl_benhnhan ADD " & _
                     "nghenghiep nvarchar(50) " & _
               "END"
        cl.ExeCuteNonquery(sql)
        ' The new columns are nvarchar of 10, 20, 50 and 50 characters, and the values written
        ' below fit within those lengths.
        sql = "IF NOT EXISTS(SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
               "WHERE TABLE_NAME = 'tbl_benhnhan' AND (COLUMN_NAME = 'dantoc')) " & _
               "BEGIN " & _
               "ALTER TABLE tbl_benhnhan ADD " & _
                     "dantoc nvarchar(50) " & _
               "END"
        cl.ExeCuteNonquery(sql)

        ' With no WHERE clause, every patient row receives these four values each time this
        ' statement runs. Because the step body runs once in MethodExist's probe and once more
        ' from Load, it runs twice during one upgrade.
        sql = "update tbl_benhnhan set dvtuoi='t',sothe='', nghenghiep=N'Làm ruộng',dantoc='Kinh'"
        cl.ExeCuteNonquery(sql)
        ' Load performs these renames before the first step, so once they have taken effect both
        ' checks find a row and nothing is renamed here.
        sql = "SELECT * FROM sys.tables WHERE name = 'tbl_ChiTietPhieuSieuAm' AND type = 'U'"
        Dim rd As SqlDataReader = cl.ExeCuteReader(sql)
        ' sp_rename needs no EXEC because it is the first statement of its batch. It is sent
        ' through ExeCuteScalar and its result is not used.
        If rd.Read = False Then
            sql = "sp_rename tbl_ChiTietPhieuKham ,tbl_ChiTietPhieuSieuAm"
            cl.ExeCuteScalar(sql)
        End If
        ' rd is closed before the second reader is opened through cl.
        rd.Close()
        sql = "SELECT * FROM sys.tables WHERE name = 'tbl_PhieuSieuAm' AND type = 'U'"
        Dim rd1 As SqlDataReader = cl.ExeCuteReader(sql)
        ' Same rename check for the sheet header table, this time sent through ExeCuteNonquery.
        If rd1.Read = False Then
            sql = "sp_rename tbl_PhieuKham ,tbl_PhieuSieuAm"
            cl.ExeCuteNonquery(sql)
        End If
        rd1.Close()

    End Sub
    ''' <summary>
    ''' Seeds eight report templates into tbl_MauSieuAm (codes 01 to 08) and 91 detail lines into
    ''' tbl_ChiTietMauSieuAm (codes 01 to 91). A template row holds its code, title, default
    ''' conclusion and default advice. A detail row holds its own code, a label, default text, the
    ''' owning template code and a position that restarts at 1 in each template. Every insert is
    ''' skipped when its code already exists, so edited templates are kept, but an existing row
    ''' using one of these codes also blocks the seeded row.
    ''' </summary>
    Sub version9()
        ' Template 01 is the general male template, with details 01 to 08. Each template row is
        ' inserted ahead of the detail rows that carry its code.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='01') " & _
        " begin " & _
        "insert into tbl_MauSieuAm values(N'01',N'TỔNG QUÁT NAM',N'Chưa phát hiện bất thường',N'') " & _
        "end"
        cl.ExeCuteNonquery(sql)
        ' The detail guard tests mamota across the whole table rather than within one template.
        ' That is why detail codes keep counting up from template to template instead of
        ' restarting.
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='01') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'01',N'Gan',N'Bờ đều, cấu trúc đồng nhất, hệ mạch trong gan không dãn','01',1) " & _
        "end"
        ' The fourth value ties the line to template 01, and the fifth is its position there, 1
        ' for this first line.
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='02') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'02',N'Túi mật, OMC',N'Túi mật không to. OMC không dãn','01',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='03') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'03',N'Lách',N'Không to, cấu trúc đồng nhất','01',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='04') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'04',N'Thận phải',N'Cấu trúc hồi âm vỏ tủy bình thường','01',4) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='05') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'05',N'Thận trái',N'Cấu trúc hồi âm vỏ tủy bình thường','01',5) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='06') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'06',N'Tụy',N'Cấu trúc đồng nhất, ống Wirsung không dãn','01',6) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='07') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'07',N'Bàng quang',N'Thành không dày, không sỏi','01',7) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='08') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'08',N'Bộ phận khác',N'Chưa phát hiện bất thường','01',8) " & _
        "end"
        cl.ExeCuteNonquery(sql)

        ' Template 02 is the general female template: details 09 to 18 at positions 1 to 10. It
        ' repeats the male lines and adds uterus and adnexa lines before the closing other-organs
        ' line.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='02') " & _
       " begin " & _
       "insert into tbl_MauSieuAm values(N'02',N'TỔNG QUÁT NỮ',N'Chưa phát hiện bất thường',N'Tái khám khi có hiện tượng khác thường') " & _
       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='09') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'09',N'Gan',N'Bờ đều, cấu trúc đồng nhất, hệ mạch trong gan không dãn','02',1) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='10') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'10',N'Túi mật, OMC',N'Túi mật không to. OMC không dãn','02',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='11') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'11',N'Lách',N'Không to, cấu trúc đồng nhất','02',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='12') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'12',N'Thận phải',N'Cấu trúc hồi âm vỏ tủy bình thường','02',4) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='13') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'13',N'Thận trái',N'Cấu trúc hồi âm vỏ tủy bình thường','02',5) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='14') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'14',N'Tụy',N'Cấu trúc đồng nhất, ống Wirsung không dãn','02',6) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='15') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'15',N'Bàng quang',N'Thành không dày, không sỏi','02',7) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='16') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'16',N'Tử cung',N'Chưa phát hiện bất thường','02',8) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='17') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'17',N'Phần phụ',N'Chưa phát hiện bất thường','02',9) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='18') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'18',N'Bộ phận khác',N'Chưa phát hiện bất thường','02',10) " & _
        "end"
        cl.ExeCuteNonquery(sql)

        ' Template 03 is gynecology: details 19 to 30 at positions 1 to 12. Several lines, such as
        ' the size rows, have empty default text for the doctor to fill in.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='03') " & _
       " begin " & _
       "insert into tbl_MauSieuAm values(N'03',N'PHỤ KHOA',N'Chưa phát hiện bất thường',N'Tái khám khi có hiện tượng khác thường') " & _
       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='19') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'19',N'- Tử cung',N'','03',1) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='20') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'20',N'* Tư thế',N'Ngả  trước','03',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='21') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'21',N'* Cấu trúc',N'Đồng nhất','03',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='22') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'22',N'* Kích thước',N'','03',4) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='23') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'23',N'- Dọc',N'','03',5) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='24') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'24',N'- Trước sau',N'','03',6) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='25') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'25',N'- Nội mạc',N'','03',7) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='26') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'26',N'- Phần phụ',N'','03',8) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='27') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'27',N'Buồng trứng (P)',N'Chưa phát hiện bất thường','03',9) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='28') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'28',N'Buồng trứng (T)',N'Chưa phát hiện bất thường','03',10) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='29') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'29',N'Dịch túi cùng',N'Chưa phát hiện bất thường','03',11) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='30') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'30',N'Bộ phận khác',N'Chưa phát hiện bất thường','03',12) " & _
        "end"
        cl.ExeCuteNonquery(sql)

        ' Template 04 is obstetrics: details 31 to 47 at positions 1 to 17. Its default conclusion
        ' is empty and its default advice is a follow-up visit after four weeks.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='04') " & _
       " begin " & _
       "insert into tbl_MauSieuAm values(N'04',N'SẢN KHOA',N'',N'Tái khám sau 4 tuần') " & _
       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='31') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'31',N'1. Phôi thai',N'','04',1) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='32') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'32',N'- Số lượng',N'01','04',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='33') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'33',N'- Ngôi',N'','04',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='34') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'34',N'- Tim thai',N'140 lần / Phút','04',4) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='35') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'35',N'- Cử động',N'(+)','04',5) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='36') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'36',N'- GS',N'','04',6) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='37') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'37',N'- CRL',N'','04',7) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='38') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'38',N'- BPD',N'','04',8) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='39') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'39',N'- FL',N'','04',9) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='40') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'40',N'- APTD',N'','04',10) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='41') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'41',N'- TTD',N'','04',11) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='42') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'42',N'- Cân nặng',N'','04',12) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='43') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'43',N'2. Nhau',N'Bám thân tử cung ','04',13) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='44') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'44',N'3. Nước ối',N'Trung bình. Dịch ối đồng nhất','04',14) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='45') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'45',N'4. Đặc điểm',N'','04',15) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='46') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'46',N'5. Dự kiến sinh',N'','04',16) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='47') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'47',N'Bộ phận khác',N'Chưa phát hiện bất thường','04',17) " & _
        "end"
        cl.ExeCuteNonquery(sql)

        ' Template 05 is thyroid, with details 48 to 51. The volume lines leave blank space in the
        ' default text for the measured value.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='05') " & _
        " begin " & _
        "insert into tbl_MauSieuAm values(N'05',N'TUYẾN GIÁP',N'Echo (-)',N'') " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='48') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'48',N'Thùy phải:',N'Cấu trúc hồi âm đều, thể tích =    CC','05',1) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='49') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'49',N'Thùy trái:',N'Cấu trúc hồi âm đều, thể tích=    CC','05',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='50') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'50',N'Mô khác:',N'Cấu trúc hồi âm đều ','05',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='51') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'51',N'Bộ phận khác',N'Chưa phát hiện bất thường','05',4) " & _
        "end"
        cl.ExeCuteNonquery(sql)

        ' Template 06 is breast, with details 52 to 54.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='06') " & _
       " begin " & _
       "insert into tbl_MauSieuAm values(N'06',N'TUYẾN VÚ',N'Chưa thấy bất thường',N'') " & _
       "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='52') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'52',N'Tuyến phải:',N'','06',1) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='53') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'53',N'Tuyến trái:',N'','06',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='54') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'54',N'Bộ phận khác',N'Chưa phát hiện bất thường','06',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)

        ' Template 07 is cardiovascular: details 55 to 88 at positions 1 to 34. A first block
        ' headed I. TM is followed by a Doppler block with numbered sub-headings whose default
        ' text is empty.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='07') " & _
      " begin " & _
      "insert into tbl_MauSieuAm values(N'07',N'TIM MẠCH',N'Chưa thấy bất thường',N'') " & _
      "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='55') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'55',N'I. TM',N'','07',1) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='56') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'56',N'- IVSd',N'','07',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='57') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'57',N'- LVDd',N'','07',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='58') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'58',N'- LVPWd',N'','07',4) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='59') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'59',N'- IVSs',N'','07',5) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='60') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'60',N'- LVDs',N'','07',6) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='61') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'61',N'- LVPWs',N'','07',7) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='62') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'62',N'- FS',N'','07',8) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='63') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'63',N'- EF',N'','07',9) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='64') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'64',N'II. DOPPLER (CW,CD,PD)',N'','07',10) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='65') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'65',N'1. Dòng qua van 2 lá',N'','07',11) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='66') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'66',N'- Vmax',N'','07',12) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='67') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'67',N'- V mean',N'','07',13) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='68') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'68',N'- MVA (Diện tích mở van 2 lá)',N'','07',14) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='69') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'69',N'- V dòng hở',N'','07',15) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='70') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'70',N'2. Dòng qua van 2  lá',N'','07',16) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='71') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'71',N'- Vmax',N'','07',17) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='72') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'72',N'- Vmean',N'','07',18) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='73') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'73',N'- PAPs (Áp lực ĐMP_TT)',N'','07',19) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='74') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'74',N'3. Dòng qua van động mạch chủ',N'','07',20) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='75') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'75',N'- Vmax',N'','07',21) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='76') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'76',N'- Vmaen',N'','07',22) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='77') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'77',N'- PGmax',N'','07',23) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='78') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'78',N'- PGmean',N'','07',24) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='79') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'79',N'- Đường kính dòng hở',N'','07',25) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='80') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'80',N'- Van ĐMC',N'','07',26) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='81') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'81',N'4. Dòng qua van ĐMP',N'','07',27) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='82') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'82',N'- Vmax',N'','07',28) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='83') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'83',N'- Vmaen',N'','07',29) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='84') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'84',N'- PG max',N'','07',30) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='85') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'85',N'- PG maen',N'','07',31) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='86') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'86',N'- Van ĐMP',N'','07',32) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='87') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'87',N'5. Dòng bất thường vách liên thất',N'','07',33) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='88') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'88',N'6. Dòng bất thường vách liên nhỉ',N'','07',34) " & _
        "end"
        cl.ExeCuteNonquery(sql)

        ' Template 08 is muscle, with details 89 to 91, the highest detail code seeded here. A
        ' later seeding step must start its detail codes at 92 or its inserts will be skipped by
        ' these guards.
        sql = "if NOT exists(select * from tbl_MauSieuAm where maso='08') " & _
     " begin " & _
     "insert into tbl_MauSieuAm values(N'08',N'SIÊU ÂM CƠ',N'Chưa thấy bất thường',N'') " & _
     "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='89') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'89',N'Cơ phải:',N'Tổn thương','08',1) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='90') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'90',N'Cơ trái:',N'','08',2) " & _
        "end"
        cl.ExeCuteNonquery(sql)
        sql = "if NOT exists(select * from tbl_ChiTietMauSieuAm where mamota='91') " & _
        " begin " & _
        "insert into tbl_ChiTietMauSieuAm values(N'91',N'Bộ phận khác',N'Chưa phát hiện bất thường','08',3) " & _
        "end"
        cl.ExeCuteNonquery(sql)

    End Sub

End Class
