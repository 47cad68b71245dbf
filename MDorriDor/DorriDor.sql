-- The tables of DorriDor.sdf, with the columns in the order of the TableAdapters' SELECT.
CREATE TABLE [JenisLaundry] ([IDJenisLaundry] nvarchar(50) NOT NULL PRIMARY KEY, [NmJenisLaundry] nvarchar(100));
CREATE TABLE [Karyawan] ([NIK] nvarchar(50) NOT NULL PRIMARY KEY, [NmKaryawan] nvarchar(100), [AlmtKaryawan] nvarchar(100), [TelpKaryawan] nvarchar(50), [GenderKaryawan] nvarchar(50));
CREATE TABLE [Konsumen] ([KdKonsumen] nvarchar(50) NOT NULL PRIMARY KEY, [NmKonsumen] nvarchar(100), [AlmtKonsumen] nvarchar(100), [TelpKonsumen] nvarchar(50));
CREATE TABLE [Login] ([Username] nvarchar(50) NOT NULL PRIMARY KEY, [Password] nvarchar(50), [TypeUser] nvarchar(50));
CREATE TABLE [PemakaianBarang] ([KodePengeluaran] nvarchar(50) NOT NULL PRIMARY KEY, [Jumlah] numeric(18,2));
CREATE TABLE [Pembelian] ([NoPembelian] nvarchar(50) NOT NULL PRIMARY KEY, [TglPembelian] datetime, [TotalBiaya] numeric(18,2));
CREATE TABLE [RincianPembelian] ([NoRincian] nvarchar(50) NOT NULL PRIMARY KEY, [Jumlah] numeric(18,2), [KodeBarang] nvarchar(50), [No_Pembelian] nvarchar(50));
CREATE TABLE [RincianTransaksi] ([IdRincian] nvarchar(50) NOT NULL PRIMARY KEY, [Jumlah] numeric(18,2), [No_Transaksi] nvarchar(50), [IDJenisPakaian] nvarchar(50), [IDJenisLaundry] nvarchar(50), [SubTotal] money);
CREATE TABLE [Supplier] ([IdSupplier] nvarchar(50) NOT NULL PRIMARY KEY, [NmSupplier] nvarchar(100), [AlmtSupplier] nvarchar(100), [TelpSupplier] nvarchar(50));
CREATE TABLE [Tarif] ([IDJenisPakaian] nvarchar(50) NOT NULL PRIMARY KEY, [NmPakaian] nvarchar(100), [Tarif] numeric(18,2));
CREATE TABLE [Transaksi] ([NoTransaksi] nvarchar(50) NOT NULL PRIMARY KEY, [TglTransaksi] datetime, [TglAmbil] datetime, [Diskon] nvarchar(50));
