''' <summary>
''' The screens' shared values, and the SQL they send to DorriDor.sdf through the settings' KoneksiString.
''' </summary>
Public Module Proses
    Public Tabel As DataTable
    Public SQL As String
    ''' <summary>True when the JenisLaundry dialog adds a row (Tambah), False when it edits one.</summary>
    Public StatusS As Boolean

    ''' <summary>Runs a SELECT and gives back its rows.</summary>
    Public Function ExecuteQuery(ByVal Perintah As String) As DataTable
        Dim Hasil As New DataTable
        Using Koneksi As New SqlCeConnection(My.MySettings.Default.KoneksiString)
            Dim Adapter As New SqlCeDataAdapter
            Adapter.SelectCommand = New SqlCeCommand With {.Connection = Koneksi, .CommandText = Perintah}
            Adapter.Fill(Hasil)
        End Using
        Return Hasil
    End Function

    ''' <summary>Runs an INSERT, UPDATE or DELETE and gives back the number of rows it changed.</summary>
    Public Function ExecuteNonQuery(ByVal Perintah As String) As Integer
        Using Koneksi As New SqlCeConnection(My.MySettings.Default.KoneksiString),
              Command As New SqlCeCommand With {.Connection = Koneksi, .CommandText = Perintah}
            Koneksi.Open()
            Return Command.ExecuteNonQuery()
        End Using
    End Function
End Module
