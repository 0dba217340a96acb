Imports System.Xml

''' <summary>SAVE, SAVE AS, OPEN, the command line and dropped files.</summary>
Public Class FileTests
    ''' <summary>
    ''' Used where a round trip is expected to keep each cell's text but not its case.
    ''' </summary>
    Private Shared Function Lower(Rows As IEnumerable(Of String)) As String()
        Return Rows.Select(Function(r) r.ToLower).ToArray
    End Function

    ''' <summary>The LQ box of the first good and the MP box of the 3082, as the grid holds them.</summary>
    Private Shared Function Checks(Main As Form1) As Object()
        ' Cells 8 and 15 are the check box columns; in Cargo only row 0 column 8 and row 1 column
        ' 15 hold True, so a round trip that keeps both gives {True, True}.
        Return {Main.DGV.Rows(0).Cells(8).Value, Main.DGV.Rows(1).Cells(15).Value}
    End Function

    ''' <summary>A SAVE AS item, answered with this file, which is written anew.</summary>
    Private Shared Sub SaveAs(Item As ToolStripItem, FileName As String)
        ' Deleting first means the file read afterwards holds only what this save wrote.
        File.Delete(FileName)
        AnswerFile(FileName)
        Item.PerformClick()
    End Sub

    ''' <summary>NEW, confirmed, then an OPEN item answered with this file.</summary>
    Private Shared Sub Reopen(Main As Form1, Item As ToolStripItem, FileName As String)
        ' Answers are used in queue order, so the confirmation of NEW comes before the file name
        ' for the open dialog that follows it.
        Answer("Yes")
        Main.ToolStripButton3.PerformClick()
        AnswerFile(FileName)
        Item.PerformClick()
    End Sub

    ''' <summary>
    ''' The first SAVE meets a folder where the file should be and must report NOT SAVED; the second
    ''' writes the file, and a fresh start of the program must show its first cell.
    ''' </summary>
    <Fact>
    Public Sub SaveWritesTheTableThatTheNextStartShows()
        Dim Main = StartForm1()
        Try
            AddCargo(Main)
            ' Tests run as root, so a folder in the file's place stands for a write-protected one.
            Dim Table = Path.Combine(Folder, "CurrentTable.dago")
            File.Delete(Table)
            Directory.CreateDirectory(Table)
            Main.ToolStripButton4.PerformClick()
            Directory.Delete(Table)
            Assert.Equal("!!!   NOT SAVED   !!!", Main.savedLabel.Text)
            Main.ToolStripButton4.PerformClick()
            Assert.Equal("SAVED", Main.savedLabel.Text)
            ' Rows joins cells with "|", so the saved tab-separated lines match once tabs become
            ' "|"; this holds only while no cell text contains a tab or "|".
            Assert.Equal(Rows(Main), File.ReadAllLines(Table).Select(Function(l) l.Replace(vbTab, "|")))
        Finally
            CloseForm1()
        End Try
        Assert.Equal("ABCU1234567", CopyFromProgram())
    End Sub

    <Fact>
    Public Sub SaveAsDagoAndOpenDagoGiveTheSameRows()
        Dim Main = StartForm1()
        Try
            AddCargo(Main)
            Dim Before = Rows(Main)
            Dim Table = Path.Combine(Folder, "table.dago")
            SaveAs(Main.DagoTabledagoToolStripMenuItem, Table)
            Reopen(Main, Main.ToolStripMenuItem1, Table)
            Assert.Equal(Before, Rows(Main))
            Assert.Equal(New Object() {True, True}, Checks(Main))
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub SaveAsCxmlWritesTheDocumentAndOpenCxmlReadsItBack()
        Dim Main = StartForm1()
        Try
            AddCargo(Main)
            ' Angle brackets and an ampersand check that the CXML is written with the text escaped
            ' and read back unchanged.
            Main.DGV.Rows(0).Cells(10).Value = "Keep <cool> & dry"
            Dim Before = Rows(Main)
            Dim Cxml = Path.Combine(Folder, "cargo.cxml")
            SaveAs(Main.CXMLMacs3NETToolStripMenuItem, Cxml)

            Dim Doc As New XmlDocument
            Doc.Load(Cxml)
            ' For each child of the root with this element name, the inner text of its child
            ' element Name, or "" if it has none, joined by commas.
            Dim Field = Function(Node As String, Name As String) String.Join(",", Doc.DocumentElement.ChildNodes.Cast(Of XmlNode).Where(Function(n) n.Name = Node).Select(Function(n) If(n(Name) Is Nothing, "", n(Name).InnerText)))
            Assert.Equal("ABCU1234567,DEFU7654321", Field("Containers", "IdNumber"))
            ' EID ties each good to its container: the two ABCU1234567 goods to Container-1, the
            ' ammonia to Container-2.
            Assert.Equal("Container-1,Container-1,Container-2", Field("Dago", "EID"))
            ' Taken from Cargo columns 12, 8, 15 and 14: packing group "-" is written as 0, the
            ' check boxes as true/false and 1/0, and an empty subsidiary label gives "".
            Assert.Equal("2,3,0", Field("Dago", "PackingGroup"))
            Assert.Equal("true,false,false", Field("Dago", "LimitedQuantity"))
            Assert.Equal("0,1,0", Field("Dago", "MarPol"))
            Assert.Equal("6.1,,8", Field("Dago", "SubLabel1"))

            Reopen(Main, Main.ToolStripMenuItem2, Cxml)
            Assert.Equal(Lower(Before), Lower(Rows(Main)))
            Assert.Equal(New Object() {True, True}, Checks(Main))
            ' ToolStripButton2 is expected enabled once the grid holds rows again.
            Assert.True(Main.ToolStripButton2.Enabled)

            Reopen(Main, Main.ToolStripMenuItem2, WriteFile("broken.cxml", "not a CXML"))
            Assert.Equal("Cannot load this file. Looks like wrong format.", Messages.Last)
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub AFileNamedOnTheCommandLineOpensAtStart()
        ' A .dago file is one tab-separated row per line; the .cxml pairs a Containers and a Dago
        ' element by EID; the .edi is the BAPLIE test message, whose first container is
        ' ABCU1234567.
        File.WriteAllLines(Path.Combine(Folder, "start.dago"), {"TABLE000001" & vbTab & "22G1"})
        File.WriteAllLines(Path.Combine(Folder, "start.cxml"), {"<dsEq><Containers><EID>Container-1</EID><IdNumber>CXML0000001</IdNumber></Containers><Dago><EID>Container-1</EID><UNNo>1203</UNNo></Dago></dsEq>"})
        File.WriteAllLines(Path.Combine(Folder, "start.edi"), BaplieTests.Baplie)
        Assert.Equal("TABLE000001", CopyFromProgram(Path.Combine(Folder, "start.dago")))
        Assert.Equal("CXML0000001", CopyFromProgram(Path.Combine(Folder, "start.cxml")))
        Assert.Equal("ABCU1234567", CopyFromProgram(Path.Combine(Folder, "start.edi")))
    End Sub

    <Fact>
    Public Sub ADroppedFileOpensByItsExtension()
        Dim Main = StartForm1()
        Try
            Dim Drop = Sub(Name As String, Lines As String())
                           Dim FileName = WriteFile(Name, Lines)
                           ' Raises the drop the way Windows Forms would, with the file's path as
                           ' FileDrop data.
                           Raise(Main, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {FileName}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                       End Sub
            ' Upper-case ".DAGO" must still open, so the extension is expected to match without
            ' regard to case.
            Drop("dropped.DAGO", {"DROP0000001" & vbTab & "22G1"})
            Assert.Equal("DROP0000001", Main.DGV.Rows(0).Cells(0).Value)
            Assert.Equal("DATA LOADED", Main.savedLabel.Text)
            Drop("dropped.edi", {"UNH+1+COPRAR:D:95B:UN'"})
            Assert.Equal("!!!   NOT LOADED   !!!", Main.savedLabel.Text)
            Drop("dropped.txt", {"text"})
            Assert.Equal("Format of this file not supported.", Messages.Last)
            ' Neither the failed BAPLIE nor the unsupported text file may replace the table loaded
            ' first.
            Assert.Equal("DROP0000001", Main.DGV.Rows(0).Cells(0).Value)
        Finally
            CloseForm1()
        End Try
    End Sub
End Class
