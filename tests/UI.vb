Imports System.Reflection

''' <summary>
''' Drives the program's forms on the test thread as a user would. Modal dialogs are answered in
''' the order the answers were queued; a message box with no answer queued gets its last button
''' (OK, or No), so no test waits on one.
''' </summary>
Module UI
    Public ReadOnly Folder As String = Application.StartupPath
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private WithEvents Clock As New Timer With {.Interval = 50, .Enabled = True}
    Private Const Hidden = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Clicks the message box button with this text.</summary>
    Sub Answer(ParamArray Buttons() As String)
        For Each Label In Buttons
            Answers.Enqueue(Sub(Box) Box.Controls.OfType(Of Button).First(Function(b) b.Text = Label).PerformClick())
        Next
    End Sub

    ''' <summary>Types a file name into an open or save file dialog and confirms it.</summary>
    Sub AnswerFile(FileName As String)
        Answers.Enqueue(Sub(DialogForm)
                            Dim Dialog = DialogForm.GetType.GetField("owner", Hidden).GetValue(DialogForm)
                            CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(Dialog), ComboBox).Text = FileName
                            CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(Dialog), Button).PerformClick()
                        End Sub)
    End Sub

    Sub Answer(Dialog As Action(Of Form))
        Answers.Enqueue(Dialog)
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        For Each Dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList
            Dim IsMessage = Dialog.GetType.Name = "MessageBoxForm"
            If IsMessage Then Messages.Add(Dialog.GetType.GetField("msgbox_text", Hidden).GetValue(Dialog))
            If Answers.Count > 0 Then
                Answers.Dequeue()(Dialog)
            ElseIf IsMessage Then
                Dialog.Controls.OfType(Of Button).Last.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Calls a control's protected On... method, the way Windows Forms raises its events.</summary>
    Sub Raise(Target As Control, Method As String, Args As EventArgs)
        Target.GetType.GetMethod(Method, Hidden Or BindingFlags.Public).Invoke(Target, {Args})
    End Sub

    Sub Pump(Optional Milliseconds As Integer = 300)
        Dim Watch = Stopwatch.StartNew
        Do While Watch.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Shows Form1's default instance, the program's main form, with the shipped database imported.
    ''' The runner's own arguments name a file the program does not open, and it says so.
    ''' </summary>
    Function StartForm1() As Form1
        If Not File.Exists(Path.Combine(Folder, "DagosDB.bin")) OrElse File.Exists(Path.Combine(Folder, "DagosDB.txt")) Then
            File.Copy(Path.Combine(Folder, "Data", "DagosDB.txt"), Path.Combine(Folder, "DagosDB.txt"), True)
            Answer("Yes", "OK")
        End If
        Answer("OK")
        Dim Main = DaGo_Manager.My.MyProject.Forms.Form1
        Main.Show()
        Pump()
        Return Main
    End Function

    Sub CloseForm1()
        DaGo_Manager.My.MyProject.Forms.Form1 = Nothing
        Messages.Clear()
        Answers.Clear()
    End Sub

    ''' <summary>Writes lines to a file in the program's folder and returns its path.</summary>
    Function WriteFile(Name As String, ParamArray Lines() As String) As String
        Dim FileName = Path.Combine(Folder, Name)
        File.WriteAllLines(FileName, Lines)
        Return FileName
    End Function

    ''' <summary>The grid's rows, each as its cells' values joined by "|".</summary>
    Function Rows(Main As Form1) As String()
        Return Main.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))).ToArray
    End Function

    ''' <summary>Three goods in two containers, as a user fills them in.</summary>
    Public ReadOnly Cargo As Object()() = {
        New Object() {"ABCU1234567", "22G1", "DEHAM", "NLRTM", "1230", "1000", "10", "Drums", True, "11", "REF1", "+49 40 123", "2", "3", "6.1", False, "METHANOL", "F-E, S-D", ""},
        New Object() {"ABCU1234567", "22G1", "DEHAM", "NLRTM", "3082", "500", "5", "Boxes", False, "", "", "", "3", "9", "", True, "ENVIRONMENTALLY HAZARDOUS SUBSTANCE, LIQUID, N.O.S.", "F-A, S-F", ""},
        New Object() {"DEFU7654321", "45G1", "DEHAM", "USNYC", "1005", "200", "1", "Cylinder", False, "", "", "", "-", "2.3", "8", False, "AMMONIA, ANHYDROUS", "F-C, S-U", ""}}

    Sub AddCargo(Main As Form1)
        For Each Row In Cargo
            Main.DGV.Rows.Add(Row)
        Next
    End Sub

    ''' <summary>Types a value into a grid cell and leaves the cell, as a user does.</summary>
    Sub TypeInto(Main As Form1, Row As Integer, Column As Integer, Value As String)
        Main.DGV.CurrentCell = Main.DGV.Rows(Row).Cells(Column)
        Main.DGV.BeginEdit(True)
        Main.DGV.EditingControl.Text = Value
        Main.DGV.EndEdit()
    End Sub

    Function Run(Tool As String, Arguments As String) As String
        Using Command = Process.Start(New ProcessStartInfo(Tool, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim Output = Command.StandardOutput.ReadToEndAsync
            Command.WaitForExit(30000)
            Return Output.Result.Trim
        End Using
    End Function

    ''' <summary>
    ''' Starts the program itself in its folder, with these arguments and the database imported, and
    ''' returns the current cell of its grid, copied with Ctrl+C once its window shows.
    ''' </summary>
    Function CopyFromProgram(ParamArray Arguments() As String) As String
        StartForm1()
        CloseForm1()
        Pump()
        Dim Program = Process.Start(New ProcessStartInfo("mono", String.Join(" ", {"DaGoManager.exe"}.Concat(Arguments.Select(Function(a) """" & a & """")))) With {.WorkingDirectory = Folder, .UseShellExecute = False})
        Try
            Dim Window = Run("xdotool", "search --sync --onlyvisible --name ^DaGoManager").Split(vbLf).Last
            Pump(1000)
            For Attempt = 1 To 20
                Run("xdotool", "windowfocus --sync " & Window & " key ctrl+c")
                Dim Copied = Run("xclip", "-o -selection clipboard")
                If Copied <> "" Then Return Copied
                Pump(250)
            Next
            Return ""
        Finally
            Program.Kill()
            Program.WaitForExit()
        End Try
    End Function
End Module
