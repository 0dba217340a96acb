' Edits a grid of dangerous-goods rows, each pairing a container with one cargo entry, using a
' list of DaGo records loaded from a binary file at startup as the lookup source. Rows come in
' from tab-separated table files, CXML documents or the table BAPLIE_Reader builds, and go out as
' tab-separated text or CXML. Finishing an edit of the UN number cell copies the matching record
' into the PG, class, subclass, MP, technical name, EmS and description columns, and the PG column
' opens a packing group list on Packing_Groups. A shared label and Timer1 show short status
' messages, and UpdateStatus refreshes the row and container counts after most changes. Dagos must
' be loaded before any lookup runs.
Imports System.Reflection
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Xml
Imports System.Security

Public Class Form1
    ''' <summary>
    ''' Record list used for UN lookups. It stays Nothing until Load_Dagos or LoadDagosFromTXT fills
    ''' it, and Form1_Load closes the form if it is still Nothing.
    ''' </summary>
    Public Dagos As List(Of DaGo)

    ''' <summary>
    ''' Both declarations call the same Win32 keybd_event function under two names so that their
    ''' defaults differ: flags 0 sends a key down, and flags 2 (KEYEVENTF_KEYUP) sends a key up.
    ''' </summary>
    Public Declare Sub Send_Key_Down Lib "user32.DLL" Alias "keybd_event" _
                                     (ByVal Клавиша As Byte,
                  Optional ByVal bScan As Byte = 0,
                  Optional ByVal Действие As Integer = 0,
                  Optional ByVal dwExtraInfo As Integer = 0)
    Public Declare Sub Send_Key_Up Lib "user32.DLL" Alias "keybd_event" _
                                   (ByVal Клавиша As Byte,
                  Optional ByVal bScan As Byte = 0,
                  Optional ByVal Действие As Integer = 2,
                  Optional ByVal dwExtraInfo As Integer = 0)



    ''' <summary>
    ''' Synthesizes one full key press (down, then up) to whatever window has input focus.
    ''' DGV_KeyDown uses it to toggle check box cells.
    ''' </summary>
    Public Sub Send_Key_Press(ByVal Клавиша As Byte)
        Send_Key_Down(Клавиша)
        Send_Key_Up(Клавиша)
    End Sub


    ''' <summary>
    ''' Serializable because Save_Dagos and Load_Dagos write and read the whole list with
    ''' BinaryFormatter. Adding, renaming or retyping a field changes what the formatter writes, so
    ''' a DagosDB.bin written before the change may fail to deserialize. A PG of 0 is shown in the
    ''' grid as "-".
    ''' </summary>
    <Serializable()>
    Public Structure DaGo
        Dim UNNo As Integer
        Dim [Class] As String
        Dim SubClass As String
        Dim MP As Boolean
        Dim PG As Integer
        Dim TechName As String
        Dim EMS As String
        Dim Description As String
    End Structure


    ''' <summary>
    ''' Both paths sit next to the executable. CurrTableFile is loaded at startup when there is no
    ''' argument and is overwritten by ToolStripButton4.
    ''' </summary>
    Dim DagoBDFile As String = Application.StartupPath + "\DagosDB.bin"
    Dim CurrTableFile As String = Application.StartupPath + "\CurrentTable.dago"

    ''' <summary>
    ''' DoubleBuffered is a protected property, so it is set through reflection with NonPublic
    ''' binding. The method recurses into each child's children but never sets the property on the
    ''' control passed in. On Error Resume Next lets a control that rejects the call be passed over
    ''' without stopping the walk.
    ''' </summary>
    Public Sub SetDoubleBuffering(ByVal Ctrl As Control)
        On Error Resume Next
        For i = 0 To Ctrl.Controls.Count - 1
            GetType(Control).InvokeMember("DoubleBuffered", _
                BindingFlags.SetProperty Or _
                BindingFlags.Instance Or _
                BindingFlags.NonPublic, _
                Nothing, Ctrl.Controls(i), New Object() {True})
            SetDoubleBuffering(Ctrl.Controls(i))
        Next
    End Sub

    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        ' Only the first dropped file is used, and the loader is chosen by its extension, compared
        ' case-insensitively.
        Dim FileList As String() = e.Data.GetData(DataFormats.FileDrop)

        Try
            If FileList(0).ToLower.EndsWith(".dago") Then
                LoadTableData(FileList(0))
                savedLabel.Text = "DATA LOADED"
                savedLabel.Visible = True
                Timer1.Start()
            ElseIf FileList(0).ToLower.EndsWith(".cxml") Then
                LoadCXML(FileList(0))
                savedLabel.Text = "DATA LOADED"
                savedLabel.Visible = True
                Timer1.Start()
            ElseIf FileList(0).ToLower.EndsWith(".edi") Then
                ' LoadBAPLIE sets its own status label, so this branch does not set it here.
                LoadBAPLIE(FileList(0))
            Else
                MsgBox("Format of this file not supported.")
            End If
            UpdateStatus()
        Catch ex As Exception
            ' Any exception from a loader ends up here as one generic message. LoadTableData
            ' handles its own errors, so this message only appears for the CXML and BAPLIE paths.
            MsgBox("Cannot load this file. Looks like wrong format.")
        End Try

    End Sub

    ''' <summary>
    ''' DragDrop only fires if DragEnter sets a drop effect other than None. Because only file drops
    ''' get Copy, text or other dragged data is refused before it reaches Form1_DragDrop.
    ''' </summary>
    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The text import runs before Load_Dagos so that the freshly written DagosDB.bin is the
        ' one loaded just below. The text file is deleted only after parsing and saving both
        ' succeed, so a failed import leaves it in place to be offered again at the next start.
        If File.Exists(Application.StartupPath + "\DagosDB.txt") Then
            If MsgBox("Detected file for DagoDB update. Do you want to update your database from this file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    LoadDagosFromTXT(Application.StartupPath + "\DagosDB.txt")
                    Save_Dagos(DagoBDFile)
                    MsgBox("Dago Database updated successfully.")
                    IO.File.Delete(Application.StartupPath + "\DagosDB.txt")
                Catch ex As Exception
                    MsgBox("Error occurred while trying to update DB. Operation aborted.", MsgBoxStyle.Critical)
                End Try
            End If

        End If

        Me.AllowDrop = True
        Me.Text = Application.ProductName + " " + Application.ProductVersion
        SetDoubleBuffering(Me)


        ' If DagosDB.bin is missing, this returns without change, and Dagos stays Nothing unless
        ' the text import just filled it.
        Load_Dagos(DagoBDFile)

        ' Element 0 of GetCommandLineArgs is the program path, so index 1 is the first real
        ' argument, for example a file opened through a file association.
        If Environment.GetCommandLineArgs.Count > 1 Then
            Dim FLoad = Environment.GetCommandLineArgs()(1)

            Try
                If FLoad.ToLower.EndsWith(".dago") Then
                    LoadTableData(FLoad)
                    savedLabel.Text = "DATA LOADED"
                    savedLabel.Visible = True
                    Timer1.Start()
                ElseIf FLoad.ToLower.EndsWith(".cxml") Then
                    LoadCXML(FLoad)
                    savedLabel.Text = "DATA LOADED"
                    savedLabel.Visible = True
                    Timer1.Start()
                ElseIf FLoad.ToLower.EndsWith(".edi") Then
                    LoadBAPLIE(FLoad)
                Else
                    MsgBox("Format of this file not supported.")
                End If

            Catch ex As Exception
                MsgBox("Cannot load this file. Looks like wrong format.")
            End Try

        Else
            ' "DATA LOADED" is shown even when CurrentTable.dago does not exist, because
            ' LoadTableData just returns in that case.
            LoadTableData(CurrTableFile)
            savedLabel.Text = "DATA LOADED"
            savedLabel.Visible = True
            Timer1.Start()
        End If

        UpdateStatus()

        ' This check runs after the table has already been loaded, so an error loading the table
        ' shows before this message does. The Return stops the count below from dereferencing
        ' Nothing.
        If Dagos Is Nothing Then MsgBox("IMDG Database not found (DagosDB.bin)." & vbCrLf & "Can't continue, sorry!", MsgBoxStyle.Critical) : Me.Close() : Return
        UnStatus.Text = Dagos.Count

    End Sub

    ''' <summary>
    ''' Each line of the file becomes one grid row, with tab-separated fields in grid column order.
    ''' Fields 8 (LQ) and 15 (MP) are check box columns. Because of On Error Resume Next, a
    ''' statement that fails is skipped and the next one runs. For example, a line with fewer than
    ''' 16 fields fails on its sLine(15) steps without stopping the loop.
    ''' </summary>
    Private Sub LoadTableData(ByVal FileName As String)
        On Error Resume Next


        If Not File.Exists(FileName) Then Return
        DGV.Rows.Clear()
        ToolStripButton2.Enabled = False

        ' Encoding.Default is also used by every writer in this form. Files must be read and
        ' written with the same encoding, or non-ASCII text will be garbled.
        For Each Line As String In IO.File.ReadAllLines(FileName, Encoding.Default)
            Dim sLine = Line.Split(vbTab)
            ' An empty check box field is turned into "False" first, because CBool("") throws.
            If sLine(8) = "" Then sLine(8) = "False"
            If sLine(15) = "" Then sLine(15) = "False"
            ' Rows.Add returns the new row's index. The two check box cells are then overwritten
            ' with real Booleans so they do not keep the strings "True" or "False".
            Dim Row = DGV.Rows(DGV.Rows.Add(sLine))
            Row.Cells(8).Value = CBool(sLine(8))
            Row.Cells(15).Value = CBool(sLine(15))
        Next
        If DGV.Rows.Count = 0 Then
            ToolStripButton2.Enabled = False
        Else
            ToolStripButton2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Skips one header line. Each following line must hold 8 tab-separated fields: UN number,
    ''' class, subclass, MP, PG, technical name, EmS and description. CInt and CBool throw on a bad
    ''' field (for example, a PG written as "II"). That exception aborts the import in Form1_Load
    ''' before Save_Dagos runs, so DagosDB.bin is left untouched.
    ''' </summary>
    Private Sub LoadDagosFromTXT(ByVal FileName As String)
        Me.Dagos = New List(Of DaGo)


        For Each Line As String In File.ReadAllLines(FileName, Encoding.Default).Skip(1)
            Dim SLine() = Line.Split(vbTab)

            Dim item As DaGo
            item.UNNo = CInt(SLine(0).Trim)
            item.Class = SLine(1).Trim
            item.SubClass = SLine(2).Trim
            item.MP = CBool(SLine(3).Trim)
            item.PG = CInt(SLine(4).Trim)
            item.TechName = SLine(5).Trim
            item.EMS = SLine(6).Trim
            item.Description = SLine(7).Trim
            Me.Dagos.Add(item)
        Next

    End Sub

    ''' <summary>
    ''' File.Create replaces any existing file, and the whole list is written as one object graph.
    ''' </summary>
    Public Sub Save_Dagos(ByVal FileName As String)
        Using stream As Stream = File.Create(FileName)
            Dim formatter = New BinaryFormatter
            formatter.Serialize(stream, Me.Dagos)
        End Using
    End Sub

    ''' <summary>
    ''' A missing file leaves Dagos exactly as it was. The empty list assigned first is replaced by
    ''' the deserialized one.
    ''' </summary>
    Public Sub Load_Dagos(ByVal FileName As String)
        If Not File.Exists(FileName) Then Return
        Me.Dagos = New List(Of DaGo)
        Using stream As Stream = File.OpenRead(FileName)
            Dim formatter As New BinaryFormatter
            Me.Dagos = CType(formatter.Deserialize(stream), List(Of DaGo))
        End Using
    End Sub



    ''' <summary>
    ''' Timer1 works as a one-shot timer. Its first tick hides the status label and stops it, and
    ''' each status message starts it again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        savedLabel.Visible = False
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Adds an empty row and selects its first cell, so the user can start typing the container ID.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        DGV.Rows.Add()
        DGV.Rows(DGV.Rows.Count - 1).Cells(0).Selected = True

        If DGV.Rows.Count > 0 Then ToolStripButton2.Enabled = True Else ToolStripButton2.Enabled = False
        UpdateStatus()
    End Sub

    ''' <summary>
    ''' Removes only the current row, not every selected row. If there is no current row, the
    ''' failing RemoveAt is passed over by On Error Resume Next.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        On Error Resume Next
        If MsgBox("Delete selected from the table?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DGV.Rows.RemoveAt(DGV.CurrentRow.Index)
            If DGV.Rows.Count = 0 Then
                ToolStripButton2.Enabled = False
            Else
                ToolStripButton2.Enabled = True
            End If
        End If
        UpdateStatus()
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick

        ' The column is matched by its header text rather than its index, unlike the rest of this
        ' form.
        Select Case DGV.Columns(e.ColumnIndex).HeaderText
            Case "PG" : ShowPGList()
        End Select
    End Sub

    ''' <summary>
    ''' Lists every record whose UN number matches the current row's cUN cell. More than one record
    ''' can share a UN number with different packing groups. The first column carries the record's
    ''' index in Dagos. The IsNumeric test keeps text such as "abc" from being compared with an
    ''' integer.
    ''' </summary>
    Sub ShowPGList()

        Packing_Groups.dgv.Rows.Clear()

        For i = 0 To Dagos.Count - 1
            If IsNumeric(DGV.CurrentRow.Cells("cUN").Value) AndAlso Dagos(i).UNNo = DGV.CurrentRow.Cells("cUN").Value Then
                With Packing_Groups.dgv.Rows
                    Packing_Groups.Text = String.Format("Packing Groups for UN {0}", Dagos(i).UNNo)
                    ' Replacing the digit 0 with "-" shows a PG of 0 as "-", while PG 2 stays "2".
                    ' DGV_CellEndEdit uses the same mapping.
                    .Add(i, Dagos(i).PG.ToString.Replace(0, "-"), String.Format("{0} \ {1}", Dagos(i).Class, Dagos(i).SubClass), Dagos(i).TechName)
                End With
            End If
        Next

        ' If nothing matches, no dialog is shown, so an unknown or empty UN number does nothing.
        If Packing_Groups.dgv.Rows.Count = 0 Then Return
        Packing_Groups.ShowDialog(Me)

    End Sub

    Private Sub DGV_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        On Error Resume Next

        ' Column 4 is the UN number. The first matching record fills columns 12 to 18, and an
        ' unknown number, an empty cell or other text clears them so nothing from the previous UN
        ' stays behind. MP gets False rather than "" because it is a check box column.
        If e.ColumnIndex = 4 Then
            Dim Found As Boolean = False

            ' The first matching record wins because of Exit For. Other records with the same UN
            ' number can only be seen through ShowPGList.
            For Each item In Dagos
                If IsNumeric(DGV.CurrentCell.Value) AndAlso item.UNNo = DGV.CurrentCell.Value Then
                    Found = True
                    With DGV
                        ' Uses the same 0-to-"-" mapping as ShowPGList. SaveCXML and LoadCXML
                        ' convert between "-" and "0" in the file.
                        .CurrentRow.Cells(12).Value = item.PG.ToString.Replace(0, "-")
                        .CurrentRow.Cells(13).Value = item.Class
                        .CurrentRow.Cells(14).Value = item.SubClass
                        .CurrentRow.Cells(15).Value = item.MP
                        .CurrentRow.Cells(16).Value = item.TechName
                        .CurrentRow.Cells(17).Value = item.EMS
                        .CurrentRow.Cells(18).Value = item.Description
                    End With
                    Exit For
                End If
            Next

            If Not Found Then
                With DGV
                    .CurrentRow.Cells(12).Value = ""
                    .CurrentRow.Cells(13).Value = ""
                    .CurrentRow.Cells(14).Value = ""
                    .CurrentRow.Cells(15).Value = False
                    .CurrentRow.Cells(16).Value = ""
                    .CurrentRow.Cells(17).Value = ""
                    .CurrentRow.Cells(18).Value = ""
                End With
            End If
        End If
    End Sub

    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            Select Case DGV.CurrentCell.ColumnIndex
                ' Enter on the LQ (8) and MP (15) check box columns sends a Space press, which
                ' toggles the check box. Enter on the PG column (12) opens the packing group list.
                ' SuppressKeyPress keeps the grid from moving to the next row. Mono's grid moves
                ' all the same, so the Space press waits until the key is handled and goes to the
                ' cell that was current.
                Case 8, 15
                    Dim Cell = DGV.CurrentCell
                    BeginInvoke(Sub()
                                    DGV.CurrentCell = Cell
                                    Send_Key_Press(Keys.Space)
                                End Sub)
                ' ShowPGList reads the current row's UN cell, so Enter on any cell in the PG
                ' column shows that row's options.
                Case 12 : ShowPGList()
            End Select
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Styles are set at every paint and are not stored on the column. Column 4 (UN number) gets a
    ''' highlight, and columns 16 and 18 (technical name and description) are left-aligned.
    ''' </summary>
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        Select Case e.ColumnIndex
            Case 4 : e.CellStyle.BackColor = Color.Bisque
            Case 16, 18 : e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End Select
    End Sub

    Sub UpdateStatus()

        ' The container count is the number of distinct values in column 0. For example, rows with
        ' IDs A, A, B give 2 containers and 3 goods. All rows with an empty ID count together as
        ' one value.
        containersStatus.Text = DGV.Rows.Cast(Of Object)().Select(Function(Row) Row.Cells(0).Value).Distinct.Count
        goodsStatus.Text = DGV.Rows.Count

    End Sub

    ''' <summary>
    ''' Works in two passes over the rows. The first pass writes one Containers element for each run
    ''' of consecutive rows with the same ID, numbered Container-1, Container-2 and so on, and
    ''' records each row's number in index. The second pass writes one Dago element per row that
    ''' refers to its container by that number. Only consecutive rows are merged: IDs A, A, B, A
    ''' give containers 1, 1, 2, 3.
    ''' </summary>
    Sub SaveCXML(ByVal FileName As String)

        Dim Doc As New List(Of String)

        With Doc
            ' The declared encoding name comes from Encoding.Default, which is the same encoding
            ' WriteAllLines uses at the end, so readers decode the file correctly.
            .Add("<?xml version=""1.0"" encoding=""" & Encoding.Default.WebName & """ standalone=""yes""?>")
            .Add("<dsEq xmlns=""http://tempuri.org/dsEq.xsd"">")
        End With
        Dim ContNum = 0
        ' currEID starts as Nothing, so the first row with a non-empty ID opens Container-1.
        Dim currEID As String
        Dim index(DGV.Rows.Count - 1) As Integer


        For i = 0 To DGV.Rows.Count - 1
            Dim EID = DGV.Rows(i).Cells(0).Value
            Dim ISO = DGV.Rows(i).Cells(1).Value
            Dim POL = DGV.Rows(i).Cells(2).Value
            Dim POD = DGV.Rows(i).Cells(3).Value

            If EID <> currEID Then

                currEID = EID

                ContNum = ContNum + 1
                index(i) = ContNum
                With Doc
                    .Add("  <Containers>")
                    .Add("    <EID>Container-" & ContNum & "</EID>")
                    ' Empty fields are left out rather than written as empty elements.
                    ' SecurityElement.Escape turns characters such as <, > and & into XML
                    ' entities.
                    If EID <> "" Then .Add("    <IdNumber>" & SecurityElement.Escape(EID) & "</IdNumber>")
                    If ISO <> "" Then .Add("    <ISOType>" & SecurityElement.Escape(ISO) & "</ISOType>")
                    If POL <> "" Then .Add("    <POL>" & SecurityElement.Escape(POL) & "</POL>")
                    If POD <> "" Then .Add("    <POD>" & SecurityElement.Escape(POD) & "</POD>")
                    .Add("  </Containers>")
                End With
            Else
                index(i) = ContNum
            End If
        Next
        Dim dagoCount = 0

        For i = 0 To DGV.Rows.Count - 1

            dagoCount = dagoCount + 1
            Dim refEid = String.Format("Container-{0}", index(i))
            Dim UNum = DGV.Rows(i).Cells(4).Value

            Dim Packing_Group As Object
            Try
                ' Reverses the display mapping for the file: "-" becomes "0", and "2" stays "2".
                Packing_Group = Convert.ToString(DGV.Rows(i).Cells(12).Value).Replace("-", 0)
            Catch ex As Exception
                Packing_Group = 0
            End Try

            Dim Net_Mass = DGV.Rows(i).Cells(5).Value
            Dim N_o_P = DGV.Rows(i).Cells(6).Value
            Dim Pack_Type = DGV.Rows(i).Cells(7).Value
            Dim LQ As String
            Try
                ' The check box value is written as lower-case "true" or "false". An empty cell
                ' gives "", and the element is then left out.
                LQ = Convert.ToString(DGV.Rows(i).Cells(8).Value).ToLower
            Catch ex As Exception
                LQ = "false"
            End Try
            Dim Flash_Point = DGV.Rows(i).Cells(9).Value
            Dim Plan_Hint = DGV.Rows(i).Cells(10).Value
            Dim Emergency_Phone = DGV.Rows(i).Cells(11).Value
            Dim [Class] = DGV.Rows(i).Cells(13).Value
            Dim subClass = DGV.Rows(i).Cells(14).Value

            Dim Marpol As String
            Try
                ' MP is written as "1" or "0". LoadCXML reads any non-zero number back as True.
                Marpol = Convert.ToString(DGV.Rows(i).Cells(15).Value).Replace("True", "1").Replace("False", "0")
            Catch ex As Exception
                Marpol = 0
            End Try

            Dim Tech_Name = DGV.Rows(i).Cells(16).Value
            Dim EmS = DGV.Rows(i).Cells(17).Value
            ' No column holds this value, so every Dago element gets "-".
            Dim MFAG = "-"


            With Doc
                .Add("  <Dago>")
                .Add("    <DagoID>Dago-" & dagoCount & "</DagoID>")
                .Add("    <EID>" & refEid & "</EID>")
                ' IsDBNull is tested first, and the inner test leaves out empty values. An element
                ' left out here becomes an empty cell when LoadCXML reads the file back.
                If Not IsDBNull(UNum) Then If UNum <> "" Then .Add("    <UNNo>" & SecurityElement.Escape(UNum) & "</UNNo>")
                If Not IsDBNull(Packing_Group) Then If Packing_Group <> "" Then .Add("    <PackingGroup>" & SecurityElement.Escape(Packing_Group) & "</PackingGroup>")
                If Not IsDBNull(Net_Mass) Then If Net_Mass <> "" Then .Add("    <NetWeight>" & SecurityElement.Escape(Net_Mass) & "</NetWeight>")
                If Not IsDBNull(N_o_P) Then If N_o_P <> "" Then .Add("    <NoOfPacking>" & SecurityElement.Escape(N_o_P) & "</NoOfPacking>")
                If Not IsDBNull(Pack_Type) Then If Pack_Type <> "" Then .Add("    <PackageType>" & SecurityElement.Escape(Pack_Type) & "</PackageType>")
                If Not IsDBNull(LQ) Then If LQ <> "" Then .Add("    <LimitedQuantity>" & LQ & "</LimitedQuantity>")
                If Not IsDBNull(Flash_Point) Then If Flash_Point <> "" Then .Add("    <FlashPointMin>" & SecurityElement.Escape(Flash_Point) & "</FlashPointMin>")
                If Not IsDBNull(Plan_Hint) Then If Plan_Hint <> "" Then .Add("    <PlannerRNTxt>" & SecurityElement.Escape(Plan_Hint) & "</PlannerRNTxt>")
                If Not IsDBNull(Emergency_Phone) Then If Emergency_Phone <> "" Then .Add("    <EmergencyPhone>" & SecurityElement.Escape(Emergency_Phone) & "</EmergencyPhone>")
                If Not IsDBNull([Class]) Then If [Class] <> "" Then .Add("    <Class>" & SecurityElement.Escape([Class]) & "</Class>")
                ' The subclass is written only when it is numeric, for example "6.1", as SubEntry
                ' 0 and SubLabel1. Text or an empty cell writes neither element.
                If Not IsDBNull(subClass) Then
                    If IsNumeric(subClass) Then
                        .Add("    <SubEntry>" & 0 & "</SubEntry>")
                        .Add("    <SubLabel1>" & subClass & "</SubLabel1>")
                    End If
                End If
                If Not IsDBNull(Marpol) Then If Marpol <> "" Then .Add("    <MarPol>" & Marpol & "</MarPol>")
                If Not IsDBNull(Tech_Name) Then If Tech_Name <> "" Then .Add("    <TechnicalName>" & SecurityElement.Escape(Tech_Name) & "</TechnicalName>")
                If Not IsDBNull(EmS) Then If EmS <> "" Then .Add("    <EmS>" & SecurityElement.Escape(EmS) & "</EmS>")
                If Not IsDBNull(MFAG) Then If MFAG <> "" Then .Add("    <MFAG>" & MFAG & "</MFAG>")
                .Add("  </Dago>")
            End With

        Next

        index = Nothing

        Doc.Add("</dsEq>")

        ' On a failed write, the error text is shown and the label warns that nothing was saved.
        ' The grid is not changed.
        Try
            IO.File.WriteAllLines(FileName, Doc, Encoding.Default)
            savedLabel.Text = "SAVED"
            savedLabel.Visible = True
            Timer1.Start()
        Catch ex As Exception
            MsgBox("File was not saved due to following error:" & vbCrLf & ex.Message.ToString, MsgBoxStyle.Critical)
            savedLabel.Text = "!!!   NOT SAVED   !!!"
            savedLabel.Visible = True
            Timer1.Start()
        End Try

    End Sub

    ''' <summary>
    ''' Each Dago element under the root becomes one row. Its EID child is resolved by scanning for
    ''' the Containers element whose first child is an EID with the same text, and that element's
    ''' fields are copied into columns 0 to 3. This relies on EID being the first child, which is
    ''' how SaveCXML writes it. Setting XmlResolver to Nothing stops external DTDs or entities from
    ''' being fetched. An exception, such as CBool on bad LimitedQuantity text, goes to the caller
    ''' after the grid has already been cleared.
    ''' </summary>
    Sub LoadCXML(ByVal FileName As String)
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        doc.LoadXml(File.ReadAllText(FileName, Encoding.Default))

        DGV.Rows.Clear()

        For Each xNode As XmlNode In doc.DocumentElement.ChildNodes
            Select Case xNode.Name

                Case "Dago"

                    DGV.Rows.Add()
                    Dim rowIndex = DGV.Rows.Count - 1

                    For Each xNode2 As XmlNode In xNode.ChildNodes

                        Select Case xNode2.Name

                            Case "UNNo" : DGV.Rows(rowIndex).Cells(4).Value = xNode2.InnerText
                            Case "NetWeight" : DGV.Rows(rowIndex).Cells(5).Value = xNode2.InnerText
                            Case "NoOfPacking" : DGV.Rows(rowIndex).Cells(6).Value = xNode2.InnerText
                            Case "PackageType" : DGV.Rows(rowIndex).Cells(7).Value = xNode2.InnerText
                            Case "LimitedQuantity" : DGV.Rows(rowIndex).Cells(8).Value = CBool(xNode2.InnerText)
                            Case "FlashPointMin" : DGV.Rows(rowIndex).Cells(9).Value = xNode2.InnerText
                            Case "PlannerRNTxt" : DGV.Rows(rowIndex).Cells(10).Value = xNode2.InnerText
                            Case "EmergencyPhone" : DGV.Rows(rowIndex).Cells(11).Value = xNode2.InnerText
                            ' "0" is shown as "-", and a "-" in SubLabel1 is shown as an empty
                            ' subclass. This is the reverse of SaveCXML.
                            Case "PackingGroup" : DGV.Rows(rowIndex).Cells(12).Value = xNode2.InnerText.Replace(0, "-")
                            Case "Class" : DGV.Rows(rowIndex).Cells(13).Value = xNode2.InnerText
                            Case "SubLabel1" : DGV.Rows(rowIndex).Cells(14).Value = xNode2.InnerText.Replace("-", "")
                            ' The text is compared numerically with 0, so "1" gives True and "0"
                            ' gives False. Non-numeric text throws.
                            Case "MarPol" : DGV.Rows(rowIndex).Cells(15).Value = xNode2.InnerText <> 0
                            Case "TechnicalName" : DGV.Rows(rowIndex).Cells(16).Value = xNode2.InnerText
                            Case "EmS" : DGV.Rows(rowIndex).Cells(17).Value = xNode2.InnerText
                            Case "EID"
                                ' The whole root is scanned again for each Dago, so the work grows
                                ' with the number of goods times the number of top-level elements.
                                For Each Node2 As XmlNode In doc.DocumentElement.ChildNodes
                                    If Node2.Name = "Containers" Then
                                        If Node2.ChildNodes(0).Name = "EID" Then
                                            If Node2.ChildNodes(0).InnerText = xNode2.InnerText Then

                                                For Each Node3 As XmlNode In Node2.ChildNodes
                                                    Select Case Node3.Name
                                                        Case "IdNumber" : DGV.Rows(rowIndex).Cells(0).Value = Node3.InnerText
                                                        Case "ISOType" : DGV.Rows(rowIndex).Cells(1).Value = Node3.InnerText
                                                        Case "POL" : DGV.Rows(rowIndex).Cells(2).Value = Node3.InnerText
                                                        Case "POD" : DGV.Rows(rowIndex).Cells(3).Value = Node3.InnerText
                                                    End Select
                                                Next


                                            End If
                                        End If
                                    End If
                                Next
                        End Select

                    Next

            End Select


        Next
        If DGV.Rows.Count > 0 Then ToolStripButton2.Enabled = True Else ToolStripButton2.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the grid to CurrentTable.dago in the tab-separated format LoadTableData reads. EndEdit
    ''' commits the cell being edited so its value is included. The grid's new-row placeholder is
    ''' skipped. Booleans are written as "True" or "False", and empty cells become empty fields.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        On Error Resume Next
        DGV.EndEdit()

        Dim Text As New List(Of String)


        For Each Row As DataGridViewRow In DGV.Rows
            If Row.IsNewRow Then Continue For

            Dim CSV_row As String()
            ReDim CSV_row(DGV.Columns.Count - 1)

            For i = 0 To DGV.Columns.Count - 1
                CSV_row(i) = Row.Cells(i).Value
            Next
            Text.Add(Join(CSV_row, vbTab))
        Next

        ' Err.Clear discards any error skipped while the lines were being built, so Err.Number
        ' reflects only the file write.
        Err.Clear()
        IO.File.WriteAllLines(CurrTableFile, Text, Encoding.Default)

        If Err.Number = 0 Then
            savedLabel.Text = "SAVED"
        Else
            MsgBox("File was not saved due to following error:" & vbCrLf & Err.Description, MsgBoxStyle.Critical)
            savedLabel.Text = "!!!   NOT SAVED   !!!"
        End If
        savedLabel.Visible = True
        Timer1.Start()

        UpdateStatus()
    End Sub

    ''' <summary>
    ''' Clears the grid only. The saved table file stays as it was until the next save.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If MsgBox("Are you sure you want to clean the table?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DGV.Rows.Clear()
            ToolStripButton2.Enabled = False
            UpdateStatus()
            savedLabel.Text = "DATA REMOVED (Not Saved)"
            savedLabel.Visible = True
            Timer1.Start()
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Using ofd As New OpenFileDialog With {.Title = "Open Table", .Filter = "Table Data(*.dago)|*.dago"}
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' LoadTableData handles its own errors, so there is no Try here, unlike the CXML
                ' menu item.
                LoadTableData(ofd.FileName)
                UpdateStatus()
                savedLabel.Text = "DATA LOADED"
                savedLabel.Visible = True
                Timer1.Start()

            End If
        End Using
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Using ofd As New OpenFileDialog With {.Title = "Open CXML", .Filter = "CXML Cargo Date(*.cxml)|*.cxml"}
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    LoadCXML(ofd.FileName)
                    UpdateStatus()
                    savedLabel.Text = "DATA LOADED"
                    savedLabel.Visible = True
                    Timer1.Start()
                Catch ex As Exception
                    MsgBox("Cannot load this file. Looks like wrong format.")
                End Try
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Writes the same tab-separated format as ToolStripButton4, but to a file the user picks.
    ''' Canceling the dialog writes nothing, and UpdateStatus still runs.
    ''' </summary>
    Private Sub DagoTabledagoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DagoTabledagoToolStripMenuItem.Click
        On Error Resume Next

        DGV.EndEdit()


        Using sfd As New SaveFileDialog With {.Title = "Save Table", .Filter = "Table Data(*.dago)|*.dago"}
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Text As New List(Of String)


                For Each Row As DataGridViewRow In DGV.Rows
                    If Row.IsNewRow Then Continue For

                    Dim CSV_row As String()
                    ReDim CSV_row(DGV.Columns.Count - 1)

                    For i = 0 To DGV.Columns.Count - 1
                        CSV_row(i) = Row.Cells(i).Value
                    Next
                    Text.Add(Join(CSV_row, vbTab))
                Next

                IO.File.WriteAllLines(sfd.FileName, Text, Encoding.Default)

                savedLabel.Text = "SAVED"
                savedLabel.Visible = True
                Timer1.Start()

            End If
        End Using
        UpdateStatus()
    End Sub


    Private Sub CXMLMacs3NETToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CXMLMacs3NETToolStripMenuItem.Click
        Using sfd As New SaveFileDialog With {.Title = "Save As CXML", .Filter = "CXML Cargo Date(*.cxml)|*.cxml"}
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' SaveCXML sets the status label itself, including on a failed write.
                SaveCXML(sfd.FileName)
                UpdateStatus()
            End If
        End Using
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        MsgBox(Application.ProductName + " " + Application.ProductVersion + vbCrLf + vbCrLf + _
               "Database: IMDG Code 2022 (Amendments 41-22)" + vbCrLf + vbCrLf + _
               "Application created for the easiest way of filling an IMDG information to the system like Macs3.NET." + vbCrLf + vbCrLf + _
               "Just fill the table, save as CXML, load it to the pier in Macs3.NET, then merge\overwrite DG on board from the pier." + vbCrLf + vbCrLf + _
               "Idea & Testing: Peter Novak" + vbCrLf + _
               "Coding & Optimization: Alex Miller" + vbCrLf + vbCrLf + _
               "E-mail: support@mail.example" + vbCrLf + vbCrLf + _
               "Made by Alex Miller", vbInformation + vbSystemModal, "About...")
    End Sub

    Private Sub BAPLIEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BAPLIEToolStripMenuItem.Click
        Using ofd As New OpenFileDialog With {.Title = "Open BAPLIE", .Filter = "Baplie file(*.edi)|*.edi"}
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadBAPLIE(ofd.FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Baplie2Table returns Nothing when the file cannot be read. In that case the grid is left
    ''' unchanged and False is returned. Otherwise each table row with a non-empty column 9 becomes
    ''' a grid row. The table columns placed are 1 (container ID), 4 (ISO type), 2 and 3 (POL and
    ''' POD), 8 (class), 9 (UN number), 10 (net mass) and 11 (technical name). The PG and EmS
    ''' columns are not filled from the UN number here.
    ''' </summary>
    Public Function LoadBAPLIE(ByVal FileName As String) As Boolean
        Dim Tbl = BAPLIE_Reader.Baplie2Table(FileName)

        If Tbl Is Nothing Then

            savedLabel.Text = "!!!   NOT LOADED   !!!"
            savedLabel.Visible = True
            Timer1.Start()
            Return False

        End If

        DGV.Rows.Clear()
        ToolStripButton2.Enabled = False

        For Each row As DataRow In Tbl.Rows
            ' The DBNull test has to come first, because comparing DBNull with "" throws. Rows
            ' without a UN number are dropped, so only containers that carry goods appear.
            If IsDBNull(row.Item(9)) Then Continue For
            If row.Item(9) <> "" Then
                DGV.Rows.Add()
                Dim r = DGV.Rows.Count - 1
                DGV.Rows(r).Cells(0).Value = row.Item(1)
                DGV.Rows(r).Cells(1).Value = row.Item(4)
                DGV.Rows(r).Cells(2).Value = row.Item(2)
                DGV.Rows(r).Cells(3).Value = row.Item(3)
                DGV.Rows(r).Cells(13).Value = row.Item(8) 'Class
                DGV.Rows(r).Cells(4).Value = row.Item(9)
                DGV.Rows(r).Cells(5).Value = row.Item(10)
                DGV.Rows(r).Cells(16).Value = row.Item(11)
            End If
        Next

        If DGV.Rows.Count = 0 Then
            ToolStripButton2.Enabled = False
        Else
            ToolStripButton2.Enabled = True
        End If

        UpdateStatus()

        savedLabel.Text = "DATA LOADED"
        savedLabel.Visible = True
        Timer1.Start()

        Return True

    End Function


    ''' <summary>
    ''' While CheckBox1 is on, any cell click starts editing at once. BeginEdit(True) selects the
    ''' cell's whole text.
    ''' </summary>
    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellClick
        If CheckBox1.Tag = True Then
            DGV.BeginEdit(True)
        End If
    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        ' Stores the negation of the current Tag. A Tag of Nothing converts to False, so the first
        ' click turns the mode on.
        CheckBox1.Tag = CType(CheckBox1.Tag, Boolean) = False
        If CheckBox1.Tag = True Then
            CheckBox1.Image = My.Resources.check_box_mix
        Else
            CheckBox1.Image = My.Resources.check_box_uncheck
        End If

        ' Commits any edit opened under the previous mode.
        DGV.EndEdit()

    End Sub
End Class
