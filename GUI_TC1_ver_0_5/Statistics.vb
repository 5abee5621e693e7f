''' <summary>
''' Displays values in a grid addressed by row and column index.
''' </summary>
Public Class Statistics

    Public Sub ShowData(ch As Integer, col As Integer, Optional val As Object = "N/A")
        ' Rows must already exist; omitting val shows N/A.
        dgvStatistics.Rows(ch).Cells(col).Value = val
    End Sub

    Public Sub ClearData()
        dgvStatistics.Rows.Clear()
    End Sub

    Private Sub dgvStatistics_SelectionChanged(sender As Object, e As EventArgs) Handles dgvStatistics.SelectionChanged
        dgvStatistics.ClearSelection()
    End Sub
End Class
