''' <summary>
''' Copies the record from Form1.Dagos chosen in this grid into Form1's current grid row, then
''' closes; double-click or Enter both run the same handler, which reads the index from the selected
''' row's first cell.
''' </summary>
Public Class Packing_Groups

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick

        Dim i As Integer = dgv.CurrentRow.Cells(0).Value
        With Form1
            Dim cell As DataGridViewCell = .DGV.CurrentCell

            With .Dagos(i)
                ' Every "0" in PG becomes "-", so a PG of 0 shows as "-".
                cell.Value = .PG.ToString.Replace(0, "-")
            End With

            .DGV.CurrentRow.Cells(13).Value = .Dagos(i).Class
            .DGV.CurrentRow.Cells(14).Value = .Dagos(i).SubClass.Replace("-", "")
            .DGV.CurrentRow.Cells(15).Value = .Dagos(i).MP
            .DGV.CurrentRow.Cells(16).Value = .Dagos(i).TechName
            .DGV.CurrentRow.Cells(17).Value = .Dagos(i).EMS
            .DGV.CurrentRow.Cells(18).Value = .Dagos(i).Description
        End With

        Me.Close()
    End Sub


    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps the grid from moving to the next row before CurrentRow is
            ' read.
            e.SuppressKeyPress = True
            dgv_CellDoubleClick(sender, Nothing)
        End If
    End Sub

End Class
