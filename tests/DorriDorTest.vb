' The settings point every connection at |DataDirectory|, which is one for the whole process.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test its own DorriDor.sdf, made from DorriDor.sql in a fresh DataDirectory.
''' </summary>
Public MustInherit Class DorriDorTest
    Implements IDisposable

    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

    Protected Sub New()
        IO.Directory.CreateDirectory(Folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", Folder)
        Using Koneksi As New SqliteConnection("Data Source=" & IO.Path.Combine(Folder, "DorriDor.sdf"))
            Koneksi.Open()
            Using Perintah As SqliteCommand = Koneksi.CreateCommand()
                Perintah.CommandText = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DorriDor.sql"))
                Perintah.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The rows of a table as lines of their values, in key order.</summary>
    Protected Shared Function Baris(ByVal Tabel As DataTable) As String()
        Return Tabel.Rows.Cast(Of DataRow)().Select(Function(R) String.Join("|", R.ItemArray.Select(Function(V) Convert.ToString(V, Globalization.CultureInfo.InvariantCulture)))).OrderBy(Function(S) S).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqliteConnection.ClearAllPools()
        IO.Directory.Delete(Folder, True)
    End Sub
End Class
