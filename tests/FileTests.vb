Imports System.Xml

''' <summary>SAVE, SAVE AS, OPEN, the command line and dropped files.</summary>
Public Class FileTests
    Private Shared Function Lower(Rows As IEnumerable(Of String)) As String()
        Return Rows.Select(Function(r) r.ToLower).ToArray
    End Function

    ''' <summary>The LQ box of the first good and the MP box of the 3082, as the grid holds them.</summary>
    Private Shared Function Checks(Main As Form1) As Object()
        Return {Main.DGV.Rows(0).Cells(8).Value, Main.DGV.Rows(1).Cells(15).Value}
    End Function

    <Fact>
    Public Sub SaveWritesTheTableThatTheNextStartShows()
        Dim Main = StartForm1()
        Try
            AddCargo(Main)
            Main.ToolStripButton4.PerformClick()
            Assert.Equal(Rows(Main), File.ReadAllLines(Path.Combine(Folder, "CurrentTable.dago")).Select(Function(l) l.Replace(vbTab, "|")))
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
            File.Delete(Table)
            AnswerFile(Table)
            Main.DagoTabledagoToolStripMenuItem.PerformClick()
            Answer("Yes")
            Main.ToolStripButton3.PerformClick()
            AnswerFile(Table)
            Main.ToolStripMenuItem1.PerformClick()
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
            Dim Before = Rows(Main)
            Dim Cxml = Path.Combine(Folder, "cargo.cxml")
            File.Delete(Cxml)
            AnswerFile(Cxml)
            Main.CXMLMacs3NETToolStripMenuItem.PerformClick()

            Dim Doc As New XmlDocument
            Doc.Load(Cxml)
            Dim Field = Function(Node As String, Name As String) String.Join(",", Doc.DocumentElement.ChildNodes.Cast(Of XmlNode).Where(Function(n) n.Name = Node).Select(Function(n) If(n(Name) Is Nothing, "", n(Name).InnerText)))
            Assert.Equal("ABCU1234567,DEFU7654321", Field("Containers", "IdNumber"))
            Assert.Equal("Container-1,Container-1,Container-2", Field("Dago", "EID"))
            Assert.Equal("2,3,0", Field("Dago", "PackingGroup"))
            Assert.Equal("true,false,false", Field("Dago", "LimitedQuantity"))
            Assert.Equal("0,1,0", Field("Dago", "MarPol"))
            Assert.Equal("6.1,,8", Field("Dago", "SubLabel1"))

            Answer("Yes")
            Main.ToolStripButton3.PerformClick()
            AnswerFile(Cxml)
            Main.ToolStripMenuItem2.PerformClick()
            Assert.Equal(Lower(Before), Lower(Rows(Main)))
            Assert.Equal(New Object() {True, True}, Checks(Main))
            Assert.True(Main.ToolStripButton2.Enabled)
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub AFileNamedOnTheCommandLineOpensAtStart()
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
                           Raise(Main, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {FileName}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                       End Sub
            Drop("dropped.DAGO", {"DROP0000001" & vbTab & "22G1"})
            Assert.Equal("DROP0000001", Main.DGV.Rows(0).Cells(0).Value)
            Assert.Equal("DATA LOADED", Main.savedLabel.Text)
            Drop("dropped.edi", {"UNH+1+COPRAR:D:95B:UN'"})
            Assert.Equal("!!!   NOT LOADED   !!!", Main.savedLabel.Text)
            Drop("dropped.txt", {"text"})
            Assert.Equal("Format of this file not supported.", Messages.Last)
            Assert.Equal("DROP0000001", Main.DGV.Rows(0).Cells(0).Value)
        Finally
            CloseForm1()
        End Try
    End Sub
End Class
