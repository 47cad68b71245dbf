''' <summary>
''' The typed DataSet that the RenvoLia TableAdapters fill and save: one DataTable a table of DorriDor.sdf,
''' named as in the adapters' TableMappings, with the columns of their SELECT in that order.
''' </summary>
Public Class RenvoLia
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Names the set "RenvoLia" and adds eleven empty tables, each under the name its own
    ''' constructor passes; code that looks a table up by name, as Data.Tables("Transaksi") does in
    ''' the tests, depends on these names.
    ''' </summary>
    Public Sub New()
        MyBase.New("RenvoLia")
        Me.Tables.Add(New JenisLaundryDataTable())
        Me.Tables.Add(New KaryawanDataTable())
        Me.Tables.Add(New KonsumenDataTable())
        Me.Tables.Add(New LoginDataTable())
        Me.Tables.Add(New PemakaianBarangDataTable())
        Me.Tables.Add(New PembelianDataTable())
        Me.Tables.Add(New RincianPembelianDataTable())
        Me.Tables.Add(New RincianTransaksiDataTable())
        Me.Tables.Add(New SupplierDataTable())
        Me.Tables.Add(New TarifDataTable())
        Me.Tables.Add(New TransaksiDataTable())
    End Sub

    ''' <summary>
    ''' The two columns are code then name, both strings; column order matters because rows are
    ''' added by position, as Rows.Add("BD", "Bed Cover") does, and ItemArray reads them back in the
    ''' same order.
    ''' </summary>
    Public Class JenisLaundryDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("JenisLaundry")
            Me.Columns.Add("IDJenisLaundry", GetType(String))
            Me.Columns.Add("NmJenisLaundry", GetType(String))
        End Sub
    End Class

    ''' <summary>
    ''' All five columns are strings, so a phone value such as "0811" keeps its leading zero.
    ''' </summary>
    Public Class KaryawanDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Karyawan")
            Me.Columns.Add("NIK", GetType(String))
            Me.Columns.Add("NmKaryawan", GetType(String))
            Me.Columns.Add("AlmtKaryawan", GetType(String))
            Me.Columns.Add("TelpKaryawan", GetType(String))
            Me.Columns.Add("GenderKaryawan", GetType(String))
        End Sub
    End Class

    ''' <summary>
    ''' Four string columns, with the code first.
    ''' </summary>
    Public Class KonsumenDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Konsumen")
            Me.Columns.Add("KdKonsumen", GetType(String))
            Me.Columns.Add("NmKonsumen", GetType(String))
            Me.Columns.Add("AlmtKonsumen", GetType(String))
            Me.Columns.Add("TelpKonsumen", GetType(String))
        End Sub
    End Class

    ''' <summary>
    ''' Three string columns in the order Username, Password, TypeUser, matching the positional
    ''' Insert arguments.
    ''' </summary>
    Public Class LoginDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Login")
            Me.Columns.Add("Username", GetType(String))
            Me.Columns.Add("Password", GetType(String))
            Me.Columns.Add("TypeUser", GetType(String))
        End Sub
    End Class

    ''' <summary>
    ''' Jumlah is Decimal, so fractional amounts such as 2.5 and 3.75 survive a round trip
    ''' unchanged.
    ''' </summary>
    Public Class PemakaianBarangDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("PemakaianBarang")
            Me.Columns.Add("KodePengeluaran", GetType(String))
            Me.Columns.Add("Jumlah", GetType(Decimal))
        End Sub
    End Class

    ''' <summary>
    ''' TglPembelian holds a Date and TotalBiaya a Decimal; either may come back as DBNull when the
    ''' row was saved without a value.
    ''' </summary>
    Public Class PembelianDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Pembelian")
            Me.Columns.Add("NoPembelian", GetType(String))
            Me.Columns.Add("TglPembelian", GetType(Date))
            Me.Columns.Add("TotalBiaya", GetType(Decimal))
        End Sub
    End Class

    ''' <summary>
    ''' No_Pembelian is a plain string that carries a purchase number by value; no DataRelation or
    ''' constraint is declared between these tables.
    ''' </summary>
    Public Class RincianPembelianDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("RincianPembelian")
            Me.Columns.Add("NoRincian", GetType(String))
            Me.Columns.Add("Jumlah", GetType(Decimal))
            Me.Columns.Add("KodeBarang", GetType(String))
            Me.Columns.Add("No_Pembelian", GetType(String))
        End Sub
    End Class

    ''' <summary>
    ''' The six columns keep the order of the adapter's Insert arguments: id, amount, three codes,
    ''' then SubTotal.
    ''' </summary>
    Public Class RincianTransaksiDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("RincianTransaksi")
            Me.Columns.Add("IdRincian", GetType(String))
            Me.Columns.Add("Jumlah", GetType(Decimal))
            Me.Columns.Add("No_Transaksi", GetType(String))
            Me.Columns.Add("IDJenisPakaian", GetType(String))
            Me.Columns.Add("IDJenisLaundry", GetType(String))
            Me.Columns.Add("SubTotal", GetType(Decimal))
        End Sub
    End Class

    ''' <summary>
    ''' Four string columns, with the supplier id first.
    ''' </summary>
    Public Class SupplierDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Supplier")
            Me.Columns.Add("IdSupplier", GetType(String))
            Me.Columns.Add("NmSupplier", GetType(String))
            Me.Columns.Add("AlmtSupplier", GetType(String))
            Me.Columns.Add("TelpSupplier", GetType(String))
        End Sub
    End Class

    ''' <summary>
    ''' One column shares the table's name, Tarif; the two names do not clash because a column name
    ''' is scoped to its table.
    ''' </summary>
    Public Class TarifDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Tarif")
            Me.Columns.Add("IDJenisPakaian", GetType(String))
            Me.Columns.Add("NmPakaian", GetType(String))
            Me.Columns.Add("Tarif", GetType(Decimal))
        End Sub
    End Class

    ''' <summary>
    ''' Diskon is a String rather than a number, so discounts arrive as text such as "10"; TglAmbil
    ''' may hold DBNull for a row added without a pickup date.
    ''' </summary>
    Public Class TransaksiDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Transaksi")
            Me.Columns.Add("NoTransaksi", GetType(String))
            Me.Columns.Add("TglTransaksi", GetType(Date))
            Me.Columns.Add("TglAmbil", GetType(Date))
            Me.Columns.Add("Diskon", GetType(String))
        End Sub
    End Class
End Class
