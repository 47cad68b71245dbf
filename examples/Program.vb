''' <summary>
''' Adds, lists, changes and deletes laundry types through the 002 library's JenisLaundryTableAdapter, on the
''' DorriDor.sdf beside this program.
''' </summary>
Module Program
    Sub Main()
        Dim Adapter As New JenisLaundryTableAdapter
        Adapter.Insert("CK", "Cuci Kering")
        Adapter.Insert("CS", "Cuci Setrika")
        Cetak("Added", Adapter)
        Adapter.Update("Cuci Setrika Kilat", "CS")
        Cetak("Changed CS", Adapter)
        Adapter.Delete("CK")
        Cetak("Deleted CK", Adapter)
    End Sub

    Private Sub Cetak(ByVal Judul As String, ByVal Adapter As JenisLaundryTableAdapter)
        Console.WriteLine(Judul & ":")
        For Each Baris As DataRow In Adapter.GetData().Rows
            Console.WriteLine("  " & Baris("IDJenisLaundry") & "  " & Baris("NmJenisLaundry"))
        Next
    End Sub
End Module
