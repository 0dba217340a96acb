''' <summary>Enter on a check box cell (Form1.DGV_KeyDown, the keybd_event stand-in).</summary>
Public Class KeyTests
    <Fact>
    Public Sub EnterOnLqAndMpTogglesTheBoxAndStaysInTheRow()
        Dim Main = StartForm1()
        Try
            Main.ToolStripButton1.PerformClick()
            ' Two rows, so the row index check can tell that Enter did not move to the next row.
            Main.ToolStripButton1.PerformClick()
            Main.Activate()
            Main.DGV.Focus()
            For Each Column In {8, 15}
                Main.DGV.CurrentCell = Main.DGV.Rows(0).Cells(Column)
                Pump()
                ' A real Return goes to the active window, hence the activation and focus above;
                ' EditedFormattedValue shows the toggle while the cell may still be in edit.
                Process.Start("xdotool", "key Return").WaitForExit()
                Pump(1000)
                Assert.True(Main.DGV.Rows(0).Cells(Column).EditedFormattedValue)
                Assert.Equal(0, Main.DGV.CurrentCell.RowIndex)
            Next
        Finally
            CloseForm1()
        End Try
    End Sub
End Class
