''' <summary>OPEN > BAPLIE (Form1.LoadBAPLIE, BAPLIE_Reader).</summary>
Public Class BaplieTests
    ''' <summary>
    ''' Two containers with dangerous goods, one of them with two, and one without; a segment per
    ''' line and released characters in a technical name.
    ''' </summary>
    Friend Shared ReadOnly Baplie As String() = {
        "UNA:+.? '",
        "UNB+UNOA:2+SENDER+RECIPIENT+261214:1200+1'",
        "UNH+1+BAPLIE:D:95B:UN:SMDG20'",
        "BGM++1+9'",
        "TDT+20+123W+++CAR:172:20+++9123456:146:11:TEST VESSEL'",
        "LOC+5+DEHAM:139:6'",
        "LOC+147+0010082::5'",
        "MEA+WT++KGM:22000'",
        "LOC+9+DEHAM:139:6'",
        "LOC+11+NLRTM:139:6'",
        "EQD+CN+ABCU1234567+22G1+++5'",
        "NAD+CA+CAR:172:20'",
        "DGS+IMD+3+1993+023:CEL+2'",
        "FTX+AAD+++PAINT?+THINNER?'S MIX'",
        "MEA+AAA++KGM:1500'",
        "DGS+IMD+9+3082'",
        "FTX+AAD+++ZINC OXIDE'",
        "MEA+AAA++KGM:800'",
        "LOC+147+0020084::5'",
        "MEA+WT++KGM:12000'",
        "LOC+9+DEHAM:139:6'",
        "LOC+11+USNYC:139:6'",
        "EQD+CN+DEFU7654321+45G1+++5'",
        "LOC+147+0030086::5'",
        "MEA+WT++KGM:9000'",
        "LOC+9+BEANR:139:6'",
        "LOC+11+GBFXT:139:6'",
        "EQD+CN+GHIU1112223+22T6+++5'",
        "DGS+IMD+8+1789+++2'",
        "FTX+AAD+++HYDROCHLORIC ACID'",
        "MEA+AAA++KGM:2000'",
        "UNT+28+1'",
        "UNZ+1+1'"}

    ''' <summary>
    ''' The expected grid holds three rows although Baplie2Table also yields a row with an empty UN
    ''' number for DEFU7654321, so the load is expected to keep only rows with a dangerous good, and
    ''' the status counts the two containers that carry one.
    ''' </summary>
    <Fact>
    Public Sub OpenBaplieFillsOneRowPerDangerousGood()
        Dim Main = StartForm1()
        Try
            ' The file answer is queued before the click, since the Clock timer answers the open
            ' dialog only once it shows as modal.
            AnswerFile(WriteFile("stowage.edi", Baplie))
            Main.BAPLIEToolStripMenuItem.PerformClick()
            Pump()
            ' Columns picked are container, ISO type, POL, POD, UN number, net weight, class and
            ' technical name; the released "?+" and "?'" in the FTX arrive as a plain "+" and "'".
            Assert.Equal({"ABCU1234567|22G1|DEHAM|NLRTM|1993|1500|3|PAINT+THINNER'S MIX",
                          "ABCU1234567|22G1|DEHAM|NLRTM|3082|800|9|ZINC OXIDE",
                          "GHIU1112223|22T6|BEANR|GBFXT|1789|2000|8|HYDROCHLORIC ACID"},
                         Main.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {0, 1, 2, 3, 4, 5, 13, 16}.Select(Function(c) r.Cells(c).Value))))
            Assert.Equal("DATA LOADED", Main.savedLabel.Text)
            Assert.Equal("2", Main.containersStatus.Text)
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub AFileThatIsNotBaplieLeavesTheGrid()
        Dim Main = StartForm1()
        Try
            ' A row is added first, so an unchanged grid is not merely an empty one.
            Main.ToolStripButton1.PerformClick()
            Dim Before = Rows(Main)
            ' UNH names COPRAR, not BAPLIE, so Baplie2Table returns Nothing and LoadBAPLIE is
            ' expected to return False.
            Assert.False(Main.LoadBAPLIE(WriteFile("other.edi", "UNB+UNOA:2+A+B+261214:1200+1'", "UNH+1+COPRAR:D:95B:UN'", "UNT+2+1'")))
            Assert.Equal(Before, Rows(Main))
            Assert.Equal("!!!   NOT LOADED   !!!", Main.savedLabel.Text)
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub ServiceStringAdviceRedefinesTheSeparators()
        ' The lines are joined without breaks, the UNA dropped and each separator swapped, with a
        ' new UNA naming "|" component, "*" element, "!" release and "~" terminator;
        ' "PAINT?+THINNER?'S MIX" becomes "PAINT!*THINNER!~S MIX", which the reader releases to
        ' "PAINT*THINNER~S MIX".
        Dim Table = DaGo_Manager.BAPLIE_Reader.Baplie2Table(WriteFile("una.edi",
            String.Join("", Baplie.Skip(1)).Replace(":", "|").Replace("+", "*").Replace("?", "!").Replace("'", "~").Insert(0, "UNA|*.! ~")))
        Assert.Equal("PAINT*THINNER~S MIX", Table.Rows(0)(11))
        Assert.Equal("NLRTM", Table.Rows(0)(3))
    End Sub
End Class
