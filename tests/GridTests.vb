''' <summary>Editing the grid: UN lookup, packing groups, rows, status bar, toggle, ABOUT.</summary>
Public Class GridTests
    ''' <summary>
    ''' Cells 12 to 18 of the first row, the ones the UN lookup fills: packing group, class,
    ''' subsidiary label, MP box, technical name, EMS and description, as in Cargo.
    ''' </summary>
    Private Shared Function Looked(Main As Form1) As String
        Return String.Join("|", Enumerable.Range(12, 7).Select(Function(c) Main.DGV.Rows(0).Cells(c).Value))
    End Function

    <Fact>
    Public Sub TypingAUnNumberFillsTheRowAndAnUnknownOneClearsIt()
        Dim Main = StartForm1()
        Try
            Main.ToolStripButton1.PerformClick()
            TypeInto(Main, 0, 4, "1005")
            Assert.Equal("-|2.3|8|False|AMMONIA, ANHYDROUS|F-C, S-U|Colourless liquefied gas with a pungent odour. Toxic and corrosive.", Looked(Main))
            ' An empty cell clears the row too, and does not take the first record.
            For Each Unknown In {"9999", ""}
                TypeInto(Main, 0, 4, Unknown)
                ' A cleared MP box may read False rather than empty, so False is removed before
                ' checking that all seven cells are blank.
                Assert.Equal("||||||", Looked(Main).Replace("False", ""))
            Next
        Finally
            CloseForm1()
        End Try
    End Sub

    ''' <summary>
    ''' UN 1993 has three records, one per packing group, so the PG button in cell 12 lists them;
    ''' double-clicking the second listed row picks packing group 2 and its record fills the row.
    ''' </summary>
    <Fact>
    Public Sub PgButtonListsTheVariantsAndThePickFillsTheRow()
        Dim Main = StartForm1()
        Try
            Main.ToolStripButton1.PerformClick()
            TypeInto(Main, 0, 4, "1993")
            Main.DGV.CurrentCell = Main.DGV.Rows(0).Cells(12)
            Dim Listed As String = Nothing
            ' Queued before the click, because the dialog is modal and only the Clock timer can
            ' act on it while it shows.
            Answer(Sub(Dialog)
                       Dim Groups = CType(Dialog, Packing_Groups)
                       Listed = Groups.Text & ": " & String.Join(", ", Groups.dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                       Groups.dgv.CurrentCell = Groups.dgv.Rows(1).Cells(1)
                       Raise(Groups.dgv, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
                   End Sub)
            Raise(Main.DGV, "OnCellContentClick", New DataGridViewCellEventArgs(12, 0))
            Assert.Equal("Packing Groups for UN 1993: 1, 2, 3", Listed)
            Assert.Equal("2|3||False|FLAMMABLE LIQUID, N.O.S.|F-E, S-E|Flash point below 23 C.", Looked(Main))

            ' A UN number without records, or text that is no number, opens no dialog.
            For Each Unknown In {"9999", "x"}
                ' If a dialog did open, the queued answer records its title and closes it, so
                ' Listed staying Nothing proves none opened; Pump gives the timer time to see one.
                Listed = Nothing
                TypeInto(Main, 0, 4, Unknown)
                Answer(Sub(Dialog)
                           Listed = Dialog.Text
                           Dialog.Close()
                       End Sub)
                Raise(Main.DGV, "OnCellContentClick", New DataGridViewCellEventArgs(12, 0))
                Pump()
                Assert.Null(Listed)
            Next
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub AddDeleteNewAndTheStatusCounts()
        Dim Main = StartForm1()
        Try
            Main.ToolStripButton1.PerformClick()
            Assert.True(Main.ToolStripButton2.Enabled)
            Answer("Yes")
            Main.ToolStripButton2.PerformClick()
            Assert.Equal(0, Main.DGV.Rows.Count)
            Assert.False(Main.ToolStripButton2.Enabled)

            Main.ToolStripButton1.PerformClick()
            ' With the blank row from ToolStripButton1 and the three Cargo rows, the grid holds
            ' four goods in three containers, the blank row counting as one; row 3 is DEFU7654321.
            AddCargo(Main)
            Main.DGV.CurrentCell = Main.DGV.Rows(3).Cells(0)
            ' Answering No keeps the row and the counts; Yes removes DEFU7654321, so row 2 is
            ' still ABCU1234567 and the counts drop to two and three.
            Answer("No")
            Main.ToolStripButton2.PerformClick()
            Assert.Equal({"3", "4"}, {Main.containersStatus.Text, Main.goodsStatus.Text})
            Answer("Yes")
            Main.ToolStripButton2.PerformClick()
            Assert.Equal({"2", "3"}, {Main.containersStatus.Text, Main.goodsStatus.Text})
            Assert.Equal("ABCU1234567", Main.DGV.Rows(2).Cells(0).Value)
            Answer("Yes")
            Main.ToolStripButton3.PerformClick()
            Assert.Equal({"0", "0"}, {Main.containersStatus.Text, Main.goodsStatus.Text})
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub CellEditOnClickSwitchesItsImageAndOpensTheClickedCell()
        Dim Main = StartForm1()
        Try
            Main.ToolStripButton1.PerformClick()
            Dim Images As New List(Of Image) From {Main.CheckBox1.Image}
            ' The first click of CheckBox1 turns edit-on-click on, so a cell click opens the
            ' editor, and the second turns it off; EndEdit starts each check outside edit mode,
            ' and all three images seen must differ.
            For Each Editing In {True, False}
                Main.CheckBox1.PerformClick()
                Images.Add(Main.CheckBox1.Image)
                Main.DGV.CurrentCell = Main.DGV.Rows(0).Cells(1)
                Raise(Main.DGV, "OnCellClick", New DataGridViewCellEventArgs(1, 0))
                Assert.Equal(Editing, Main.DGV.IsCurrentCellInEditMode)
                Main.DGV.EndEdit()
            Next
            Assert.Equal(3, Images.Distinct.Count)
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndText()
        Dim Main = StartForm1()
        Try
            ' ToolStripButton6 is ABOUT; its text opens with name and version on their own line.
            Main.ToolStripButton6.PerformClick()
            Assert.StartsWith("DaGoManager 1.0.0" & vbCrLf, Messages.Last)
            Assert.Contains("Database: IMDG Code 2022", Messages.Last)
        Finally
            CloseForm1()
        End Try
    End Sub
End Class
