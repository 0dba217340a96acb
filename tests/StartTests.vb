''' <summary>Start and database update (Form1_Load).</summary>
Public Class StartTests
    Private ReadOnly Bin As String = Path.Combine(Folder, "DagosDB.bin")
    Private ReadOnly Txt As String = Path.Combine(Folder, "DagosDB.txt")

    ''' <summary>
    ''' The first start imports the shipped database if needed, so the second reads only the bin;
    ''' the runner's own argument must give the unsupported-format message.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTheDatabaseCountAndRefusesTheRunnersArgument()
        StartForm1()
        CloseForm1()
        ' The database is only read, so the start works while another program reads it too.
        Dim Main As Form1
        Using Reader = File.OpenRead(Bin)
            Main = StartForm1()
        End Using
        Try
            Assert.True(Main.Visible)
            ' The shipped text has a header line, so the record count is its line count minus one.
            Assert.Equal(File.ReadAllLines(Path.Combine(Folder, "Data", "DagosDB.txt")).Length - 1, Main.Dagos.Count)
            Assert.Equal(Main.Dagos.Count.ToString, Main.UnStatus.Text)
            Assert.Contains("Format of this file not supported.", Messages)
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub StartWithoutDatabaseSaysSoAndCloses()
        StartForm1()
        CloseForm1()
        File.Move(Bin, Bin & ".away")
        Try
            Answer("OK")
            ' The default instance is shown directly, since StartForm1 would copy the text file
            ' and reimport the database.
            Dim Main = DaGo_Manager.My.MyProject.Forms.Form1
            Main.Show()
            Pump()
            Assert.StartsWith("IMDG Database not found", Messages.Last)
            Assert.False(Main.Visible)
        Finally
            CloseForm1()
            ' Moved back in Finally so later tests still find the database.
            File.Move(Bin & ".away", Bin)
        End Try
    End Sub

    <Fact>
    Public Sub UpdateImportsTheTextFileWritesTheBinAndDeletesTheText()
        ' Without the bin, StartForm1 copies the shipped text and queues the answers to the update
        ' prompts.
        File.Delete(Bin)
        Dim Main = StartForm1()
        Try
            Assert.Contains("Dago Database updated successfully.", Messages)
            Assert.True(File.Exists(Bin))
            Assert.False(File.Exists(Txt))
            Assert.Equal(3, Main.Dagos.Where(Function(d) d.UNNo = 1993).Count)
        Finally
            CloseForm1()
        End Try
    End Sub

    <Fact>
    Public Sub UpdateRefusesATextFileWithABadValueAndLeavesIt()
        StartForm1()
        CloseForm1()
        ' The MP column holds "maybe", a value the import must refuse.
        WriteFile("DagosDB.txt", "UNNo	Class	SubClass	MP	PG	TechName	EMS	Description", "1993	3	-	maybe	2	FLAMMABLE LIQUID	F-E, S-E	Bad MP")
        Try
            ' One answer for each dialog the start is expected to show, in order.
            Answer("Yes", "OK", "OK")
            Dim Main = DaGo_Manager.My.MyProject.Forms.Form1
            Main.Show()
            Pump()
            Assert.Contains("Error occurred while trying to update DB. Operation aborted.", Messages)
            Assert.True(File.Exists(Txt))
            ' The bin from the first start stays in use, so the count is that of the shipped
            ' database.
            Assert.Equal(File.ReadAllLines(Path.Combine(Folder, "Data", "DagosDB.txt")).Length - 1, Main.Dagos.Count)
        Finally
            CloseForm1()
            ' Removed so later starts do not try to import the refused file.
            File.Delete(Txt)
        End Try
    End Sub
End Class
