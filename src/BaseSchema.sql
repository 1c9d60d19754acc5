-- Base schema of a new database (FileVersion 0). frmUpdate's steps version0..version8 build the
-- rest: tbl_PhieuKhamBenh, tbl_ChiTietPhieuKhamBenh, tbl_Config, tbl_diachi, the views, the
-- settings rows and the four added columns of tbl_BenhNhan (dvtuoi, sothe, nghenghiep, dantoc).
-- Column order follows the positional INSERTs (INSERT INTO t VALUES (...), IDENTITY left out):
--   tbl_BenhNhan     frmDangKy:            mabn, hoten, tuoi, diachi, gioitinh, dienthoai, tiensubenh (+ the four of version8)
--   tbl_PhieuSieuAm  frmSieuAm:            sophieu, mabn, ngayk, mamau, ketluan, loidan, hentaikham, mabs,
--                                          hinh1..hinh4, chonhinh1..chonhinh4, chandoan
--   tbl_ChiTietPhieuSieuAm frmSieuAm:      mamota, tenmota, diengiai, sophieu, stt, sc
--   tbl_MauSieuAm    frmMauSieuAm:         maso, ten, ketluan, loidan
--   tbl_ChiTietMauSieuAm frmChiTietMauSieuAm: mamota, tenmota, diengiai, mamau, stt, sc
--   tbl_BacSi        frmBacSi:             mabs, tenbs
--   tbl_Thamso       frmUpdate version2:   mats, tents, giatri, kieu ('string' or 'int'), hienthi
-- Deleting a patient deletes the patient's sheets, and deleting a sheet deletes its lines.
SET ANSI_NULLS ON
GO
SET QUOTED_IDENTIFIER ON
GO
CREATE TABLE [dbo].[tbl_BenhNhan](
	[mabn] [nvarchar](5) NOT NULL,
	[hoten] [nvarchar](50) NULL,
	[tuoi] [int] NULL,
	[diachi] [nvarchar](100) NULL,
	[gioitinh] [nvarchar](10) NULL,
	[dienthoai] [nvarchar](15) NULL,
	[tiensubenh] [nvarchar](max) NULL,
	[stt] [int] IDENTITY(1,1) NOT NULL,
 CONSTRAINT [PK_tbl_BenhNhan] PRIMARY KEY CLUSTERED
(
	[mabn] ASC
)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]
GO
CREATE TABLE [dbo].[tbl_PhieuSieuAm](
	[sophieu] [nvarchar](10) NOT NULL,
	[mabn] [nvarchar](5) NULL,
	[ngayk] [datetime] NULL,
	[mamau] [nvarchar](5) NULL,
	[ketluan] [nvarchar](max) NULL,
	[loidan] [nvarchar](max) NULL,
	[hentaikham] [nvarchar](100) NULL,
	[mabs] [nvarchar](5) NULL,
	[hinh1] [nvarchar](255) NULL,
	[hinh2] [nvarchar](255) NULL,
	[hinh3] [nvarchar](255) NULL,
	[hinh4] [nvarchar](255) NULL,
	[chonhinh1] [int] NULL,
	[chonhinh2] [int] NULL,
	[chonhinh3] [int] NULL,
	[chonhinh4] [int] NULL,
	[chandoan] [nvarchar](max) NULL,
	[stt] [int] IDENTITY(1,1) NOT NULL,
 CONSTRAINT [PK_tbl_PhieuSieuAm] PRIMARY KEY CLUSTERED
(
	[sophieu] ASC
)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]
GO
ALTER TABLE [dbo].[tbl_PhieuSieuAm]  WITH CHECK ADD  CONSTRAINT [FK_tbl_PhieuSieuAm_tbl_BenhNhan] FOREIGN KEY([mabn])
REFERENCES [dbo].[tbl_BenhNhan] ([mabn])
ON UPDATE CASCADE
ON DELETE CASCADE
GO
ALTER TABLE [dbo].[tbl_PhieuSieuAm] CHECK CONSTRAINT [FK_tbl_PhieuSieuAm_tbl_BenhNhan]
GO
CREATE TABLE [dbo].[tbl_ChiTietPhieuSieuAm](
	[mamota] [nvarchar](10) NULL,
	[tenmota] [nvarchar](max) NULL,
	[diengiai] [nvarchar](max) NULL,
	[sophieu] [nvarchar](10) NULL,
	[stt] [int] NULL,
	[sc] [int] NULL
) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]
GO
ALTER TABLE [dbo].[tbl_ChiTietPhieuSieuAm]  WITH CHECK ADD  CONSTRAINT [FK_tbl_ChiTietPhieuSieuAm_tbl_PhieuSieuAm] FOREIGN KEY([sophieu])
REFERENCES [dbo].[tbl_PhieuSieuAm] ([sophieu])
ON UPDATE CASCADE
ON DELETE CASCADE
GO
ALTER TABLE [dbo].[tbl_ChiTietPhieuSieuAm] CHECK CONSTRAINT [FK_tbl_ChiTietPhieuSieuAm_tbl_PhieuSieuAm]
GO
CREATE TABLE [dbo].[tbl_MauSieuAm](
	[maso] [nvarchar](5) NOT NULL,
	[ten] [nvarchar](100) NULL,
	[ketluan] [nvarchar](max) NULL,
	[loidan] [nvarchar](max) NULL,
	[stt] [int] IDENTITY(1,1) NOT NULL,
 CONSTRAINT [PK_tbl_MauSieuAm] PRIMARY KEY CLUSTERED
(
	[maso] ASC
)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]
GO
CREATE TABLE [dbo].[tbl_ChiTietMauSieuAm](
	[mamota] [nvarchar](10) NOT NULL,
	[tenmota] [nvarchar](max) NULL,
	[diengiai] [nvarchar](max) NULL,
	[mamau] [nvarchar](5) NULL,
	[stt] [int] NULL,
	[sc] [int] NULL,
 CONSTRAINT [PK_tbl_ChiTietMauSieuAm] PRIMARY KEY CLUSTERED
(
	[mamota] ASC
)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]
GO
CREATE TABLE [dbo].[tbl_BacSi](
	[mabs] [nvarchar](5) NOT NULL,
	[tenbs] [nvarchar](50) NULL,
	[stt] [int] IDENTITY(1,1) NOT NULL,
 CONSTRAINT [PK_tbl_BacSi] PRIMARY KEY CLUSTERED
(
	[mabs] ASC
)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
) ON [PRIMARY]
GO
CREATE TABLE [dbo].[tbl_Thamso](
	[mats] [nvarchar](50) NOT NULL,
	[tents] [nvarchar](256) NULL,
	[giatri] [nvarchar](256) NULL,
	[kieu] [nvarchar](10) NULL,
	[hienthi] [int] NULL,
	[stt] [int] IDENTITY(1,1) NOT NULL,
 CONSTRAINT [PK_tbl_Thamso] PRIMARY KEY CLUSTERED
(
	[mats] ASC
)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
) ON [PRIMARY]
GO
CREATE TABLE [dbo].[tbl_update](
	[FileVersion] [int] NOT NULL,
	[ngay] [datetime] NULL
) ON [PRIMARY]
GO
INSERT INTO [dbo].[tbl_update] ([FileVersion], [ngay]) VALUES (0, '2014-01-01T00:00:00')
GO
INSERT INTO [dbo].[tbl_Thamso] ([mats], [tents], [giatri], [kieu], [hienthi]) VALUES (N'tentieude', N'Tiêu đề phiếu kết quả siêu âm', N'PHÒNG KHÁM SIÊU ÂM', N'string', 1)
INSERT INTO [dbo].[tbl_Thamso] ([mats], [tents], [giatri], [kieu], [hienthi]) VALUES (N'pathsaoluu', N'Đường dẫn thư mục sao lưu dữ liệu', N'C:\SaoLuu', N'string', 1)
GO
