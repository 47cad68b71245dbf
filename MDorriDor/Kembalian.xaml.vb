' Closes the window when tutupBtn is clicked, using the click handler wired up through Handles.
Imports System.Windows

Partial Public Class Kembalian
    Private Sub tutupBtn_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tutupBtn.Click
        Me.Close()
    End Sub
End Class
