''' <summary>
''' Shows the script's run-time registers: one row per register pair, the integer register IRn
''' beside the float register FRn.
''' </summary>
Public Class Script_RegisterView

    Public Sub AddRow(ByVal irName As String, ByVal irValue As Object, ByVal frName As String, ByVal frValue As Object)
        DataGridViewAdd(dgvRegister, New Object() {irName, irValue, frName, frValue})
    End Sub

    Public Sub UpdateRow(ByVal row As Integer, ByVal irValue As Object, ByVal frValue As Object)
        DataGridViewCellValue(dgvRegister, row, "colIRValue", irValue)
        DataGridViewCellValue(dgvRegister, row, "colFRValue", frValue)
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form hidden, so Script can show this instance again.
    ''' </summary>
    Private Sub Script_RegisterView_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Visible = False
        e.Cancel = True
    End Sub

End Class
