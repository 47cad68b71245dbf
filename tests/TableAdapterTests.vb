''' <summary>
''' Each TableAdapter of both parts adds rows, reads them back, changes one and deletes one; then the save of a
''' RenvoLia table and the adapters' own branches.
''' </summary>
Public Class TableAdapterTests
    Inherits DorriDorTest

    ''' <summary>The adapter of that name from one part: Supplier and PemakaianBarang stand in both.</summary>
    Private Shared Function AdapterDari(ByVal Bagian As Type, ByVal Nama As String) As Object
        ' The type is looked up by this full name inside whichever assembly holds the given type,
        ' so GetType(RenvoLia) and GetType(Proses) each reach their own adapter of the same name;
        ' a missing name yields Nothing and CreateInstance then throws.
        Return Activator.CreateInstance(Bagian.Assembly.GetType("M.DorriDor.RenvoLiaTableAdapters." & Nama & "TableAdapter"))
    End Function

    <Fact>
    Public Sub Karyawan_AddReadChangeDelete()
        Dim Adapter As New KaryawanTableAdapter
        Adapter.Insert("K01", "Ani", "Jl. Mawar 1", "0811", "P")
        Adapter.Insert("K02", "Budi", "Jl. Melati 2", "0812", "L")
        ' The Update arguments are the non-key values in column order, with the key last; the
        ' return value is the count of rows changed.
        Assert.Equal(1, Adapter.Update("Ani Susanti", "Jl. Mawar 1", "0811", "P", "K01"))
        Assert.Equal(1, Adapter.Delete("K02"))
        Assert.Equal({"K01|Ani Susanti|Jl. Mawar 1|0811|P"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub Konsumen_AddReadChangeDelete()
        Dim Adapter As New KonsumenTableAdapter
        Adapter.Insert("C01", "Citra", "Jl. Kenanga 3", "0813")
        Adapter.Insert("C02", "Dewi", "Jl. Anggrek 4", "0814")
        Assert.Equal(1, Adapter.Update("Citra", "Jl. Kenanga 5", "0815", "C01"))
        Assert.Equal(1, Adapter.Delete("C02"))
        Dim Tabel As New RenvoLia.KonsumenDataTable
        Adapter.Fill(Tabel)
        Assert.Equal({"C01|Citra|Jl. Kenanga 5|0815"}, Baris(Tabel))
    End Sub

    <Fact>
    Public Sub Login_AddReadChangeDelete()
        Dim Adapter As New LoginTableAdapter
        Adapter.Insert("admin", "rahasia", "Admin")
        Adapter.Insert("kasir", "kasir1", "Kasir")
        Assert.Equal(1, Adapter.Update("baru", "Admin", "admin"))
        Assert.Equal(1, Adapter.Delete("kasir"))
        Assert.Equal({"admin|baru|Admin"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub PemakaianBarang_BothPartsAddReadChangeDelete()
        ' Adapter is typed Object, so the Insert, Update, Delete and GetData calls below bind
        ' late, at run time, against whichever part's adapter was created.
        For Each Bagian In {GetType(RenvoLia), GetType(Proses)}
            Dim Adapter As Object = AdapterDari(Bagian, "PemakaianBarang")
            Adapter.Insert("P01", 2.5D)
            Adapter.Insert("P02", 1D)
            Assert.Equal(1, Adapter.Update(3.75D, "P01"))
            Assert.Equal(1, Adapter.Delete("P02"))
            ' Baris formats with the invariant culture, so the decimal reads "3.75" whatever the
            ' machine's locale.
            Assert.Equal({"P01|3.75"}, Baris(Adapter.GetData()))
            ' Both passes use the same database file, so the last row is removed here to leave the
            ' table empty before the second part's adapter adds rows with the same keys.
            Assert.Equal(1, Adapter.Delete("P01"))
        Next
    End Sub

    <Fact>
    Public Sub Pembelian_AddReadChangeDelete()
        Dim Adapter As New PembelianTableAdapter
        Adapter.Insert("B01", New Date(2026, 12, 1), 150000D)
        Adapter.Insert("B02", New Date(2026, 12, 2), 50000D)
        Assert.Equal(1, Adapter.Update(New Date(2026, 12, 3), 175000.5D, "B01"))
        Assert.Equal(1, Adapter.Delete("B02"))
        ' Dates come back through the invariant culture as month/day/year with a 24-hour time, and
        ' the fraction in 175000.5 is kept.
        Assert.Equal({"B01|12/03/2026 00:00:00|175000.5"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub RincianPembelian_AddReadChangeDelete()
        Dim Adapter As New RincianPembelianTableAdapter
        Adapter.Insert("R01", 10D, "SABUN", "B01")
        Adapter.Insert("R02", 5D, "PEWANGI", "B01")
        Assert.Equal(1, Adapter.Update(12D, "DETERJEN", "B02", "R01"))
        Assert.Equal(1, Adapter.Delete("R02"))
        Assert.Equal({"R01|12|DETERJEN|B02"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub Supplier_BothPartsAddReadChangeDelete()
        For Each Bagian In {GetType(RenvoLia), GetType(Proses)}
            Dim Adapter As Object = AdapterDari(Bagian, "Supplier")
            Adapter.Insert("S01", "Toko Sabun", "Jl. Pasar 1", "0821")
            Adapter.Insert("S02", "Toko Plastik", "Jl. Pasar 2", "0822")
            Assert.Equal(1, Adapter.Update("Toko Sabun Jaya", "Jl. Pasar 1", "0821", "S01"))
            Assert.Equal(1, Adapter.Delete("S02"))
            Assert.Equal({"S01|Toko Sabun Jaya|Jl. Pasar 1|0821"}, Baris(Adapter.GetData()))
            Assert.Equal(1, Adapter.Delete("S01"))
        Next
    End Sub

    <Fact>
    Public Sub Tarif_AddReadChangeDelete()
        Dim Adapter As New TarifTableAdapter
        Adapter.Insert("KMJ", "Kemeja", 5000D)
        Adapter.Insert("CLN", "Celana", 6000D)
        Assert.Equal(1, Adapter.Update("Kemeja Batik", 7500D, "KMJ"))
        Assert.Equal(1, Adapter.Delete("CLN"))
        Assert.Equal({"KMJ|Kemeja Batik|7500"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub Transaksi_AddReadChangeDelete()
        Dim Adapter As New TransaksiTableAdapter
        ' The discount is passed as text, matching the String Diskon column.
        Adapter.Insert("T01", New Date(2026, 12, 10), New Date(2026, 12, 12), "0")
        Adapter.Insert("T02", New Date(2026, 12, 11), New Date(2026, 12, 13), "10")
        ' The new transaction date carries a time of day, and the 09:30:00 in the expected row
        ' shows that the time is stored, not only the day.
        Assert.Equal(1, Adapter.Update(New Date(2026, 12, 10, 9, 30, 0), New Date(2026, 12, 14), "5", "T01"))
        Assert.Equal(1, Adapter.Delete("T02"))
        Assert.Equal({"T01|12/10/2026 09:30:00|12/14/2026 00:00:00|5"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub RincianTransaksi_AddReadChangeDelete()
        Dim Adapter As New RincianTransaksiTableAdapter
        Adapter.Insert("D01", 2D, "T01", "KMJ", "CK", 10000D)
        Adapter.Insert("D02", 1D, "T01", "CLN", "CK", 6000D)
        Assert.Equal(1, Adapter.Update(3D, "T01", "KMJ", "CS", 15000D, "D01"))
        Assert.Equal(1, Adapter.Delete("D02"))
        Assert.Equal({"D01|3|T01|KMJ|CS|15000"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub UpdateDataSet_SavesTheTableOfThatName()
        Dim Adapter As New TransaksiTableAdapter
        Adapter.Insert("T01", New Date(2026, 12, 10), New Date(2026, 12, 12), "0")
        Adapter.Insert("T02", New Date(2026, 12, 11), New Date(2026, 12, 13), "0")
        Dim Data As New RenvoLia
        Dim Tabel = DirectCast(Data.Tables("Transaksi"), RenvoLia.TransaksiDataTable)
        Adapter.Fill(Tabel)
        Tabel.Select("NoTransaksi = 'T01'")(0)("TglAmbil") = New Date(2026, 12, 20)
        Tabel.Select("NoTransaksi = 'T02'")(0).Delete()
        Tabel.Rows.Add("T03", New Date(2026, 12, 15), DBNull.Value, "15")
        ' Update(Data) saves the DataSet's "Transaksi" table: one modified row, one deleted, one
        ' added, for three in all.
        Assert.Equal(3, Adapter.Update(Data))
        ' The missing TglAmbil of T03 comes back as DBNull, which Convert.ToString renders as
        ' empty between the separators.
        Assert.Equal({"T01|12/10/2026 00:00:00|12/20/2026 00:00:00|0", "T03|12/15/2026 00:00:00||15"}, Baris(Adapter.GetData()))
    End Sub

    <Fact>
    Public Sub KeyOfNothing_ThrowsArgumentNull()
        Dim Jenis As New JenisLaundryTableAdapter
        ' A Nothing key is rejected with ArgumentNullException by each call shown here, including
        ' Tarif's Insert.
        Assert.Throws(Of ArgumentNullException)(Function() Jenis.Insert(Nothing, "Cuci"))
        Assert.Throws(Of ArgumentNullException)(Function() Jenis.Update("Cuci", Nothing))
        Assert.Throws(Of ArgumentNullException)(Function() Jenis.Delete(Nothing))
        Assert.Throws(Of ArgumentNullException)(Function() New TarifTableAdapter().Insert(Nothing, "Kemeja", 5000D))
    End Sub

    <Fact>
    Public Sub ValueLeftEmpty_IsStoredAsNull()
        Dim Tarif As New TarifTableAdapter
        Tarif.Insert("KMJ", Nothing, Nothing)
        ' Skip(1) drops the key, leaving the two values that were passed as Nothing, both read
        ' back as DBNull.
        Assert.Equal({DBNull.Value, DBNull.Value}, Tarif.GetData().Rows(0).ItemArray.Skip(1))
        Dim Pembelian As New PembelianTableAdapter
        Pembelian.Insert("B01", Nothing, 1000D)
        ' The Update also turns a stored total of 1000 into NULL, and turns the date to NULL along
        ' with it.
        Pembelian.Update(Nothing, Nothing, "B01")
        Assert.Equal({DBNull.Value, DBNull.Value}, Pembelian.GetData().Rows(0).ItemArray.Skip(1))
    End Sub

    <Fact>
    Public Sub SecondRowWithSameKey_Fails()
        Dim Adapter As New KonsumenTableAdapter
        Adapter.Insert("C01", "Citra", Nothing, Nothing)
        ' A second insert with an existing key raises a DbException, and the assertion below shows
        ' the first row is left as it was; the empty fields are its two NULL values.
        Assert.ThrowsAny(Of Common.DbException)(Function() Adapter.Insert("C01", "Dewi", Nothing, Nothing))
        Assert.Equal({"C01|Citra||"}, Baris(Adapter.GetData()))
    End Sub
End Class
