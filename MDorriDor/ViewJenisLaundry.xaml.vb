' Lists the JenisLaundry table in the DG1 grid and lets the user add, edit, delete and search
' entries. Adding and editing open the JenisLaundry dialog, and StatusS is set before ShowDialog:
' True for a new entry, False for an edit. After the dialog or a delete, Record reloads the grid
' from the table.
Imports System.Windows
Imports System.Data.SqlServerCe

Public Class ViewJenisLaundry
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Record()
    End Sub
    Sub Record()
        Try
            Tabel = Proses.ExecuteQuery("SELECT * FROM JenisLaundry")
            ' Clearing ItemsSource before assigning the new view makes the grid drop its old
            ' binding first.
            DG1.ItemsSource = Nothing
            DG1.ItemsSource = Tabel.DefaultView

        Catch ex As Exception
            MessageBox.Show("Error " & ex.Message)
        End Try

    End Sub

    Private Sub SimpanBtn_Click(sender As Object, e As RoutedEventArgs) Handles SimpanBtn.Click
        StatusS = True
        Dim Display As New JenisLaundry
        Display.ShowDialog()
        Record()
    End Sub

    Private Sub EditBtn_Click(sender As Object, e As RoutedEventArgs) Handles EditBtn.Click
        Try
            ' With no selection R is Nothing, so reading R.Row throws, and the catch shows the
            ' not-chosen message.
            Dim R As DataRowView = DG1.SelectedItem
            StatusS = False
            Dim Display As New JenisLaundry
            With Display
                ' Columns are read by position, so column 0 must be the code and column 1 the
                ' name.
                .KodeJenisTxt.Text = R.Row.Item(0).ToString
                .NmJenisTxt.Text = R.Row.Item(1).ToString
            End With
            R = Nothing
            Display.ShowDialog()
            Record()

        Catch ex As Exception
            MessageBox.Show("Anda Belum Memilih Data")
        End Try
    End Sub

    Private Sub HapusBtn_Click(sender As Object, e As RoutedEventArgs) Handles HapusBtn.Click
        Try
            Dim R As DataRowView = DG1.SelectedItem
            Dim Q As MessageBoxResult = MessageBox.Show("Yakin Ingin Menghapus " & R.Row.Item(0).ToString & " ? ", "Konfirmasi", MessageBoxButton.YesNo, vbQuestion)
            If Q = Windows.MessageBoxResult.Yes Then
                ' Quotes are doubled to keep the key inside the SQL literal, so O'K becomes
                ' 'O''K'.
                SQL = "DELETE FROM JenisLaundry WHERE IDJenisLaundry = '" & R.Row.Item(0).ToString.Replace("'", "''") & "'"
                Proses.ExecuteNonQuery(SQL)
                MessageBox.Show("Penghapusan Data Berhasil !", "Informasi", MessageBoxButton.OK, vbInformation)
                Record()
            Else
            End If
            R = Nothing
        Catch ex As NullReferenceException
            MessageBox.Show("Anda belum memilih data")
        Catch ex As Exception
            MessageBox.Show("Error " & ex.Message)
        End Try
    End Sub

    Private Sub BatalBTn_Click(sender As Object, e As RoutedEventArgs) Handles BatalBTn.Click
        Me.Close()
    End Sub

    Private Sub CariTxt_TextChanged(sender As Object, e As System.Windows.Controls.TextChangedEventArgs) Handles CariTxt.TextChanged
        Try
            ' Matches the key column only, as a substring, so an empty box lists every row.
            Tabel = Proses.ExecuteQuery("SELECT * FROM JenisLaundry WHERE IDJenisLaundry like '%" & CariTxt.Text.Replace("'", "''") & "%'")
            DG1.ItemsSource = Nothing
            DG1.ItemsSource = Tabel.DefaultView

        Catch ex As Exception
            MessageBox.Show("Error " & ex.Message)
        End Try
    End Sub

    Private Sub RefreshBtn_Click(sender As Object, e As RoutedEventArgs) Handles RefreshBtn.Click
        Record()
    End Sub
End Class
