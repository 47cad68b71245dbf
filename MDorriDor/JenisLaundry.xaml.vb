''' <summary>
''' Adds a laundry type when StatusS is True (Tambah), else saves the name of the one in KodeJenisTxt (Edit).
''' </summary>
Public Class JenisLaundry
    Private Sub SimpanBtn_Click(sender As Object, e As RoutedEventArgs) Handles SimpanBtn.Click
        Try
            Dim Adapter As New RenvoLiaTableAdapters.JenisLaundryTableAdapter
            If StatusS Then
                Adapter.Insert(KodeJenisTxt.Text, NmJenisTxt.Text)
            Else
                Adapter.Update(NmJenisTxt.Text, KodeJenisTxt.Text)
            End If
            MessageBox.Show("Penyimpanan Data Berhasil !", "Informasi", MessageBoxButton.OK, vbInformation)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error " & ex.Message)
        End Try
    End Sub
End Class
