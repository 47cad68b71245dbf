''' <summary>
''' The laundry-type screen's data path: the SQL that ViewJenisLaundry hands Proses, the JenisLaundry dialog's
''' adapter calls, and the JenisLaundry TableAdapter itself.
''' </summary>
Public Class JenisLaundryTests
    Inherits DorriDorTest

    ''' <summary>
    ''' The second code contains an apostrophe, so the search and delete tests below have to double
    ''' it inside SQL literals.
    ''' </summary>
    Private Sub TambahDuaJenis()
        Dim Adapter As New JenisLaundryTableAdapter
        Adapter.Insert("CK", "Cuci Kering")
        Adapter.Insert("O'K", "Obat Kilat")
    End Sub

    <Fact>
    Public Sub List_SelectAllGivesEveryRowCodeThenName()
        TambahDuaJenis()
        ' Tabel is the Proses module's shared field, not a local, so the result stays visible to
        ' anything else reading Proses.Tabel.
        Tabel = Proses.ExecuteQuery("SELECT * FROM JenisLaundry")
        Assert.Equal({"IDJenisLaundry", "NmJenisLaundry"}, Tabel.Columns.Cast(Of DataColumn)().Select(Function(C) C.ColumnName))
        Assert.Equal({"CK|Cuci Kering", "O'K|Obat Kilat"}, Baris(Tabel))
    End Sub

    <Fact>
    Public Sub Search_FiltersOnCodeAsTyped_QuoteIncluded()
        TambahDuaJenis()
        ' The quote is doubled before it is spliced into the literal, so "'" becomes LIKE '%''%'
        ' and matches only O'K; "k" matches both codes because the match ignores case, and "Cuci"
        ' finds nothing because only the code column is searched.
        Dim Cari = Function(Teks As String) Baris(Proses.ExecuteQuery("SELECT * FROM JenisLaundry WHERE IDJenisLaundry like '%" & Teks.Replace("'", "''") & "%'"))
        Assert.Equal({"O'K|Obat Kilat"}, Cari("'"))
        Assert.Equal({"CK|Cuci Kering", "O'K|Obat Kilat"}, Cari("k"))
        Assert.Empty(Cari("Cuci"))
    End Sub

    <Fact>
    Public Sub Delete_RemovesTheSelectedCodeOnly()
        TambahDuaJenis()
        ' SQL is the module's shared field; "O'K" becomes 'O''K', and the count of 1 shows exactly
        ' one row matched.
        SQL = "DELETE FROM JenisLaundry WHERE IDJenisLaundry = '" & "O'K".Replace("'", "''") & "'"
        Assert.Equal(1, Proses.ExecuteNonQuery(SQL))
        Assert.Equal({"CK|Cuci Kering"}, Baris(Proses.ExecuteQuery("SELECT * FROM JenisLaundry")))
    End Sub

    <Fact>
    Public Sub Dialog_TambahInsertsAndEditRenamesByCode()
        Dim Adapter As New JenisLaundryTableAdapter
        Assert.Equal(1, Adapter.Insert("CS", "Cuci Setrika"))
        Assert.Equal(1, Adapter.Insert("SK", "Setrika"))
        ' The two-argument Update takes the new name first and the code last, and returns the
        ' number of rows changed.
        Assert.Equal(1, Adapter.Update("Cuci Setrika Kilat", "CS"))
        Assert.Equal({"CS|Cuci Setrika Kilat", "SK|Setrika"}, Baris(Proses.ExecuteQuery("SELECT * FROM JenisLaundry")))
    End Sub

    <Fact>
    Public Sub Adapter_FillChangesKeyAndDeletes()
        TambahDuaJenis()
        Dim Adapter As New JenisLaundryTableAdapter
        ' The three-argument form takes the new code, new name, then the current code, so the key
        ' itself changes from CK to CB.
        Assert.Equal(1, Adapter.Update("CB", "Cuci Basah", "CK"))
        Assert.Equal(1, Adapter.Delete("O'K"))
        Dim Tabel As New RenvoLia.JenisLaundryDataTable
        Assert.Equal(1, Adapter.Fill(Tabel))
        Assert.Equal({"CB|Cuci Basah"}, Baris(Tabel))
    End Sub

    <Fact>
    Public Sub Adapter_UpdateDataTableSavesChangedKeyAddedAndDeletedRows()
        TambahDuaJenis()
        Dim Adapter As New JenisLaundryTableAdapter
        Dim Tabel As RenvoLia.JenisLaundryDataTable = Adapter.GetData()
        Dim Kering = Tabel.Select("IDJenisLaundry = 'CK'")(0)
        Kering("IDJenisLaundry") = "KR"
        Kering("NmJenisLaundry") = "Kering Saja"
        ' Select's filter syntax also needs the quote doubled to find O'K.
        Tabel.Select("IDJenisLaundry = 'O''K'")(0).Delete()
        Tabel.Rows.Add("BD", "Bed Cover")
        ' Three rows are written: CK saved under its changed key KR, O'K deleted, and BD inserted.
        Assert.Equal(3, Adapter.Update(Tabel))
        Assert.Equal({"BD|Bed Cover", "KR|Kering Saja"}, Baris(Adapter.GetData()))
    End Sub
End Class
